''' <summary>
''' Animates five pedestrian meshes that walk a leg, pause, walk back and pause again, advancing one
''' tick per call. Human_Walk picks one of six per-level procedures from Level. Each of them bumps
''' the shared Walk counters, and on at most every fifth tick it moves each mesh one step and swaps
''' its texture to a frame looked up by name in Glob. It then copies every mesh's position into the
''' PosisiHumanWalking01 to 05 variables. Each step is computed from those cached positions, so the
''' cache must hold the starting positions before the first call. Because all six procedures share
''' one counter array, a level switch mid-leg can finish a leg with a different step size than it
''' began with.
''' </summary>
Module modHumanWalk
    ''' <summary>
    ''' Per-pedestrian tick counters, indexed 1 to 5 to match HumanWalking01 to HumanWalking05;
    ''' element 0 is never touched. They start at 0, so the first step happens on the fifth call.
    ''' All six level procedures share these counters and nothing in this module resets them, so a
    ''' level change picks each pedestrian up wherever its cycle happened to be.
    ''' </summary>
    Public Walk(5) As Integer
    ''' <summary>
    ''' Meant to be called once per frame. Walking speed is therefore tied to the call rate, with
    ''' one step every fifth call and no scaling by elapsed time. At 60 calls a second, for example,
    ''' a 20-step leg takes 100 calls, which is about 1.7 seconds.
    ''' </summary>
    Sub Human_Walk()
        ' These are separate If statements rather than ElseIf. Still, only one can match per call,
        ' because none of the level procedures changes Level. For a Level outside 1 to 6 nothing
        ' runs at all: the counters stop advancing and the pedestrians freeze exactly where they
        ' stand, then resume from the same tick once a valid level is set.
        If Level = 1 Then Call Human_Walk_Level1()
        ' When Level moves between 1 and 4, 2 and 5, or 3 and 6, the procedure called writes the
        ' same heights and step sizes as before, so a pedestrian keeps walking with no jump in
        ' height or pace.
        If Level = 2 Then Call Human_Walk_Level2()
        If Level = 3 Then Call Human_Walk_Level3()
        If Level = 4 Then Call Human_Walk_Level4()
        If Level = 5 Then Call Human_Walk_Level5()
        If Level = 6 Then Call Human_Walk_Level6()
    End Sub
    ''' <summary>
    ''' The level 1 layout: walking height 10, raised height 12, and a step size of 6 for all five
    ''' pedestrians. Human_Walk_Level4 repeats this line for line, so any change made here has to be
    ''' made there too.
    ''' </summary>
    Sub Human_Walk_Level1()
        ' Incrementing before any test means the branches see values 1 to 401 on the first cycle
        ' and 2 to 401 afterwards. Value 0 is never tested, so no branch has to guard against it.
        Walk(1) = Walk(1) + 1
        ' Only every fifth call acts. For pedestrian 1 the cycle is: ticks 5 to 100 walk out (20
        ' steps), 105 to 195 stand, 205 to 300 walk back (20 steps), 305 to 395 stand. Ticks 200
        ' and 400 fall outside every branch, so those calls leave the mesh untouched and the
        ' standing pose simply carries on.
        If Walk(1) Mod 5 = 0 Then
            ' The four branches test disjoint ranges (up to 100, 101 to 199, 205 to 300, 301 to
            ' 399). At most one of them runs per acting tick, and reordering them would change
            ' nothing.
            If Walk(1) <= 100 Then
                ' The step at tick 100 lifts y from 10 to 12, the same height the standing branch
                ' uses, so the pedestrian does not jump when the pause begins. Y is always written
                ' as an absolute value and never drifts. X and z, by contrast, are relative to the
                ' cached position.
                If Walk(1) < 100 Then
                    ' Worked example: if the cached x starts at 0, tick 5 puts the mesh at 6, tick
                    ' 95 (the nineteenth step) puts it at 114, and tick 100 puts it at 120 with y
                    ' raised. Each result becomes the next call's base through the refresh at the
                    ' end of this procedure.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 6, 10, PosisiHumanWalking01.z)
                Else
                    ' Pedestrian 1 lifts at tick 100 because its outward leg has 20 steps. The
                    ' other four lift at tick 150, the end of their 30-step legs.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 6, 12, PosisiHumanWalking01.z)
                End If
                ' Texture names are built from the counter. Glob must therefore hold S1Walk5,
                ' S1Walk10 up to S1Walk100, and S1Walk205 up to S1Walk300: one frame for every
                ' multiple of 5 in each walking range. Changing a range or the Mod 5 step changes
                ' which names are requested.
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) > 100 And Walk(1) < 200 Then
                ' This standing branch fires on 19 acting ticks, 105 through 195, and calls GetTex
                ' and SetTexture with the same name each time. The repeated writes keep the pose
                ' fixed without moving the mesh, since x and z are copied unchanged from the
                ' cache.
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, 12, PosisiHumanWalking01.z)
                ' While standing after the outward walk, the texture is held at S1Walk300, the
                ' frame the return walk ends on. The later pause holds S1Walk5. Both standing
                ' branches rewrite the position with zero offset, which only reasserts the raised
                ' height.
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk300"))
            ElseIf Walk(1) >= 205 And Walk(1) <= 300 Then
                ' The return leg mirrors the outward one. Its first step at 205 drops y from the
                ' standing 12 back to 10, steps 205 through 295 stay at 10, and the final step at
                ' 300 lifts y to 12 again for the pause that follows.
                If Walk(1) < 300 Then
                    ' Continuing the example, 20 steps of −6 take x from 120 back to 0. The two
                    ' legs cancel exactly, and the next outward leg begins from the same x as the
                    ' last one.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 6, 10, PosisiHumanWalking01.z)
                Else
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 6, 12, PosisiHumanWalking01.z)
                End If
                ' Here the names run from S1Walk205 to S1Walk300. Visual Basic's & turns the
                ' Integer into plain decimal text, so the names carry no padding or leading space:
                ' tick 205 gives S1Walk205, and tick 5 on the outward leg gives S1Walk5.
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) >= 301 And Walk(1) < 400 Then
                ' Writing >= 301 rather than > 300 makes no difference for an Integer. Together
                ' with the Mod 5 filter, this branch runs on 19 acting ticks, 305 through 395.
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, 12, PosisiHumanWalking01.z)
                ' S1Walk5 is also the frame the next outward leg shows on its first step. When
                ' walking resumes at tick 5, the texture name therefore stays the same and only
                ' the position and height change.
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk5"))
            End If
        End If
        ' The wrap value has to be exactly one past the last multiple of 5 in use (400). The check
        ' runs after the movement block, and 401 Mod 5 is 1, so the wrap call itself does nothing
        ' visible. Resetting to 1 rather than 0 makes every cycle after the first exactly 400
        ' calls (counter values 2 through 401), holding 80 animation ticks. The counter rises by
        ' exactly one per call, so it always reaches 401 and never runs on toward Integer
        ' overflow.
        If Walk(1) = 401 Then Walk(1) = 1
        ' Pedestrian 2's block has the same structure as pedestrian 1's, with the leg boundaries
        ' moved from 100 and 300 to 150 and 350. It reads and writes only Walk(2), HumanWalking02
        ' and its own cached position, so the five blocks do not depend on one another's order.
        Walk(2) = Walk(2) + 1
        If Walk(2) Mod 5 = 0 Then
            ' Pedestrians 2 to 5 have longer legs than pedestrian 1. They walk 5 to 150 out (30
            ' steps), stand 155 to 195, walk 205 to 350 back (30 steps), and stand 355 to 395. At
            ' 6 units a step that is 180 units each way. Their standing phases line up with
            ' pedestrian 1 only in part: pedestrian 1 is already standing from tick 105.
            If Walk(2) <= 150 Then
                ' Worked example on z: from a cached z of 0, the 29 steps at ticks 5 to 145 reach
                ' −174 at y 10, and tick 150 reaches −180 at y 12.
                If Walk(2) < 150 Then
                    ' Pedestrian 2 moves along z only, toward −z first, while x is kept from the
                    ' cache. Pedestrians 3 to 5 move along x toward −x first, which is the
                    ' opposite direction to pedestrian 1's outward leg.
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 10, PosisiHumanWalking02.z - 6)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 12, PosisiHumanWalking02.z - 6)
                End If

                ' Across both legs this requests 60 names, S2Walk5 to S2Walk150 and S2Walk205 to
                ' S2Walk350. Pedestrian 1 needs 40, because each of pedestrian 2's legs is ten
                ' steps longer.
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) > 150 And Walk(2) < 200 Then
                ' The standing texture after the outward leg is S2Walk350, the last frame of this
                ' pedestrian's return walk. This mirrors the S1Walk300 choice for pedestrian 1,
                ' whose return walk ends at 300 instead.
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, 12, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk350"))
            ElseIf Walk(2) >= 205 And Walk(2) <= 350 Then
                If Walk(2) < 350 Then
                    ' The return leg adds the same 6 to z that the outward leg subtracted, 30
                    ' times over. In the example this brings z from −180 back to 0 by tick 350.
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 10, PosisiHumanWalking02.z + 6)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 12, PosisiHumanWalking02.z + 6)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) >= 351 And Walk(2) < 400 Then
                ' This closing pause runs on ticks 355 to 395, nine acting ticks, against nineteen
                ' for pedestrian 1's closing pause. Its texture, S2Walk5, matches the first
                ' outward frame, so the restart at tick 5 keeps the same texture name.
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, 12, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk5"))
            End If
        End If
        If Walk(2) = 401 Then Walk(2) = 1
        ' Walk(2) to Walk(5) start at 0, advance once per call and wrap at the same value as
        ' Walk(1), so all five stay equal. This holds as long as nothing else writes to the public
        ' array. All five pedestrians therefore step, pause and turn on the same calls, and only
        ' their leg lengths differ.
        Walk(3) = Walk(3) + 1
        If Walk(3) Mod 5 = 0 Then
            If Walk(3) <= 150 Then
                If Walk(3) < 150 Then
                    ' Pedestrian 3 starts its cycle moving toward −x. From a cached x of 0 it
                    ' reaches −174 by tick 145 and −180 at tick 150, the mirror image of
                    ' pedestrian 2's path on z.
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 6, 10, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 6, 12, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) > 150 And Walk(3) < 200 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, 12, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk350"))
            ElseIf Walk(3) >= 205 And Walk(3) <= 350 Then
                If Walk(3) < 350 Then
                    ' Thirty steps of +6 take x from −180 back to 0 by tick 350, so pedestrian 3's
                    ' next outward leg starts where the last one did.
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 6, 10, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 6, 12, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) >= 351 And Walk(3) < 400 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, 12, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk5"))
            End If
        End If
        If Walk(3) = 401 Then Walk(3) = 1
        Walk(4) = Walk(4) + 1
        ' Pedestrian 4 follows pedestrian 3's x-axis path and step sizes exactly. The two differ
        ' only in mesh, cached position and texture prefix, so their motion is identical relative
        ' to their own starting points.
        If Walk(4) Mod 5 = 0 Then
            If Walk(4) <= 150 Then
                If Walk(4) < 150 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 6, 10, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 6, 12, PosisiHumanWalking04.z)
                End If
                ' Pedestrian 4 reuses the same 30-step legs as pedestrian 3. Its frames are
                ' S4Walk5 to S4Walk150 and S4Walk205 to S4Walk350, so those names must exist in
                ' Glob just as the S1 to S3 sets do.
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) > 150 And Walk(4) < 200 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, 12, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk350"))
            ElseIf Walk(4) >= 205 And Walk(4) <= 350 Then
                If Walk(4) < 350 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 6, 10, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 6, 12, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) >= 351 And Walk(4) < 400 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, 12, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk5"))
            End If
        End If
        If Walk(4) = 401 Then Walk(4) = 1
        ' Pedestrian 5 is the third pedestrian on this −x then +x path. In this layout pedestrians
        ' 3, 4 and 5 each cover 180 units out and back, and their starting positions alone decide
        ' where that stretch lies.
        Walk(5) = Walk(5) + 1
        If Walk(5) Mod 5 = 0 Then
            If Walk(5) <= 150 Then
                If Walk(5) < 150 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 6, 10, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 6, 12, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) > 150 And Walk(5) < 200 Then
                ' Pedestrian 5's first pause lasts from tick 155 to tick 195, nine acting ticks.
                ' Tick 200 matches no branch, and tick 205 starts its return toward +x.
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, 12, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk350"))
            ElseIf Walk(5) >= 205 And Walk(5) <= 350 Then
                If Walk(5) < 350 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 6, 10, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 6, 12, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) >= 351 And Walk(5) < 400 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, 12, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk5"))
            End If
        End If
        If Walk(5) = 401 Then Walk(5) = 1
        ' The cached positions are refreshed from the meshes on every call, even on calls that
        ' moved nothing. Each SetPosition above adds its step to the cached x or z, not to the
        ' mesh's live position. Without this refresh, every step would land at the same offset
        ' from a stale point and the pedestrians would never get anywhere. These five variables
        ' must also already hold each pedestrian's starting position before the first call.
        PosisiHumanWalking01 = HumanWalking01.GetPosition
        ' The cache is refreshed only here. A mesh moved by other code between calls therefore
        ' keeps that move if the next call is not an acting tick, because this refresh picks it
        ' up. It loses the move if the next call is an acting tick, which rebuilds x and z from
        ' the cache taken at the end of the previous call.
        PosisiHumanWalking02 = HumanWalking02.GetPosition
        PosisiHumanWalking03 = HumanWalking03.GetPosition
        PosisiHumanWalking04 = HumanWalking04.GetPosition
        PosisiHumanWalking05 = HumanWalking05.GetPosition
    End Sub
    ''' <summary>
    ''' The level 2 layout keeps the same tick ranges as level 1, but the pedestrians walk at y −143
    ''' and rise to −141. Steps are larger: 10 units for pedestrian 1 (20 × 10 = 200 units each way)
    ''' and 7 for the others (30 × 7 = 210 units each way). Human_Walk_Level5 is a line-for-line
    ''' copy.
    ''' </summary>
    Sub Human_Walk_Level2()
        ' Walk(1) is the same counter Human_Walk_Level1 uses, so entering this procedure mid-cycle
        ' continues the phase with new step sizes. A pedestrian that walked out 20 × 6 = 120 units
        ' under level 1 and returns 20 × 10 = 200 units here ends 80 units toward −x from where it
        ' began, and that offset persists.
        Walk(1) = Walk(1) + 1
        If Walk(1) Mod 5 = 0 Then
            If Walk(1) <= 100 Then
                If Walk(1) < 100 Then
                    ' Pedestrian 1's x step is 10 here and 7 for the rest. Both legs must keep the
                    ' same value, or the pedestrian ends each cycle displaced by the difference
                    ' times 20.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 10, -143, PosisiHumanWalking01.z)
                Else
                    ' At tick 100 the mesh rises by 2 to −141, the same 2-unit lift as in level 1
                    ' but from a different base. From a cached x of 0 it now stands at 200.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 10, -141, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) > 100 And Walk(1) < 200 Then
                ' Because y is absolute, the first acting tick after a switch from level 1 or 3
                ' snaps the pedestrian to −141 or −143 whatever its old height was. Only x and z
                ' carry over, through the cache.
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, -141, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk300"))
            ElseIf Walk(1) >= 205 And Walk(1) <= 300 Then
                If Walk(1) < 300 Then
                    ' Twenty steps of −10 return x from 200 to 0. The −143 walking height resumes
                    ' at tick 205 just as in level 1, only 153 units lower.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 10, -143, PosisiHumanWalking01.z)
                Else
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 10, -141, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) >= 301 And Walk(1) < 400 Then
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, -141, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk5"))
            End If
        End If
        ' Every procedure wraps at exactly 401 and tests with =, so all of them must keep the same
        ' wrap value. Otherwise a counter already past a smaller wrap point when Level switches
        ' would never equal it and would keep climbing.
        If Walk(1) = 401 Then Walk(1) = 1
        Walk(2) = Walk(2) + 1
        If Walk(2) Mod 5 = 0 Then
            If Walk(2) <= 150 Then
                If Walk(2) < 150 Then
                    ' Pedestrian 2 still walks along z, now 7 units per step. Its return leg at
                    ' the matching branch below adds the same 7, which is what keeps the cycle
                    ' closed.
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, -143, PosisiHumanWalking02.z - 7)
                Else
                    ' Tick 150 completes 30 steps of 7, so from a cached z of 0 this leaves the
                    ' mesh at z −210 and y −141.
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, -141, PosisiHumanWalking02.z - 7)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) > 150 And Walk(2) < 200 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, -141, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk350"))
            ElseIf Walk(2) >= 205 And Walk(2) <= 350 Then
                If Walk(2) < 350 Then
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, -143, PosisiHumanWalking02.z + 7)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, -141, PosisiHumanWalking02.z + 7)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) >= 351 And Walk(2) < 400 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, -141, PosisiHumanWalking02.z)
                ' The closing pause holds S2Walk5 at y −141 and leaves z at 0 in the example. On
                ' the next cycle, tick 5 steps z to −7.
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk5"))
            End If
        End If
        If Walk(2) = 401 Then Walk(2) = 1
        ' Pedestrians 3 to 5 step 7 units here against 10 for pedestrian 1. In this layout the
        ' x-axis pedestrians cover 210 units each way while pedestrian 1 covers 200, though
        ' pedestrian 1 finishes its leg 50 ticks sooner.
        Walk(3) = Walk(3) + 1
        If Walk(3) Mod 5 = 0 Then
            If Walk(3) <= 150 Then
                If Walk(3) < 150 Then
                    ' From a cached x of 0, 29 steps reach −203 at y −143 by tick 145, and tick
                    ' 150 reaches −210 at y −141.
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 7, -143, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 7, -141, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) > 150 And Walk(3) < 200 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, -141, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk350"))
            ElseIf Walk(3) >= 205 And Walk(3) <= 350 Then
                If Walk(3) < 350 Then
                    ' Return steps of +7 bring x from −210 back to 0 by tick 350.
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 7, -143, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 7, -141, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) >= 351 And Walk(3) < 400 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, -141, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk5"))
            End If
        End If
        If Walk(3) = 401 Then Walk(3) = 1
        Walk(4) = Walk(4) + 1
        If Walk(4) Mod 5 = 0 Then
            If Walk(4) <= 150 Then
                If Walk(4) < 150 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 7, -143, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 7, -141, PosisiHumanWalking04.z)
                End If
                ' Pedestrian 4 requests the same S4Walk names in every level, because only heights
                ' and step sizes differ between layouts. One texture set therefore serves all six
                ' procedures.
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) > 150 And Walk(4) < 200 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, -141, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk350"))
            ElseIf Walk(4) >= 205 And Walk(4) <= 350 Then
                If Walk(4) < 350 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 7, -143, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 7, -141, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) >= 351 And Walk(4) < 400 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, -141, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk5"))
            End If
        End If
        If Walk(4) = 401 Then Walk(4) = 1
        Walk(5) = Walk(5) + 1
        If Walk(5) Mod 5 = 0 Then
            If Walk(5) <= 150 Then
                If Walk(5) < 150 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 7, -143, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 7, -141, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) > 150 And Walk(5) < 200 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, -141, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk350"))
            ElseIf Walk(5) >= 205 And Walk(5) <= 350 Then
                If Walk(5) < 350 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 7, -143, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 7, -141, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) >= 351 And Walk(5) < 400 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, -141, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk5"))
            End If
        End If
        If Walk(5) = 401 Then Walk(5) = 1
        ' The cache left by this procedure is also what the next level procedure offsets from. A
        ' level change therefore carries x and z across, while the next acting tick resets y to
        ' the new layout's height.
        PosisiHumanWalking01 = HumanWalking01.GetPosition
        PosisiHumanWalking02 = HumanWalking02.GetPosition
        PosisiHumanWalking03 = HumanWalking03.GetPosition
        PosisiHumanWalking04 = HumanWalking04.GetPosition
        PosisiHumanWalking05 = HumanWalking05.GetPosition
    End Sub
    ''' <summary>
    ''' The level 3 layout keeps the level 2 step sizes (10 for pedestrian 1, 7 for the others) but
    ''' uses walking height 4 and raised height 6. Human_Walk_Level6 is a line-for-line copy.
    ''' </summary>
    Sub Human_Walk_Level3()
        ' Level 3 pairs level 2's step sizes with heights close to level 1's. After a switch from
        ' level 1, the next acting tick lowers the pedestrian by 6, from 10 to 4 or from 12 to 6.
        Walk(1) = Walk(1) + 1
        If Walk(1) Mod 5 = 0 Then
            If Walk(1) <= 100 Then
                If Walk(1) < 100 Then
                    ' Like every other step, this offset is taken from the cached position, so it
                    ' only adds up across calls because of the refresh at the end of this
                    ' procedure.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 10, 4, PosisiHumanWalking01.z)
                Else
                    ' The raised height 6 appears on the last step of each leg and in both pauses.
                    ' In this layout pedestrian 1 therefore stays at y 6 from tick 100 until tick
                    ' 205.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 10, 6, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) > 100 And Walk(1) < 200 Then
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, 6, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk300"))
            ElseIf Walk(1) >= 205 And Walk(1) <= 300 Then
                If Walk(1) < 300 Then
                    ' With 10-unit steps the return leg retraces the 200 units gained on ticks 5
                    ' to 100. After tick 300, x equals what it was before tick 5.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 10, 4, PosisiHumanWalking01.z)
                Else
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 10, 6, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) >= 301 And Walk(1) < 400 Then
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, 6, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk5"))
            End If
        End If
        If Walk(1) = 401 Then Walk(1) = 1
        Walk(2) = Walk(2) + 1
        If Walk(2) Mod 5 = 0 Then
            If Walk(2) <= 150 Then
                If Walk(2) < 150 Then
                    ' Pedestrian 2 keeps its z axis and 7-unit step here. Its outward leg ends 210
                    ' units toward −z at tick 150, 30 units farther than in level 1.
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 4, PosisiHumanWalking02.z - 7)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 6, PosisiHumanWalking02.z - 7)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) > 150 And Walk(2) < 200 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, 6, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk350"))
            ElseIf Walk(2) >= 205 And Walk(2) <= 350 Then
                If Walk(2) < 350 Then
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 4, PosisiHumanWalking02.z + 7)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 6, PosisiHumanWalking02.z + 7)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) >= 351 And Walk(2) < 400 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, 6, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk5"))
            End If
        End If
        If Walk(2) = 401 Then Walk(2) = 1
        Walk(3) = Walk(3) + 1
        If Walk(3) Mod 5 = 0 Then
            If Walk(3) <= 150 Then
                If Walk(3) < 150 Then
                    ' Pedestrians 3 to 5 step 7 units toward −x. At tick 150 each has moved 210
                    ' units, and it then rests at y 6 for ticks 155 to 195.
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 7, 4, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 7, 6, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) > 150 And Walk(3) < 200 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, 6, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk350"))
            ElseIf Walk(3) >= 205 And Walk(3) <= 350 Then
                If Walk(3) < 350 Then
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 7, 4, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 7, 6, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) >= 351 And Walk(3) < 400 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, 6, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk5"))
            End If
        End If
        If Walk(3) = 401 Then Walk(3) = 1
        Walk(4) = Walk(4) + 1
        If Walk(4) Mod 5 = 0 Then
            If Walk(4) <= 150 Then
                If Walk(4) < 150 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 7, 4, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 7, 6, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) > 150 And Walk(4) < 200 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, 6, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk350"))
            ElseIf Walk(4) >= 205 And Walk(4) <= 350 Then
                If Walk(4) < 350 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 7, 4, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 7, 6, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) >= 351 And Walk(4) < 400 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, 6, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk5"))
            End If
        End If
        If Walk(4) = 401 Then Walk(4) = 1
        Walk(5) = Walk(5) + 1
        If Walk(5) Mod 5 = 0 Then
            If Walk(5) <= 150 Then
                If Walk(5) < 150 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 7, 4, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 7, 6, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) > 150 And Walk(5) < 200 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, 6, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk350"))
            ElseIf Walk(5) >= 205 And Walk(5) <= 350 Then
                If Walk(5) < 350 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 7, 4, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 7, 6, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) >= 351 And Walk(5) < 400 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, 6, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk5"))
            End If
        End If
        If Walk(5) = 401 Then Walk(5) = 1
        ' Between acting ticks, four calls leave the meshes untouched and these lines merely
        ' re-read the same positions, as long as no other code moves the meshes.
        PosisiHumanWalking01 = HumanWalking01.GetPosition
        PosisiHumanWalking02 = HumanWalking02.GetPosition
        PosisiHumanWalking03 = HumanWalking03.GetPosition
        PosisiHumanWalking04 = HumanWalking04.GetPosition
        PosisiHumanWalking05 = HumanWalking05.GetPosition
    End Sub
    ''' <summary>
    ''' Identical to Human_Walk_Level1: heights 10 and 12, with 6-unit steps along the same axes and
    ''' in the same directions.
    ''' </summary>
    Sub Human_Walk_Level4()
        ' This procedure shares Walk with level 1 and writes the same values. Switching between
        ' levels 1 and 4 at any tick leaves motion, heights and frames exactly as if no switch had
        ' happened.
        Walk(1) = Walk(1) + 1
        If Walk(1) Mod 5 = 0 Then
            If Walk(1) <= 100 Then
                If Walk(1) < 100 Then
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 6, 10, PosisiHumanWalking01.z)
                Else
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 6, 12, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) > 100 And Walk(1) < 200 Then
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, 12, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk300"))
            ElseIf Walk(1) >= 205 And Walk(1) <= 300 Then
                If Walk(1) < 300 Then
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 6, 10, PosisiHumanWalking01.z)
                Else
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 6, 12, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) >= 301 And Walk(1) < 400 Then
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, 12, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk5"))
            End If
        End If
        If Walk(1) = 401 Then Walk(1) = 1
        Walk(2) = Walk(2) + 1
        If Walk(2) Mod 5 = 0 Then
            If Walk(2) <= 150 Then
                If Walk(2) < 150 Then
                    ' Pedestrian 2 is the only one moving on z. In this layout it regains its
                    ' starting z at tick 350, 50 ticks after pedestrian 1 regains its starting x
                    ' at tick 300.
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 10, PosisiHumanWalking02.z - 6)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 12, PosisiHumanWalking02.z - 6)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) > 150 And Walk(2) < 200 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, 12, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk350"))
            ElseIf Walk(2) >= 205 And Walk(2) <= 350 Then
                If Walk(2) < 350 Then
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 10, PosisiHumanWalking02.z + 6)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 12, PosisiHumanWalking02.z + 6)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) >= 351 And Walk(2) < 400 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, 12, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk5"))
            End If
        End If
        If Walk(2) = 401 Then Walk(2) = 1
        Walk(3) = Walk(3) + 1
        If Walk(3) Mod 5 = 0 Then
            If Walk(3) <= 150 Then
                If Walk(3) < 150 Then
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 6, 10, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 6, 12, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) > 150 And Walk(3) < 200 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, 12, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk350"))
            ElseIf Walk(3) >= 205 And Walk(3) <= 350 Then
                If Walk(3) < 350 Then
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 6, 10, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 6, 12, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) >= 351 And Walk(3) < 400 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, 12, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk5"))
            End If
        End If
        If Walk(3) = 401 Then Walk(3) = 1
        Walk(4) = Walk(4) + 1
        If Walk(4) Mod 5 = 0 Then
            If Walk(4) <= 150 Then
                If Walk(4) < 150 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 6, 10, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 6, 12, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) > 150 And Walk(4) < 200 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, 12, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk350"))
            ElseIf Walk(4) >= 205 And Walk(4) <= 350 Then
                If Walk(4) < 350 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 6, 10, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 6, 12, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) >= 351 And Walk(4) < 400 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, 12, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk5"))
            End If
        End If
        If Walk(4) = 401 Then Walk(4) = 1
        Walk(5) = Walk(5) + 1
        If Walk(5) Mod 5 = 0 Then
            If Walk(5) <= 150 Then
                If Walk(5) < 150 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 6, 10, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 6, 12, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) > 150 And Walk(5) < 200 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, 12, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk350"))
            ElseIf Walk(5) >= 205 And Walk(5) <= 350 Then
                If Walk(5) < 350 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 6, 10, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 6, 12, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) >= 351 And Walk(5) < 400 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, 12, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk5"))
            End If
        End If
        If Walk(5) = 401 Then Walk(5) = 1
        PosisiHumanWalking01 = HumanWalking01.GetPosition
        PosisiHumanWalking02 = HumanWalking02.GetPosition
        PosisiHumanWalking03 = HumanWalking03.GetPosition
        PosisiHumanWalking04 = HumanWalking04.GetPosition
        PosisiHumanWalking05 = HumanWalking05.GetPosition
    End Sub
    ''' <summary>
    ''' Identical to Human_Walk_Level2: heights −143 and −141, and steps of 10 for pedestrian 1 and
    ''' 7 for the others.
    ''' </summary>
    Sub Human_Walk_Level5()
        ' Switching between level 4 and level 5 mid-leg mixes 6-unit and 10-unit steps for
        ' pedestrian 1. For pedestrians 2 to 5 it mixes 6 and 7, so a whole return leg run under
        ' the other step size leaves 30 units of offset.
        Walk(1) = Walk(1) + 1
        If Walk(1) Mod 5 = 0 Then
            If Walk(1) <= 100 Then
                If Walk(1) < 100 Then
                    ' From a cached x of 50, for example, ticks 5 to 95 carry pedestrian 1 to 240,
                    ' and tick 100 carries it to 250 at y −141.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 10, -143, PosisiHumanWalking01.z)
                Else
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 10, -141, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) > 100 And Walk(1) < 200 Then
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, -141, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk300"))
            ElseIf Walk(1) >= 205 And Walk(1) <= 300 Then
                If Walk(1) < 300 Then
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 10, -143, PosisiHumanWalking01.z)
                Else
                    ' In that example, tick 300 brings x back to 50 and raises y to −141 for the
                    ' closing pause.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 10, -141, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) >= 301 And Walk(1) < 400 Then
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, -141, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk5"))
            End If
        End If
        If Walk(1) = 401 Then Walk(1) = 1
        Walk(2) = Walk(2) + 1
        If Walk(2) Mod 5 = 0 Then
            If Walk(2) <= 150 Then
                If Walk(2) < 150 Then
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, -143, PosisiHumanWalking02.z - 7)
                Else
                    ' Tick 150 ends pedestrian 2's outward leg 210 units toward −z, and the raised
                    ' height −141 carries into the pause on ticks 155 to 195.
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, -141, PosisiHumanWalking02.z - 7)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) > 150 And Walk(2) < 200 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, -141, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk350"))
            ElseIf Walk(2) >= 205 And Walk(2) <= 350 Then
                If Walk(2) < 350 Then
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, -143, PosisiHumanWalking02.z + 7)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, -141, PosisiHumanWalking02.z + 7)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) >= 351 And Walk(2) < 400 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, -141, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk5"))
            End If
        End If
        If Walk(2) = 401 Then Walk(2) = 1
        Walk(3) = Walk(3) + 1
        If Walk(3) Mod 5 = 0 Then
            If Walk(3) <= 150 Then
                If Walk(3) < 150 Then
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 7, -143, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 7, -141, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) > 150 And Walk(3) < 200 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, -141, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk350"))
            ElseIf Walk(3) >= 205 And Walk(3) <= 350 Then
                If Walk(3) < 350 Then
                    ' On the return leg each +7 step undoes one −7 step of the outward leg. Thirty
                    ' of each leave x where tick 5 found it.
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 7, -143, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 7, -141, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) >= 351 And Walk(3) < 400 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, -141, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk5"))
            End If
        End If
        If Walk(3) = 401 Then Walk(3) = 1
        Walk(4) = Walk(4) + 1
        If Walk(4) Mod 5 = 0 Then
            If Walk(4) <= 150 Then
                If Walk(4) < 150 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 7, -143, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 7, -141, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) > 150 And Walk(4) < 200 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, -141, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk350"))
            ElseIf Walk(4) >= 205 And Walk(4) <= 350 Then
                If Walk(4) < 350 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 7, -143, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 7, -141, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) >= 351 And Walk(4) < 400 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, -141, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk5"))
            End If
        End If
        If Walk(4) = 401 Then Walk(4) = 1
        Walk(5) = Walk(5) + 1
        If Walk(5) Mod 5 = 0 Then
            If Walk(5) <= 150 Then
                If Walk(5) < 150 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 7, -143, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 7, -141, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) > 150 And Walk(5) < 200 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, -141, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk350"))
            ElseIf Walk(5) >= 205 And Walk(5) <= 350 Then
                If Walk(5) < 350 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 7, -143, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 7, -141, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) >= 351 And Walk(5) < 400 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, -141, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk5"))
            End If
        End If
        If Walk(5) = 401 Then Walk(5) = 1
        PosisiHumanWalking01 = HumanWalking01.GetPosition
        PosisiHumanWalking02 = HumanWalking02.GetPosition
        PosisiHumanWalking03 = HumanWalking03.GetPosition
        PosisiHumanWalking04 = HumanWalking04.GetPosition
        PosisiHumanWalking05 = HumanWalking05.GetPosition
    End Sub
    ''' <summary>
    ''' Identical to Human_Walk_Level3: heights 4 and 6, and steps of 10 for pedestrian 1 and 7 for
    ''' the others.
    ''' </summary>
    Sub Human_Walk_Level6()
        ' Level 6 is the highest level Human_Walk dispatches to. It shares Walk and the cached
        ' positions with level 3 and writes identical values, so a switch between levels 3 and 6
        ' changes nothing visible.
        Walk(1) = Walk(1) + 1
        If Walk(1) Mod 5 = 0 Then
            If Walk(1) <= 100 Then
                If Walk(1) < 100 Then
                    ' From a cached x of 0, steps 5 to 95 reach 190 at y 4, and tick 100 reaches
                    ' 200 at y 6.
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 10, 4, PosisiHumanWalking01.z)
                Else
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x + 10, 6, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) > 100 And Walk(1) < 200 Then
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, 6, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk300"))
            ElseIf Walk(1) >= 205 And Walk(1) <= 300 Then
                If Walk(1) < 300 Then
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 10, 4, PosisiHumanWalking01.z)
                Else
                    HumanWalking01.SetPosition(PosisiHumanWalking01.x - 10, 6, PosisiHumanWalking01.z)
                End If
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk" & Walk(1)))
            ElseIf Walk(1) >= 301 And Walk(1) < 400 Then
                ' The closing pause on ticks 305 to 395 holds pedestrian 1 at y 6 with frame
                ' S1Walk5. The counter then wraps, and the outward leg resumes at tick 5 of the
                ' next cycle.
                HumanWalking01.SetPosition(PosisiHumanWalking01.x, 6, PosisiHumanWalking01.z)
                HumanWalking01.SetTexture(Glob.GetTex("S1Walk5"))
            End If
        End If
        If Walk(1) = 401 Then Walk(1) = 1
        Walk(2) = Walk(2) + 1
        If Walk(2) Mod 5 = 0 Then
            If Walk(2) <= 150 Then
                If Walk(2) < 150 Then
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 4, PosisiHumanWalking02.z - 7)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 6, PosisiHumanWalking02.z - 7)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) > 150 And Walk(2) < 200 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, 6, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk350"))
            ElseIf Walk(2) >= 205 And Walk(2) <= 350 Then
                If Walk(2) < 350 Then
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 4, PosisiHumanWalking02.z + 7)
                Else
                    HumanWalking02.SetPosition(PosisiHumanWalking02.x, 6, PosisiHumanWalking02.z + 7)
                End If
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk" & Walk(2)))
            ElseIf Walk(2) >= 351 And Walk(2) < 400 Then
                HumanWalking02.SetPosition(PosisiHumanWalking02.x, 6, PosisiHumanWalking02.z)
                HumanWalking02.SetTexture(Glob.GetTex("S2Walk5"))
            End If
        End If
        If Walk(2) = 401 Then Walk(2) = 1
        Walk(3) = Walk(3) + 1
        If Walk(3) Mod 5 = 0 Then
            If Walk(3) <= 150 Then
                If Walk(3) < 150 Then
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 7, 4, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x - 7, 6, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) > 150 And Walk(3) < 200 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, 6, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk350"))
            ElseIf Walk(3) >= 205 And Walk(3) <= 350 Then
                If Walk(3) < 350 Then
                    ' Pedestrian 3 moves back toward +x in 7-unit steps. From −210 at tick 150 it
                    ' reaches −7 at tick 345 and 0 at tick 350.
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 7, 4, PosisiHumanWalking03.z)
                Else
                    HumanWalking03.SetPosition(PosisiHumanWalking03.x + 7, 6, PosisiHumanWalking03.z)
                End If
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk" & Walk(3)))
            ElseIf Walk(3) >= 351 And Walk(3) < 400 Then
                HumanWalking03.SetPosition(PosisiHumanWalking03.x, 6, PosisiHumanWalking03.z)
                HumanWalking03.SetTexture(Glob.GetTex("S3Walk5"))
            End If
        End If
        If Walk(3) = 401 Then Walk(3) = 1
        Walk(4) = Walk(4) + 1
        If Walk(4) Mod 5 = 0 Then
            If Walk(4) <= 150 Then
                If Walk(4) < 150 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 7, 4, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x - 7, 6, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) > 150 And Walk(4) < 200 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, 6, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk350"))
            ElseIf Walk(4) >= 205 And Walk(4) <= 350 Then
                If Walk(4) < 350 Then
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 7, 4, PosisiHumanWalking04.z)
                Else
                    HumanWalking04.SetPosition(PosisiHumanWalking04.x + 7, 6, PosisiHumanWalking04.z)
                End If
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk" & Walk(4)))
            ElseIf Walk(4) >= 351 And Walk(4) < 400 Then
                HumanWalking04.SetPosition(PosisiHumanWalking04.x, 6, PosisiHumanWalking04.z)
                HumanWalking04.SetTexture(Glob.GetTex("S4Walk5"))
            End If
        End If
        If Walk(4) = 401 Then Walk(4) = 1
        Walk(5) = Walk(5) + 1
        If Walk(5) Mod 5 = 0 Then
            If Walk(5) <= 150 Then
                If Walk(5) < 150 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 7, 4, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x - 7, 6, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) > 150 And Walk(5) < 200 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, 6, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk350"))
            ElseIf Walk(5) >= 205 And Walk(5) <= 350 Then
                If Walk(5) < 350 Then
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 7, 4, PosisiHumanWalking05.z)
                Else
                    HumanWalking05.SetPosition(PosisiHumanWalking05.x + 7, 6, PosisiHumanWalking05.z)
                End If
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk" & Walk(5)))
            ElseIf Walk(5) >= 351 And Walk(5) < 400 Then
                HumanWalking05.SetPosition(PosisiHumanWalking05.x, 6, PosisiHumanWalking05.z)
                HumanWalking05.SetTexture(Glob.GetTex("S5Walk5"))
            End If
        End If
        If Walk(5) = 401 Then Walk(5) = 1
        ' These five assignments close every call at this level, including calls on which nothing
        ' moved. The values they store are what the next call offsets from, at whatever level it
        ' runs.
        PosisiHumanWalking01 = HumanWalking01.GetPosition
        PosisiHumanWalking02 = HumanWalking02.GetPosition
        PosisiHumanWalking03 = HumanWalking03.GetPosition
        PosisiHumanWalking04 = HumanWalking04.GetPosition
        PosisiHumanWalking05 = HumanWalking05.GetPosition
    End Sub
End Module
