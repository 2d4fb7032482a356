' Drives the end-of-level sequence and 3D audio listener updates for one or two players. The win
' and loss handlers are meant to be called repeatedly: each call adds one to the shared
' FinishingTime counter. While the counter stays under a threshold, they draw a result texture.
' Once it reaches the threshold, they stop the current level's music, unload the level, reset hero
' and Beca animations to "Static", set MainStatus to "Main Page" and fade in. The listener
' routines copy each hero's position and camera orientation into its sound listener.
Partial Module modGlobals
#Region "Declarations"
#Region "General Variable"

#End Region
#End Region

#Region "Standart"

#End Region

#Region "Variable Array"
#End Region

#Region "Variable Effect"

#End Region

#Region "Variable Sound"

#End Region

#Region "Variable Hero"

#End Region


#Region "Winning Handling"
    ''' <summary>
    ''' Counts calls in FinishingTime and shows the result for 79 calls; the call that raises the
    ''' counter to 80 tears the level down and sets the counter back to 0, ready for the next round.
    ''' WPlayer is read only in two-player mode.
    ''' </summary>
    Public Sub Global_Winning(ByVal WPlayer As Integer)

        ' Player holds the number of players; a value other than 1 or 2 makes the call do nothing
        ' at all, not even advance the counter.
        If Player = 1 Then
            FinishingTime = FinishingTime + 1

            If FinishingTime < 80 Then
                Status = "Player 1 Win"
                ' With one player there is nobody to lose to, so only the Winner texture is drawn,
                ' at the full size of PictureBox1.
                Screen.DRAW_Texture(Glob.GetTex("Winner"), 0, 0, Form1.PictureBox1.Width, Form1.PictureBox1.Height)
            Else
                FinishingTime = 0

                ' Only levels 1 to 6 have a music track here; any other Level value stops no
                ' music, but teardown still goes ahead.
                If Level = 1 Then
                    MusikLevel1.Stop_()
                ElseIf Level = 2 Then
                    MusikLevel2.Stop_()
                ElseIf Level = 3 Then
                    MusikLevel3.Stop_()
                ElseIf Level = 4 Then
                    MusikLevel4.Stop_()
                ElseIf Level = 5 Then
                    MusikLevel5.Stop_()
                ElseIf Level = 6 Then
                    MusikLevel6.Stop_()
                End If

                ' LevelLoading is cleared after the unload so the next level can be loaded from
                ' the main page.
                Call Global_Unload_Level()
                LevelLoading = False

                ' Each of the two heroes' animations is reset so a new level starts from a neutral
                ' pose.
                For I = 1 To 2
                    HeroAnimasi(I) = "Static"
                Next

                ' Indices 2 to 10 are reset; index 1 of BecaAnimasi is not touched by this loop.
                For I = 2 To 10
                    BecaAnimasi(I) = "Static"
                Next

                ' Setting MainStatus hands control back to the main page, and the 1000 passed to
                ' FadeIn sets the length of the transition.
                MainStatus = "Main Page"
                Effect.FadeIn(1000)
            End If

        ElseIf Player = 2 Then
            ' In split-screen mode, WPlayer decides which half gets Winner and which gets Losing;
            ' a WPlayer other than 1 or 2 leaves the counter unchanged, so the sequence never
            ' ends.
            If WPlayer = 1 Then
                Status = "Player 1 Win"
                FinishingTime = FinishingTime + 1

                If FinishingTime < 80 Then
                    ' Player 1's result goes to Viewport2 and PictureBox3, and player 2's goes to
                    ' Viewport1 and PictureBox2. Each viewport is cleared, drawn and presented on
                    ' its own before the next one.
                    TV.SetViewport(Viewport2)
                    TV.Clear(False)
                    Screen.DRAW_Texture(Glob.GetTex("Winner"), 0, 0, Form1.PictureBox3.Width, Form1.PictureBox3.Height)
                    TV.RenderToScreen()

                    TV.SetViewport(Viewport1)
                    TV.Clear(False)
                    Screen.DRAW_Texture(Glob.GetTex("Losing"), 0, 0, Form1.PictureBox2.Width, Form1.PictureBox2.Height)
                    TV.RenderToScreen()

                Else
                    FinishingTime = 0

                    If Level = 1 Then
                        MusikLevel1.Stop_()
                    ElseIf Level = 2 Then
                        MusikLevel2.Stop_()
                    ElseIf Level = 3 Then
                        MusikLevel3.Stop_()
                    ElseIf Level = 4 Then
                        MusikLevel4.Stop_()
                    ElseIf Level = 5 Then
                        MusikLevel5.Stop_()
                    ElseIf Level = 6 Then
                        MusikLevel6.Stop_()
                    End If

                    Call Global_Unload_Level()
                    LevelLoading = False

                    For I = 1 To 2
                        HeroAnimasi(I) = "Static"
                    Next

                    For I = 2 To 10
                        BecaAnimasi(I) = "Static"
                    Next

                    MainStatus = "Main Page"
                    Effect.FadeIn(1000)
                End If
            ElseIf WPlayer = 2 Then
                Status = "Player 2 Win"
                FinishingTime = FinishingTime + 1

                If FinishingTime < 80 Then
                    ' This is the mirror of the player 1 branch, with the Winner and Losing
                    ' textures swapped between the two viewports.
                    TV.SetViewport(Viewport1)
                    TV.Clear(False)
                    Screen.DRAW_Texture(Glob.GetTex("Winner"), 0, 0, Form1.PictureBox2.Width, Form1.PictureBox2.Height)
                    TV.RenderToScreen()

                    TV.SetViewport(Viewport2)
                    TV.Clear(False)
                    Screen.DRAW_Texture(Glob.GetTex("Losing"), 0, 0, Form1.PictureBox3.Width, Form1.PictureBox3.Height)
                    TV.RenderToScreen()

                Else
                    FinishingTime = 0

                    If Level = 1 Then
                        MusikLevel1.Stop_()
                    ElseIf Level = 2 Then
                        MusikLevel2.Stop_()
                    ElseIf Level = 3 Then
                        MusikLevel3.Stop_()
                    ElseIf Level = 4 Then
                        MusikLevel4.Stop_()
                    ElseIf Level = 5 Then
                        MusikLevel5.Stop_()
                    ElseIf Level = 6 Then
                        MusikLevel6.Stop_()
                    End If

                    Call Global_Unload_Level()
                    LevelLoading = False

                    For I = 1 To 2
                        HeroAnimasi(I) = "Static"
                    Next

                    For I = 2 To 10
                        BecaAnimasi(I) = "Static"
                    Next

                    MainStatus = "Main Page"
                    Effect.FadeIn(1000)
                End If
            End If
        End If

    End Sub
#End Region

#Region "Lossing Handling"
    ''' <summary>
    ''' Works like Global_Winning but with a threshold of 40 calls: the result shows for 39 calls,
    ''' and the call that raises FinishingTime to 40 tears the level down and sets the counter back
    ''' to 0.
    ''' </summary>
    Public Sub Global_Lossing()
        If Player = 1 Then
            FinishingTime = FinishingTime + 1

            If FinishingTime < 40 Then
                ' In single-player mode the Busted screen is shown only while BustedHero1 is set.
                ' If it is not set, the else branch tears the level down at once, without waiting
                ' for the counter.
                If BustedHero1 = True Then
                    ' Status is set only for levels 1 to 6; for other levels it keeps its previous
                    ' text.
                    If Level = 1 Then
                        Status = "Lossing Level 1"
                    ElseIf Level = 2 Then
                        Status = "Lossing Level 2"
                    ElseIf Level = 3 Then
                        Status = "Lossing Level 3"
                    ElseIf Level = 4 Then
                        Status = "Lossing Level 4"
                    ElseIf Level = 5 Then
                        Status = "Lossing Level 5"
                    ElseIf Level = 6 Then
                        Status = "Lossing Level 6"
                    End If

                    Screen.DRAW_Texture(Glob.GetTex("Busted"), 0, 0, Form1.PictureBox1.Width, Form1.PictureBox1.Height)
                    Screen.DRAW_Texture(Glob.GetTex("Busted"), 0, 0, Form1.PictureBox1.Width, Form1.PictureBox1.Height)
                Else

                    ' This early teardown also hides Panel1, shows PictureBox4 and switches
                    ' rendering to Viewport3, which the threshold teardown below does not do.
                    If Level = 1 Then
                        MusikLevel1.Stop_()
                    ElseIf Level = 2 Then
                        MusikLevel2.Stop_()
                    ElseIf Level = 3 Then
                        MusikLevel3.Stop_()
                    ElseIf Level = 4 Then
                        MusikLevel4.Stop_()
                    ElseIf Level = 5 Then
                        MusikLevel5.Stop_()
                    ElseIf Level = 6 Then
                        MusikLevel6.Stop_()
                    End If

                    Call Global_Unload_Level()
                    Form1.Panel1.Visible = False
                    Form1.PictureBox4.Visible = True
                    TV.SetViewport(Viewport3)
                    LevelLoading = False

                    For I = 1 To 2
                        HeroAnimasi(I) = "Static"
                    Next

                    For I = 2 To 10
                        BecaAnimasi(I) = "Static"
                    Next

                    MainStatus = "Main Page"
                    Effect.FadeIn(1000)
                End If
            Else
                ' The counter has reached 40; this teardown matches the one in Global_Winning.
                FinishingTime = 0

                If Level = 1 Then
                    MusikLevel1.Stop_()
                ElseIf Level = 2 Then
                    MusikLevel2.Stop_()
                ElseIf Level = 3 Then
                    MusikLevel3.Stop_()
                ElseIf Level = 4 Then
                    MusikLevel4.Stop_()
                ElseIf Level = 5 Then
                    MusikLevel5.Stop_()
                ElseIf Level = 6 Then
                    MusikLevel6.Stop_()
                End If

                Call Global_Unload_Level()
                LevelLoading = False

                For I = 1 To 2
                    HeroAnimasi(I) = "Static"
                Next

                For I = 2 To 10
                    BecaAnimasi(I) = "Static"
                Next

                MainStatus = "Main Page"
                Effect.FadeIn(1000)
            End If

        ElseIf Player = 2 Then
            FinishingTime = FinishingTime + 1

            If FinishingTime < 40 Then
                ' Here the level number is joined onto the text, so any Level value produces a
                ' status, for example Level 7 gives "Lossing Level 7".
                Status = "Lossing Level " & Level

                ' Both halves of the split screen show Busted, since in this mode the loss applies
                ' to both players.
                TV.SetViewport(Viewport1)
                TV.Clear(False)
                Screen.DRAW_Texture(Glob.GetTex("Busted"), 0, 0, Form1.PictureBox2.Width, Form1.PictureBox2.Height)
                TV.RenderToScreen()

                TV.SetViewport(Viewport2)
                TV.Clear(False)
                Screen.DRAW_Texture(Glob.GetTex("Busted"), 0, 0, Form1.PictureBox3.Width, Form1.PictureBox3.Height)
                TV.RenderToScreen()
            Else
                ' Teardown after 39 calls showing Busted, the same as the single-player threshold
                ' path.
                FinishingTime = 0

                If Level = 1 Then
                    MusikLevel1.Stop_()
                ElseIf Level = 2 Then
                    MusikLevel2.Stop_()
                ElseIf Level = 3 Then
                    MusikLevel3.Stop_()
                ElseIf Level = 4 Then
                    MusikLevel4.Stop_()
                ElseIf Level = 5 Then
                    MusikLevel5.Stop_()
                ElseIf Level = 6 Then
                    MusikLevel6.Stop_()
                End If

                Call Global_Unload_Level()
                LevelLoading = False

                For I = 1 To 2
                    HeroAnimasi(I) = "Static"
                Next

                For I = 2 To 10
                    BecaAnimasi(I) = "Static"
                Next

                MainStatus = "Main Page"
                Effect.FadeIn(1000)
            End If
        End If
    End Sub
#End Region

#Region "Listener change"
    ''' <summary>
    ''' Keeps the first sound listener in step with hero 1 so positional sounds are heard from that
    ''' hero's place and view.
    ''' </summary>
    Public Sub Global_Listener_1()
        Listener.SetPosition(PosisiHero(1).x, PosisiHero(1).y, PosisiHero(1).z)
        ' Declared as Object, so m31 and the other members are looked up by late binding at run
        ' time rather than checked when compiling.
        Dim viewMat As Object = Viewport1.GetCamera.GetRotationMatrix
        ' The third row of the camera rotation matrix is passed as the first orientation vector
        ' and the second row as the second, so the audio orientation follows the camera rather
        ' than the hero model.
        Listener.SetOrientation(viewMat.m31, viewMat.m32, viewMat.m33, viewMat.m21, viewMat.m22, viewMat.m23)
        ' The same scalar is used for all three axes, so a Speed(1) of 5 gives a velocity of (5,
        ' 5, 5) whatever the heading.
        Listener.SetVelocity(Speed(1), Speed(1), Speed(1))
    End Sub
    ''' <summary>
    ''' Does the same as Global_Listener_1 for hero 2, using Listener2 and the camera of Viewport2.
    ''' </summary>
    Public Sub Global_Listener_2()
        Listener2.SetPosition(PosisiHero(2).x, PosisiHero(2).y, PosisiHero(2).z)
        Dim viewMat As Object = Viewport2.GetCamera.GetRotationMatrix
        Listener2.SetOrientation(viewMat.m31, viewMat.m32, viewMat.m33, viewMat.m21, viewMat.m22, viewMat.m23)
        Listener2.SetVelocity(Speed(2), Speed(2), Speed(2))
    End Sub
#End Region
End Module
