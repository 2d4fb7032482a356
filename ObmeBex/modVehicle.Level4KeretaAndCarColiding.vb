' Detects what lies in the path of a train (Kereta) or a road car on level 4 and latches the
' result in LanggarKereta or Langgar for that vehicle index. Each function builds a probe segment
' from the vehicle's start-to-end move, shifted 50 units along its heading. It then tests other
' vehicles in the same ring, nearby Beca on certain lanes, and the heroes, and returns on the
' first hit. A hit on a hero also plays a horn at the vehicle's position for most indices. Both
' functions read and write shared module arrays.
Imports DxVBLibA

Partial Module modVehicle
    ''' <summary>
    ''' Returns the LanggarKereta(I) flag for train I. This function only ever sets the flag to
    ''' True, so once it is latched every check is skipped and True comes back.
    ''' </summary>
    Function Kereta_Coliding_Level4(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim Depan As D3DVECTOR
        Dim Belakang As D3DVECTOR
        Dim Idx As Object

        ' Brings the Y rotation into -180..180 with a single wrap, so 270 becomes -90 and -200
        ' becomes 160.
        Dim AngleKereta As Single = Kereta(I).GetRotation.y
        If AngleKereta > 180 Then
            AngleKereta = Kereta(I).GetRotation.y - 360
        ElseIf AngleKereta < -180 Then
            AngleKereta = Kereta(I).GetRotation.y + 360
        Else
            AngleKereta = Kereta(I).GetRotation.y
        End If

        ' Both ends of the move are pushed 50 units along (SinT, CosT) of the heading, giving a
        ' probe segment ahead of the train. At heading 0 the offset is 0 on x and +50 on z. Depan
        ' keeps PosisiAwal.y so the segment stays level.
        Belakang.x = PosisiAwal.x + (50 * Math.SinT(AngleKereta))
        Belakang.y = PosisiAwal.y
        Belakang.z = PosisiAwal.z + (50 * Math.CosT(AngleKereta))

        Depan.x = PosisiAkhir.x + (50 * Math.SinT(AngleKereta))
        Depan.y = PosisiAwal.y
        Depan.z = PosisiAkhir.z + (50 * Math.CosT(AngleKereta))

        ' Trains 1 to 10 and 11 to 20 form two rings. Each train checks the one with the next
        ' index, and the last of each ring (10, 20) wraps to the first (1, 11).
        If I <> 10 And I <> 20 And LanggarKereta(I) = False Then
            If Kereta(I + 1).Collision(Belakang, Depan) Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        ElseIf I = 10 And LanggarKereta(I) = False Then
            If Kereta(1).Collision(Belakang, Depan) Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        ElseIf I = 20 And LanggarKereta(I) = False Then
            If Kereta(11).Collision(Belakang, Depan) Then
                LanggarKereta(I) = True
                Return LanggarKereta(I)
            End If
        End If

        If LanggarKereta(I) = False Then
            ' Only Beca 2 to 10 on lanes 2 or 5 are tested, and only when within 500 units on the
            ' x/z plane. Both the shifted probe and the raw move are checked against each of them.
            For Idx = 2 To 10
                If JalurBeca(Idx) = 2 Or JalurBeca(Idx) = 5 Then
                    If Math.GetDistance2D(Beca(Idx).GetPosition.x, Beca(Idx).GetPosition.z, Kereta(I).GetPosition.x, Kereta(I).GetPosition.z) < 500 Then
                        If Beca(Idx).Collide(Belakang, Depan) Or _
                           Beca(Idx).Collide(PosisiAwal, PosisiAkhir) Then
                            LanggarKereta(I) = True
                            Return LanggarKereta(I)
                        End If
                    End If
                End If
            Next
        End If

        If LanggarKereta(I) = False Then
            If Player = 1 Then
                If Hero(1).Collide(Belakang, Depan) Or _
                   Hero(1).Collide(PosisiAwal, PosisiAkhir) Then
                    LanggarKereta(I) = True
                    ' Trains 5, 10, 15 and 20 latch without a horn. Volume is -10000 plus 100 per
                    ' slider step, so slider 100 gives 0 and slider 40 gives -6000.
                    If I <> 5 And I <> 10 And I <> 15 And I <> 20 Then
                        SFXKlakson(Player).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                        SFXKlakson(Player).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                        SFXKlakson(Player).Play()
                    End If
                    Return LanggarKereta(I)
                End If
            ElseIf Player = 2 Then
                ' In two-player mode the first hero hit ends the loop and plays that hero's own
                ' horn. The flag is set only while neither hero is busted, so after a bust the
                ' horn still sounds but the unchanged flag is returned.
                For Idx = 1 To 2
                    If Hero(Idx).Collide(Belakang, Depan) Or _
                    Hero(Idx).Collide(PosisiAwal, PosisiAkhir) Then
                        If BustedHero1 = False And BustedHero2 = False Then
                            LanggarKereta(I) = True
                        End If
                        If I <> 5 And I <> 10 And I <> 15 And I <> 20 Then
                            SFXKlakson(Idx).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                            SFXKlakson(Idx).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                            SFXKlakson(Idx).Play()
                        End If
                        Return LanggarKereta(I)
                    End If
                Next
            End If
        End If

        Return LanggarKereta(I)
    End Function

    Function Car_Coliding_Level4(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR)
        Dim Depan As D3DVECTOR
        Dim Belakang As D3DVECTOR
        Dim Idx As Object

        Dim AngleKereta As Single = Car(I).GetRotation.y
        Dim Si, Co As Single
        If AngleKereta > 180 Then
            AngleKereta = Car(I).GetRotation.y - 360
        ElseIf AngleKereta < -180 Then
            AngleKereta = Car(I).GetRotation.y + 360
        Else
            AngleKereta = Car(I).GetRotation.y
        End If
        ' Si and Co both hold the heading plus 90, wrapped once into -180..180, so heading 120
        ' gives 210 and then -150. They point sideways from the heading.
        Si = AngleKereta + 90
        If Si > 180 Then
            Si = Si - 360
        ElseIf Si < -180 Then
            Si = Si + 360
        End If
        Co = AngleKereta + 90
        If Co > 180 Then
            Co = Co - 360
        ElseIf Co < -180 Then
            Co = Co + 360
        End If

        Belakang.x = PosisiAwal.x + (50 * Math.SinT(AngleKereta))
        Belakang.y = PosisiAwal.y
        Belakang.z = PosisiAwal.z + (50 * Math.CosT(AngleKereta))

        Depan.x = PosisiAkhir.x + (50 * Math.SinT(AngleKereta))
        Depan.y = PosisiAwal.y
        Depan.z = PosisiAkhir.z + (50 * Math.CosT(AngleKereta))

        Dim Kaki1, Kaki2, Kaki3, Kaki4 As D3DVECTOR

        ' Kaki1-Kaki2 is the move shifted 5 units to one side and Kaki3-Kaki4 is the move shifted
        ' 7 units to the opposite side, because that offset is subtracted. Both sit at
        ' PosisiAkhir.y, so the neighbour test covers more than the car's centre line.
        Kaki1.x = PosisiAwal.x + (5 * Math.SinT(Co))
        Kaki1.y = PosisiAkhir.y
        Kaki1.z = PosisiAwal.z + (5 * Math.CosT(Co))

        Kaki2.x = PosisiAkhir.x + (5 * Math.SinT(Co))
        Kaki2.y = PosisiAkhir.y
        Kaki2.z = PosisiAkhir.z + (5 * Math.CosT(Co))

        Kaki3.x = PosisiAwal.x - (7 * Math.SinT(Si))
        Kaki3.y = PosisiAkhir.y
        Kaki3.z = PosisiAwal.z - (7 * Math.CosT(Si))

        Kaki4.x = PosisiAkhir.x - (7 * Math.SinT(Si))
        Kaki4.y = PosisiAkhir.y
        Kaki4.z = PosisiAkhir.z - (7 * Math.CosT(Si))

        ' Beca on lanes 3 or 4 within 500 units are tested against the raw move, the 5-unit side
        ' probe and the forward probe.
        For Idx = 2 To 10
            If JalurBeca(Idx) = 3 Or JalurBeca(Idx) = 4 Then
                If Math.GetDistance2D(Beca(Idx).GetPosition.x, Beca(Idx).GetPosition.z, Car(I).GetPosition.x, Car(I).GetPosition.z) < 500 Then
                    If Beca(Idx).Collide(PosisiAwal, PosisiAkhir) Or _
                       Beca(Idx).Collide(Kaki1, Kaki2) Or _
                       Beca(Idx).Collide(Belakang, Depan) Then
                        Langgar(I) = True
                        Return Langgar(I)
                    End If
                End If
            End If
        Next

        ' Cars 1 to 25 and 26 to 50 form two rings, with 25 wrapping to 1 and 50 wrapping to 26.
        ' The forward probe and both side probes are tested against the neighbour.
        If I <> 25 And I <> 50 Then
            If Car(I + 1).Collision(Belakang, Depan) Or _
              Car(I + 1).Collision(Kaki1, Kaki2) Or _
              Car(I + 1).Collision(Kaki3, Kaki4) Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 25 Then
            If Car(1).Collision(Belakang, Depan) Or _
              Car(1).Collision(Kaki1, Kaki2) Or _
              Car(1).Collision(Kaki3, Kaki4) Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 50 Then
            If Car(26).Collision(Belakang, Depan) Or _
              Car(26).Collision(Kaki1, Kaki2) Or _
              Car(26).Collision(Kaki3, Kaki4) Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        End If

        If Langgar(I) = False Then
            If Player = 1 Then
                If Hero(1).Collide(Belakang, Depan) Or _
                   Hero(1).Collide(PosisiAwal, PosisiAkhir) Then
                    Langgar(I) = True
                    ' Cars 15, 20, 25 and 30 latch without a horn. The volume follows the same
                    ' slider formula as for trains.
                    If I <> 15 And I <> 20 And I <> 25 And I <> 30 Then
                        SFXKlakson(Player).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                        SFXKlakson(Player).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                        SFXKlakson(Player).Play()
                    End If
                    Return Langgar(I)
                End If
            ElseIf Player = 2 Then
                For Idx = 1 To 2
                    If Hero(Idx).Collide(Belakang, Depan) Or _
                    Hero(Idx).Collide(PosisiAwal, PosisiAkhir) Then
                        ' As for trains, a hero hit latches the flag only when neither hero is
                        ' busted.
                        If BustedHero1 = False And BustedHero2 = False Then
                            Langgar(I) = True
                        End If
                        If I <> 15 And I <> 20 And I <> 25 And I <> 30 Then
                            SFXKlakson(Idx).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                            SFXKlakson(Idx).Volume = -10000 + (Form1.SuaraBar.Value * 100)
                            SFXKlakson(Idx).Play()
                        End If
                        Return Langgar(I)
                    End If
                Next
            End If
        End If
        Return Langgar(I)
    End Function
End Module
