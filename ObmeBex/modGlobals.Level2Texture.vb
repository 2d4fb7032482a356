' Loads the textures for the second level from a series of PAK archives and attaches some of them
' to objects held in shared module state. Globals_Level2_Texture works through the archives one at
' a time. For each it opens a pack on TV, registers each texture under a string name through Scene
' or Factory, then closes the pack before opening the next. Trees, SHuman figures, passengers and
' the Warning, Finish and StartLine objects get their textures through Glob.GetTex, using the same
' names, so each load has to come before its lookup. Car body, hero and result-picture textures
' are only registered here, under names that other code can look up.
Option Strict Off
Option Explicit On

Imports System.Math
Imports QualaLin
Partial Module modGlobals
#Region "public variable Old G_Globals_Variable"
    


    '""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""

    ' Procedure Globals_Level2_Texture
    Public Sub Globals_Level2_Texture()

        ''''''''' Atmosphere ''''
        With TV
            ' The atmosphere pack stays open only for the six Scene loads below, and ClosePAKFile
            ' follows them directly.
            .OpenPAKFile("Global\Atmosphere\Atmos.PAK")
        End With
        With Scene
            ' Scene.LoadTexture takes the name last, after the two -1 arguments, while
            ' Factory.LoadTexture further down takes it second. Back, Down, Front, Left, Right and
            ' Up are the keys under which these six images are registered.
            .LoadTexture("back1.jpg", -1, -1, "Back")
            .LoadTexture("down1.jpg", -1, -1, "Down")
            .LoadTexture("front1.jpg", -1, -1, "Front")
            .LoadTexture("left1.jpg", -1, -1, "Left")
            .LoadTexture("right1.jpg", -1, -1, "Right")
            .LoadTexture("up1.jpg", -1, -1, "Up")
        End With
        
        ' Closing here, before the tree pack opens, keeps the routine's own opens and closes
        ' strictly paired, one pack at a time.
        TV.ClosePAKFile()
        ''''''''''''''''''')

        ''''''''' The Texture for  Tree
        With TV
            .OpenPAKFile("Global\Tree\Tree.PAK")
        End With
        With Factory
            ' The second argument is the lookup name for Glob.GetTex, and file and name don't
            ' share a numbering: tree08.tga becomes Pohon03 and Semak.tga becomes Pohon05. Change
            ' the pair together with the GetTex call that reads it.
            .LoadTexture("tree01.tga", "Pohon")
            .LoadTexture("tree03.tga", "Pohon02")
            .LoadTexture("tree08.tga", "Pohon03")
            .LoadTexture("tree07.tga", "Pohon04")
            .LoadTexture("Semak.tga", "Pohon05")
        End With

        ' Each object takes the texture registered just above. Object names drop the leading zero
        ' (Pohon2 takes Pohon02) and the first uses plain Pohon, so copy the lookup string
        ' exactly.
        With Pohon
            .SetTexture(Glob.GetTex("Pohon"))
        End With

        With Pohon2
            .SetTexture(Glob.GetTex("Pohon02"))
        End With

        With Pohon3
            .SetTexture(Glob.GetTex("Pohon03"))
        End With

        With Pohon4
            .SetTexture(Glob.GetTex("Pohon04"))
        End With

        With Pohon5
            .SetTexture(Glob.GetTex("Pohon05"))
        End With


        TV.ClosePAKFile()

        '''''' The Texture SHuman

        With TV
            .OpenPAKFile("Global\SHuman\SHuman.PAK")
        End With
        With Factory
            ' This is the same load-then-assign pattern as the trees. SHuman01 to SHuman05 serve
            ' both as lookup names and as object names, each taking one of the five images from
            ' SHuman.PAK.
            .LoadTexture("MF02.tga", "SHuman01")
            .LoadTexture("MS01.tga", "SHuman02")
            .LoadTexture("KF01.tga", "SHuman03")
            .LoadTexture("WF01.tga", "SHuman04")
            .LoadTexture("MF09.tga", "SHuman05")
        End With

        With SHuman01
            .SetTexture(Glob.GetTex("SHuman01"))
        End With

        With SHuman02
            .SetTexture(Glob.GetTex("SHuman02"))
        End With

        With SHuman03
            .SetTexture(Glob.GetTex("SHuman03"))
        End With

        With SHuman04
            .SetTexture(Glob.GetTex("SHuman04"))
        End With

        With SHuman05
            .SetTexture(Glob.GetTex("SHuman05"))
        End With

        TV.ClosePAKFile()


        With TV
            .OpenPAKFile("Global\Penumpang\Penump.PAK")
        End With

        ' There are eight passenger groups with three variants each, 24 textures in all. Each name
        ' is Penumpang plus a group digit plus a variant digit, so F3S2.tga registers as
        ' Penumpang32 (group 3, variant 2).
        With Factory
            'PENUMPANG  M2S
            .LoadTexture("M2S1.tga", "Penumpang11")
            .LoadTexture("M2S2.tga", "Penumpang12")
            .LoadTexture("M2S3.tga", "Penumpang13")
            'PENUMPANG MS
            .LoadTexture("MS1.tga", "Penumpang21")
            .LoadTexture("MS2.tga", "Penumpang22")
            .LoadTexture("MS3.tga", "Penumpang23")
            'PENUMPANG F3S
            .LoadTexture("F3S1.tga", "Penumpang31")
            .LoadTexture("F3S2.tga", "Penumpang32")
            .LoadTexture("F3S3.tga", "Penumpang33")
            'PENUMPANG M4S
            .LoadTexture("M4S1.tga", "Penumpang41")
            .LoadTexture("M4S2.tga", "Penumpang42")
            .LoadTexture("M4S3.tga", "Penumpang43")
            'PENUMPANG K5S
            .LoadTexture("K5S1.tga", "Penumpang51")
            .LoadTexture("K5S2.tga", "Penumpang52")
            .LoadTexture("K5S3.tga", "Penumpang53")
            'PENUMPANG F6S
            .LoadTexture("F6S1.tga", "Penumpang61")
            .LoadTexture("F6S2.tga", "Penumpang62")
            .LoadTexture("F6S3.tga", "Penumpang63")
            'PENUMPANG F7S
            .LoadTexture("F7S1.tga", "Penumpang71")
            .LoadTexture("F7S2.tga", "Penumpang72")
            .LoadTexture("F7S3.tga", "Penumpang73")
            'PENUMPANG F8S
            .LoadTexture("F8S1.tga", "Penumpang81")
            .LoadTexture("F8S2.tga", "Penumpang82")
            .LoadTexture("F8S3.tga", "Penumpang83")

        End With

        ' Both slots, indices 1 and 2, of each of the eight passenger arrays start on variant 1 of
        ' their group. Variants 2 and 3 are loaded but not assigned in this loop.
        For I = 1 To 2
            With Penumpang01(I)
                .SetTexture(Glob.GetTex("Penumpang11"))
                ' TexturePenumpang(I, group) records the numeric suffix of the texture just
                ' assigned, group times ten plus variant. For Penumpang03(2) that is 3*10+1 = 31,
                ' matching the name Penumpang31. Keep this number and the GetTex name in step when
                ' changing an assignment.
                TexturePenumpang(I, 1) = 11
            End With

            With Penumpang02(I)
                .SetTexture(Glob.GetTex("Penumpang21"))
                TexturePenumpang(I, 2) = 21
            End With

            With Penumpang03(I)
                .SetTexture(Glob.GetTex("Penumpang31"))
                TexturePenumpang(I, 3) = 31
            End With

            With Penumpang04(I)
                .SetTexture(Glob.GetTex("Penumpang41"))
                TexturePenumpang(I, 4) = 41
            End With

            With Penumpang05(I)
                .SetTexture(Glob.GetTex("Penumpang51"))
                TexturePenumpang(I, 5) = 51
            End With

            With Penumpang06(I)
                .SetTexture(Glob.GetTex("Penumpang61"))
                TexturePenumpang(I, 6) = 61
            End With

            With Penumpang07(I)
                .SetTexture(Glob.GetTex("Penumpang71"))
                TexturePenumpang(I, 7) = 71
            End With

            With Penumpang08(I)
                .SetTexture(Glob.GetTex("Penumpang81"))
                TexturePenumpang(I, 8) = 81
            End With

        Next I

        TV.ClosePAKFile()

        With TV
            ' Warning, Finish and StartLine are both the texture names and the objects that
            ' receive them. Finish01.tga and Start01.tga load under names without the 01.
            .OpenPAKFile("Global\Others\Others.PAK")
        End With
        With Factory
            .LoadTexture("Warning.tga", "Warning")
            .LoadTexture("Finish01.tga", "Finish")
            .LoadTexture("Start01.tga", "StartLine")
        End With
        With Warning
            .SetTexture(Glob.GetTex("Warning"))
        End With
        With Finish
            .SetTexture(Glob.GetTex("Finish"))
        End With
        With StartLine
            .SetTexture(Glob.GetTex("StartLine"))
        End With

        TV.ClosePAKFile()

        ' This call runs after Others.PAK is closed and before CarBody.PAK opens, so none of the
        ' packs this routine opens is open while it executes.
        WalkingHumanTexture()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        With TV
            .OpenPAKFile("Global\Car\CarBody.PAK")
        End With
        With Factory
            ' The car-body loads use the longer overload that passes two -1 values and
            ' TV_COLORKEY_NO, unlike the tree and passenger loads. They register the wheel texture
            ' Ban plus five names per model, Audi1 through Voyager5, and none of these is assigned
            ' to an object in this routine.
            .LoadTexture("ban.jpg", "Ban", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AuBody.jpg", "Audi1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AuBBla.jpg", "Audi2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AuBGre.jpg", "Audi3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AuBRed.jpg", "Audi4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AuBYel.jpg", "Audi5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("RBody.jpg", "Ford1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("RBBla.jpg", "Ford2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("RBBlu.jpg", "Ford3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("RBGre.jpg", "Ford4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("RBRed.jpg", "Ford5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AsBYel.jpg", "Astra1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AsBGre.jpg", "Astra2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AsBPur.jpg", "Astra3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AsBRed.jpg", "Astra4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("AsBYel.jpg", "Astra5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("BBody.jpg", "Beetle1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("BeBGre.jpg", "Beetle2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("BeBWhi.jpg", "Beetle3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("BeBYel.jpg", "Beetle4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("BebGol.jpg", "Beetle5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("CBody.jpg", "Civic1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("CBBla.jpg", "Civic2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("CBLBlu.jpg", "Civic3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("CBRed.jpg", "Civic4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("CBWhi.jpg", "Civic5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MBody.jpg", "Mercy1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MBBla.jpg", "Mercy2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MBBlu.jpg", "Mercy3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MBGre.jpg", "Mercy4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MBRed.jpg", "Mercy5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MoBody.jpg", "Montero1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MoBBla.jpg", "Montero2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MoBBlu.jpg", "Montero3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MoBRed.jpg", "Montero4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("MoBYel.jpg", "Montero5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VoBody.jpg", "Volvo1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VBBlu.jpg", "Volvo2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VBGol.jpg", "Volvo3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VBWhi.jpg", "Volvo4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VBYel.jpg", "Volvo5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VyBody.jpg", "Voyager1", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VyBBla.jpg", "Voyager2", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VyBBlu.jpg", "Voyager3", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VyBGre.jpg", "Voyager4", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("VyBYel.jpg", "Voyager5", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
        End With
        TV.ClosePAKFile()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        
        ''''''''' The Texture for Hero
        With TV
            ' The hero and picture packs come from Level\Level2 rather than Global. Their
            ' textures, including names with spaces such as Baju Hero 02, are registered for
            ' lookup by exact string and not assigned here.
            .OpenPAKFile("Level\Level2\Hero.PAK")
        End With
        With Factory
            .LoadTexture("Baju02.jpg", "Baju Hero 02")
            .LoadTexture("Baju03.jpg", "Baju Enemy")
        End With
        TV.ClosePAKFile()

        ''''''''' The Texture for Picture Busted, Winner and Losing
        With TV
            .OpenPAKFile("Level\Level2\Picture.PAK")
        End With
        With Factory
            ' Busted, Winner and Losing pass the same colour-key argument as the car bodies. The
            ' ClosePAKFile after them leaves none of this routine's packs open when it returns.
            .LoadTexture("BustLv1.tga", "Busted", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("WinLv2.tga", "Winner", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
            .LoadTexture("Losing.tga", "Losing", -1, -1, CONST_TV_COLORKEY.TV_COLORKEY_NO)
        End With
        TV.ClosePAKFile()

    End Sub

#End Region

End Module
