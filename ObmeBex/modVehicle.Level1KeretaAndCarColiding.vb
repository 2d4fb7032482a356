Imports System.Math
Imports DxVBLibA
Imports QualaLin
Imports TV3DMedia

Partial Module modVehicle
#Region "Kereta_Colliding_Level1"
    Public Function Kereta_Coliding_Level1(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR, ByVal Sasaran As D3DVECTOR)
        Dim Garis1 As D3DVECTOR
        Dim Garis2 As D3DVECTOR
        ' RotHelper is the Y rotation folded once toward -180..180. For example, 270 becomes -90
        ' and -200 becomes 160. A single fold leaves any value beyond ±540 outside that range.
        Dim RotHelper As Single
        Dim y As Object

        '----------------------------- Dekte Tembok Tabrak Tembok pas Masuk Garasi ----------------------------
        If Kereta(I).GetRotation.y > 180 Then
            RotHelper = Kereta(I).GetRotation.y - 360
        ElseIf Kereta(I).GetRotation.y < -180 Then
            RotHelper = Kereta(I).GetRotation.y + 360
        Else
            RotHelper = Kereta(I).GetRotation.y
        End If

        ' Shifts the PosisiAwal to PosisiAkhir segment 50 units along the heading, so the test
        ' reaches ahead of the train's nose.
        Garis1.x = PosisiAwal.x + 50 * Math.SinT(RotHelper)
        Garis1.y = PosisiAwal.y
        Garis1.z = PosisiAwal.z + 50 * Math.CosT(RotHelper)

        Garis2.x = PosisiAkhir.x + 50 * Math.SinT(RotHelper)
        ' Both ends take PosisiAwal.y, so the shifted segment lies level at the start height even
        ' when PosisiAkhir is higher or lower.
        Garis2.y = PosisiAwal.y
        Garis2.z = PosisiAkhir.z + 50 * Math.CosT(RotHelper)
        '------------------------------------------------------------------------------------------------------
        If I <> 10 And I <> 20 And LanggarKereta(I) = False Then
            ' Trains form two groups of ten, and each train tests the one after it. Train 10 wraps
            ' to 1 and train 20 wraps to 11. So I = 7 tests Kereta(8), I = 10 tests Kereta(1) and
            ' I = 20 tests Kereta(11). Only that one train ahead is checked, not the whole group.
            If Kereta(I + 1).Collision(Garis1, Garis2, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                LanggarKereta(I) = True : Return LanggarKereta(I)
            End If
        ElseIf I = 10 And LanggarKereta(I) = False Then
            If Kereta(1).Collision(Garis1, Garis2, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                LanggarKereta(I) = True : Return LanggarKereta(I)
            End If
        ElseIf I = 20 And LanggarKereta(I) = False Then
            If Kereta(11).Collision(Garis1, Garis2, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                LanggarKereta(I) = True : Return LanggarKereta(I)
            End If
        End If

        ' --------------------------------------------- Jalur Beca ----------------------------------------------
        If LanggarKereta(I) = False Then
            ' y is declared as Object, so Beca(y) and JalurBeca(y) are indexed through a
            ' late-bound counter. The loop ends at the first pedicab that hits.
            For y = 2 To 10
                ' Only pedicabs 2 to 10 in lanes 2 or 5 can block a train.
                If JalurBeca(y) = 2 Or JalurBeca(y) = 5 Then
                    ' Pedicabs more than 500 units away on the ground plane are skipped before the
                    ' costlier collision tests.
                    If Math.GetDistance2D(Beca(y).GetPosition.x, Beca(y).GetPosition.z, Kereta(I).GetPosition.x, Kereta(I).GetPosition.z) < 500 Then
                        ' The forward-shifted segment and the raw PosisiAwal to PosisiAkhir path
                        ' are both tested. A pedicab therefore counts whether it sits on the
                        ' train's current span or up to 50 units ahead of it.
                        If Beca(y).Collide(Garis1, Garis2, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or Beca(y).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                            LanggarKereta(I) = True : Return LanggarKereta(I)
                        End If
                    End If
                End If
            Next
        End If
        '-------------------------------------------------------------------------------------------------------
        If LanggarKereta(I) = False Then
            ' Any Player value other than 1 or 2 skips the hero tests entirely, and control falls
            ' through to the final return.
            If Player = 1 Then
                ' The same two segments as in the pedicab test are used here. This means a hero
                ' standing right on the span, not only one ahead of it, stops the train.
                If Hero(1).Collide(Garis1, Garis2, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                    LanggarKereta(I) = True
                    ' Trains 5, 10, 15 and 20 are marked blocked by the player but never sound a
                    ' horn.
                    If I <> 5 And I <> 10 And I <> 15 And I <> 20 Then
                        SFXKlakson(1).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                        ' The slider value sets the volume: 0 gives -10000, and each step adds
                        ' 100, so 60 gives -4000.
                        SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(1).Play()
                    End If
                    Return LanggarKereta(I)
                End If
            ElseIf Player = 2 Then
                ' The first hero found in the way decides the result, so hero 2 is not tested when
                ' hero 1 already blocks.
                For y = 1 To 2
                    If Hero(y).Collide(Garis1, Garis2, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or Hero(y).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                        ' With two players, the vehicle is only marked blocked while neither hero
                        ' is busted. The horn still plays, and the current flag is returned even
                        ' if it stays False.
                        If BustedHero1 = False And BustedHero2 = False Then
                            LanggarKereta(I) = True
                        End If
                        If I <> 5 And I <> 10 And I <> 15 And I <> 20 Then
                            ' The horn index follows the hero index. Hero 1 plays SFXKlakson(1)
                            ' and hero 2 plays SFXKlakson(2), each placed at the train's position.
                            SFXKlakson(y).SetPosition(Kereta(I).GetPosition.x, Kereta(I).GetPosition.y, Kereta(I).GetPosition.z)
                            SFXKlakson(y).Volume = -10000 + Form1.SuaraBar.Value * 100
                            SFXKlakson(y).Play()
                        End If
                        Return LanggarKereta(I)
                    End If
                Next
            End If
        End If
        ' Reached only when no test hit. It returns whatever the flag already held, which is False
        ' unless an earlier call or other code set it.
        Return LanggarKereta(I)
    End Function
#End Region
#Region "Car_colliding Level1"
    Public Function Car_Coliding_Level1(ByVal I As Integer, ByVal PosisiAwal As D3DVECTOR, ByVal PosisiAkhir As D3DVECTOR)
        Dim RotHelper As Single
        Dim BelakangPlus90, BelakangMinus90 As Single
        Dim y As Object
        Dim GarisCoyBawah, GarisCoyAtas As D3DVECTOR
        Dim RI90Kiri, RI90Kanan, RI90Belakang, RI90BelakangKanan As D3DVECTOR

        '----------------------- Hitung Posisi Memutar Hero yang sudah Diputar -------------------------
        If Car(I).GetRotation.y > 180 Then
            RotHelper = Car(I).GetRotation.y - 360
        ElseIf Car(I).GetRotation.y < -180 Then
            RotHelper = Car(I).GetRotation.y + 360
        Else
            RotHelper = Car(I).GetRotation.y
        End If

        ' Adds a quarter turn to the heading and folds it once into -180..180. For example,
        ' RotHelper 120 gives 210, which becomes -150.
        BelakangPlus90 = RotHelper + 90
        If BelakangPlus90 > 180 Then
            BelakangPlus90 = BelakangPlus90 - 360
        ElseIf BelakangPlus90 < -180 Then
            BelakangPlus90 = BelakangPlus90 + 360
        End If

        ' Also starts from RotHelper + 90, so BelakangMinus90 always equals BelakangPlus90. The
        ' rear segment below differs only by its minus sign and 7-unit length, which puts it on
        ' the opposite side from the 5-unit side segment.
        BelakangMinus90 = RotHelper + 90
        If BelakangMinus90 > 180 Then
            BelakangMinus90 = BelakangMinus90 - 360
        ElseIf BelakangMinus90 < -180 Then
            BelakangMinus90 = BelakangMinus90 + 360
        End If


        '-------------------------------------------------------------------------
        GarisCoyBawah.x = PosisiAwal.x + 50 * Math.SinT(RotHelper)
        GarisCoyBawah.y = PosisiAwal.y
        GarisCoyBawah.z = PosisiAwal.z + 50 * Math.CosT(RotHelper)

        GarisCoyAtas.x = PosisiAkhir.x + 50 * Math.SinT(RotHelper)
        GarisCoyAtas.y = PosisiAwal.y
        ' As with the trains, both ends of the forward segment use PosisiAwal.y, shifting the path
        ' 50 units ahead at the start height.
        GarisCoyAtas.z = PosisiAkhir.z + 50 * Math.CosT(RotHelper)

        ' These short segments are offset 5 and 7 units sideways from the car's path. They catch
        ' things next to the car that the forward segment misses.
        RI90Kiri.x = PosisiAwal.x + 5 * Math.SinT(BelakangPlus90)
        ' All four ends of the two sideways segments take PosisiAkhir.y, the end point's height.
        RI90Kiri.y = PosisiAkhir.y
        RI90Kiri.z = PosisiAwal.z + 5 * Math.CosT(BelakangPlus90)

        RI90Kanan.x = PosisiAkhir.x + 5 * Math.SinT(BelakangPlus90)
        RI90Kanan.y = PosisiAkhir.y
        RI90Kanan.z = PosisiAkhir.z + 5 * Math.CosT(BelakangPlus90)

        ' The minus sign flips the perpendicular. With heading 0, the side segment moves +5 along
        ' that perpendicular while this one moves -7, about 12 units apart.
        RI90Belakang.x = PosisiAwal.x - 7 * Math.SinT(BelakangMinus90)
        RI90Belakang.y = PosisiAkhir.y
        RI90Belakang.z = PosisiAwal.z - 7 * Math.CosT(BelakangMinus90)

        RI90BelakangKanan.x = PosisiAkhir.x - 7 * Math.SinT(BelakangMinus90)
        RI90BelakangKanan.y = PosisiAkhir.y
        RI90BelakangKanan.z = PosisiAkhir.z - 7 * Math.CosT(BelakangMinus90)
        '-------------------------------------------------------------------------


        ' --------------------------------------------- Jalur Beca ----------------------------------------------
        For y = 2 To 10
            ' Only pedicabs 2 to 10 in lanes 3 or 4 can block a car, and only within 500 units on
            ' the ground plane.
            If JalurBeca(y) = 3 Or JalurBeca(y) = 4 Then
                ' A pedicab is tested against the raw path, the side segment and the forward
                ' segment. It is not tested against the rear segment. An OR chain does not
                ' short-circuit in VB, so all three Collide calls run even after one returns True.
                If Math.GetDistance2D(Beca(y).GetPosition.x, Beca(y).GetPosition.z, Car(I).GetPosition.x, Car(I).GetPosition.z) < 500 Then
                    If Beca(y).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or Beca(y).Collide(RI90Kiri, RI90Kanan, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or Beca(y).Collide(GarisCoyBawah, GarisCoyAtas, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                        Langgar(I) = True
                        Return Langgar(I)
                    End If
                End If
            End If
        Next
        '---------------------------------------- Tembak Mobil 1 sampai 50 ---------------------------------------------
        If I <> 25 And I <> 50 Then
            ' Cars form two groups of 25, and each car tests the next one. Car 25 wraps to 1 and
            ' car 50 wraps to 26, so I = 25 tests Car(1) and I = 50 tests Car(26). This test uses
            ' the forward, side and rear segments but not the raw path, and all three Collision
            ' calls are evaluated because Or is used.
            If Car(I + 1).Collision(GarisCoyBawah, GarisCoyAtas, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or _
            Car(I + 1).Collision(RI90Kiri, RI90Kanan, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or _
            Car(I + 1).Collision(RI90Belakang, RI90BelakangKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 25 Then
            If Car(1).Collision(GarisCoyBawah, GarisCoyAtas, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or _
            Car(1).Collision(RI90Kiri, RI90Kanan, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or _
            Car(1).Collision(RI90Belakang, RI90BelakangKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        ElseIf I = 50 Then
            If Car(26).Collision(GarisCoyBawah, GarisCoyAtas, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or _
            Car(26).Collision(RI90Kiri, RI90Kanan, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or _
            Car(26).Collision(RI90Belakang, RI90BelakangKanan, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                Langgar(I) = True
                Return Langgar(I)
            End If
        End If


        ' -------------------------------------- Player 1 Tabrak Mobil -------------------------------------------
        If Langgar(I) = False Then
            ' The hero tests use only the forward segment and the raw path. A hero beside the car
            ' on the sideways segments does not block it.
            If Player = 1 Then
                If Hero(1).Collide(GarisCoyBawah, GarisCoyAtas, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or _
                Hero(1).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                    Langgar(I) = True
                    ' Cars 15, 20, 25 and 30 are marked blocked by the player but never sound a
                    ' horn.
                    If I <> 15 And I <> 20 And I <> 25 And I <> 30 Then
                        SFXKlakson(1).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                        SFXKlakson(1).Volume = -10000 + Form1.SuaraBar.Value * 100
                        SFXKlakson(1).Play()
                    End If
                    Return Langgar(I)
                End If
                '------------------------ Player 2 tabrak Mobil ----------------------------------------------
            ElseIf Player = 2 Then
                For y = 1 To 2
                    If Hero(y).Collide(GarisCoyBawah, GarisCoyAtas, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Or _
                    Hero(y).Collide(PosisiAwal, PosisiAkhir, CONST_TV_TESTTYPE.TV_TESTTYPE_PERFECT, 0) = True Then
                        ' This follows the same rule as the trains. With two players, the car is
                        ' marked blocked only while neither hero is busted. The horn and the early
                        ' return still happen when one is busted.
                        If BustedHero1 = False And BustedHero2 = False Then
                            Langgar(I) = True
                        End If
                        If I <> 15 And I <> 20 And I <> 25 And I <> 30 Then
                            SFXKlakson(y).SetPosition(Car(I).GetPosition.x, Car(I).GetPosition.y, Car(I).GetPosition.z)
                            SFXKlakson(y).Volume = -10000 + Form1.SuaraBar.Value * 100
                            SFXKlakson(y).Play()
                        End If
                        Return Langgar(I)
                    End If
                Next
            End If
        End If
        ' Reached when no test hit. It returns the existing flag, which is False unless something
        ' set it earlier.
        Return Langgar(I)
    End Function
#End Region
End Module
