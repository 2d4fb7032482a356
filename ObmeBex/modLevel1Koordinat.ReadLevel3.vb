' Sets the y of points 1 to 817 on all six level 3 coordinate rows to -71, then runs the six
' per-line routines.
Partial Module modLevel1Koordinat

#Region "Read Koordinat Level 3"

    Public Sub Read_Level3_Koordinat()
        For I = 1 To 817
            Level3Koordinat(1, I).y = -71
            Level3Koordinat(2, I).y = -71
            Level3Koordinat(3, I).y = -71
            Level3Koordinat(4, I).y = -71
            Level3Koordinat(5, I).y = -71
            Level3Koordinat(6, I).y = -71
        Next

        ' These run after the reset, so any y they assign is kept.
        Level3_Line1_Koordinat()
        Level3_Line2_Koordinat()
        Level3_Line3_Koordinat()
        Level3_Line4_Koordinat()
        Level3_Line5_Koordinat()
        Level3_Line6_Koordinat()
    End Sub
#End Region

End Module
