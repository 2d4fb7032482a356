' Holds two shared D3DVECTOR tables and picks a coordinate reader by level, with levels 4, 5 and 6
' reusing the readers of levels 1, 2 and 3.
Imports DxVBLibA
Imports QualaLin
Imports TV3DMedia   'Falcon Sound System

Module modKoordinat

    Public Koordinat(4, 262) As D3DVECTOR
    Public NewKoordinat(7, 272) As D3DVECTOR
    Public Sub Read_Koordinat()
        If Level = 1 Or Level = 4 Then Read_Level1_Koordinat()
        If Level = 2 Or Level = 5 Then Read_Level2_Koordinat()
        If Level = 3 Or Level = 6 Then Read_Level3_Koordinat()
    End Sub
End Module
