Partial Module modLevel1Koordinat

    ''' <summary>
    ''' Fills row 3 of Level3Koordinat with one ordered path of 817 points, at indices 1 to 817.
    ''' Each point gets only its x and z here, so any other field of an element keeps the value it
    ''' already had. Index 0 of the row is never written. Row 3 must already hold at least 818
    ''' elements, or the first write past its bound throws an IndexOutOfRangeException partway
    ''' through, leaving the row only partly filled. Calling this again rewrites the same values, so
    ''' a repeat call changes nothing.
    ''' </summary>
    Public Sub Level3_Line3_Koordinat()
        ''Level 3
        ''Line 3
        Level3Koordinat(3, 1).x = -6728
        ' Each point is two separate assignments. If one of the pair is dropped, that point keeps
        ' its old value for that axis and combines it with the new value on the other. Consecutive
        ' points are mostly 190 to 240 units apart. For example, point 1 to point 2 is dx -146, dz
        ' -188, about 238 units, and point 2 to point 3 is dx -123, dz -164, about 205 units.
        Level3Koordinat(3, 1).z = -21988

        ' The order of the indices is the order along the path. If two points are swapped, the
        ' path doubles back between them. If a number is skipped, the old value stays at that
        ' index inside the sequence.
        Level3Koordinat(3, 2).x = -6874
        Level3Koordinat(3, 2).z = -22176

        ' From point 1 through point 12 every step lowers both x and z, so this opening stretch
        ' heads steadily toward -x and -z. Changing one point moves two segments: the one that
        ' arrives at it and the one that leaves it. For example, altering point 3 changes the
        ' 205-unit step from point 2 and also the step to point 4, which is dx -119, dz -158,
        ' about 198 units.
        Level3Koordinat(3, 3).x = -6997
        Level3Koordinat(3, 3).z = -22340

        ' Every index is a fixed literal. To insert a point between two existing ones, every later
        ' index up to 817 must be renumbered and one more index written at the end. If that is not
        ' done, two statements target the same index and the later one overwrites the earlier
        ' without any error.
        Level3Koordinat(3, 4).x = -7116
        Level3Koordinat(3, 4).z = -22498

        ' No value here is computed from another. Each point is two independent literals, so a
        ' point can be checked on its own against its neighbours, and editing one point never
        ' shifts any other.
        Level3Koordinat(3, 5).x = -7248
        Level3Koordinat(3, 5).z = -22645

        ' Spacing is not uniform in this stretch: steps alternate between roughly 200 units and
        ' 300 to 400 units. Point 5 to 6 is dx -201, dz -225, about 302 units. Point 7 to 8 is
        ' about 329 units, and point 9 to 10 (dx -313, dz -157) is about 350. Point 11 to 12 (dx
        ' -397, dz -53) is about 400. A step length therefore has to come from the two points
        ' themselves, not from a constant.
        Level3Koordinat(3, 6).x = -7449
        Level3Koordinat(3, 6).z = -22870

        Level3Koordinat(3, 7).x = -7599
        Level3Koordinat(3, 7).z = -22998

        Level3Koordinat(3, 8).x = -7855
        Level3Koordinat(3, 8).z = -23205

        Level3Koordinat(3, 9).x = -8038
        Level3Koordinat(3, 9).z = -23296

        Level3Koordinat(3, 10).x = -8351
        Level3Koordinat(3, 10).z = -23453

        Level3Koordinat(3, 11).x = -8561
        Level3Koordinat(3, 11).z = -23486

        ' Point 12, at z -23539, has the lowest z anywhere on this line.
        Level3Koordinat(3, 12).x = -8958
        Level3Koordinat(3, 12).z = -23539

        ' Point 12 to 13 is dx -206, dz +38, about 210 units. Here z starts rising while x keeps
        ' falling, and from point 12 to point 23 each step lowers x and raises z. A sign typed
        ' wrong would break this at once: -23501 entered as 23501 would put point 13 about 47000
        ' units away from point 12.
        Level3Koordinat(3, 13).x = -9164
        Level3Koordinat(3, 13).z = -23501

        Level3Koordinat(3, 14).x = -9358
        Level3Koordinat(3, 14).z = -23463

        ' Point 14 to 15 is dx -297, dz 61, about 303 units. Point 21 to 22 is dx -317, dz 93,
        ' about 330 units. Both break up a run whose other steps are close to 195 to 210 units,
        ' such as point 16 to 17 at dx -184, dz 59.
        Level3Koordinat(3, 15).x = -9655
        Level3Koordinat(3, 15).z = -23402

        Level3Koordinat(3, 16).x = -9848
        Level3Koordinat(3, 16).z = -23332

        Level3Koordinat(3, 17).x = -10032
        Level3Koordinat(3, 17).z = -23273

        Level3Koordinat(3, 18).x = -10218
        Level3Koordinat(3, 18).z = -23206

        Level3Koordinat(3, 19).x = -10405
        Level3Koordinat(3, 19).z = -23146

        Level3Koordinat(3, 20).x = -10596
        Level3Koordinat(3, 20).z = -23088

        Level3Koordinat(3, 21).x = -10784
        Level3Koordinat(3, 21).z = -23034

        Level3Koordinat(3, 22).x = -11101
        Level3Koordinat(3, 22).z = -22941

        Level3Koordinat(3, 23).x = -11347
        Level3Koordinat(3, 23).z = -22839

        ' Points 22 to 26 bend the path from -x toward +z. The dx per step shrinks from -246 to
        ' -125, -53 and -13, while dz grows from 102 to 122, 177 and 245. Point 25 to 26 is
        ' therefore almost pure +z at about 245 units, and it leads into the straight run along z
        ' that starts at point 27.
        Level3Koordinat(3, 24).x = -11472
        Level3Koordinat(3, 24).z = -22717

        Level3Koordinat(3, 25).x = -11525
        Level3Koordinat(3, 25).z = -22540

        Level3Koordinat(3, 26).x = -11538
        Level3Koordinat(3, 26).z = -22295

        ' Points 27 to 29 keep x at about -11540 while z rises by about 200 each step, so this
        ' stretch runs almost exactly along the z axis. No two consecutive points on this line are
        ' equal. A repeated point would give a zero-length segment with no direction.
        Level3Koordinat(3, 27).x = -11539
        Level3Koordinat(3, 27).z = -22098

        Level3Koordinat(3, 28).x = -11540
        Level3Koordinat(3, 28).z = -21901

        Level3Koordinat(3, 29).x = -11540
        Level3Koordinat(3, 29).z = -21699

        ' At point 30 x starts rising again, with dx +26 and dz +196 from point 29. From point 29
        ' to point 57 every step raises both x and z. Step lengths vary inside this run: point 31
        ' to 32 is dx 63, dz 248, about 256 units, but point 32 to 33 is dx 50, dz 135, only about
        ' 144 units.
        Level3Koordinat(3, 30).x = -11514
        Level3Koordinat(3, 30).z = -21503

        Level3Koordinat(3, 31).x = -11480
        Level3Koordinat(3, 31).z = -21311

        Level3Koordinat(3, 32).x = -11417
        Level3Koordinat(3, 32).z = -21063

        Level3Koordinat(3, 33).x = -11367
        Level3Koordinat(3, 33).z = -20928

        Level3Koordinat(3, 34).x = -11295
        Level3Koordinat(3, 34).z = -20748

        Level3Koordinat(3, 35).x = -11212
        Level3Koordinat(3, 35).z = -20566

        Level3Koordinat(3, 36).x = -11125
        Level3Koordinat(3, 36).z = -20390

        Level3Koordinat(3, 37).x = -11030
        Level3Koordinat(3, 37).z = -20213

        Level3Koordinat(3, 38).x = -10934
        Level3Koordinat(3, 38).z = -20042

        Level3Koordinat(3, 39).x = -10835
        Level3Koordinat(3, 39).z = -19873

        Level3Koordinat(3, 40).x = -10727
        Level3Koordinat(3, 40).z = -19702

        Level3Koordinat(3, 41).x = -10636
        Level3Koordinat(3, 41).z = -19535

        Level3Koordinat(3, 42).x = -10545
        Level3Koordinat(3, 42).z = -19358

        Level3Koordinat(3, 43).x = -10461
        Level3Koordinat(3, 43).z = -19183

        Level3Koordinat(3, 44).x = -10364
        Level3Koordinat(3, 44).z = -19001

        Level3Koordinat(3, 45).x = -10294
        Level3Koordinat(3, 45).z = -18823

        Level3Koordinat(3, 46).x = -10233
        Level3Koordinat(3, 46).z = -18642

        Level3Koordinat(3, 47).x = -10165
        Level3Koordinat(3, 47).z = -18456

        Level3Koordinat(3, 48).x = -10101
        Level3Koordinat(3, 48).z = -18270

        Level3Koordinat(3, 49).x = -10055
        Level3Koordinat(3, 49).z = -18080

        Level3Koordinat(3, 50).x = -10009
        Level3Koordinat(3, 50).z = -17890

        Level3Koordinat(3, 51).x = -9969
        Level3Koordinat(3, 51).z = -17701

        Level3Koordinat(3, 52).x = -9928
        Level3Koordinat(3, 52).z = -17509

        Level3Koordinat(3, 53).x = -9898
        Level3Koordinat(3, 53).z = -17313

        Level3Koordinat(3, 54).x = -9874
        Level3Koordinat(3, 54).z = -17119

        Level3Koordinat(3, 55).x = -9855
        Level3Koordinat(3, 55).z = -16926

        Level3Koordinat(3, 56).x = -9843
        Level3Koordinat(3, 56).z = -16731

        Level3Koordinat(3, 57).x = -9836
        Level3Koordinat(3, 57).z = -16535

        ' Points 57 to 60 keep x within 11 units of each other (-9836, -9839, -9846, -9847) while
        ' z rises by 150 to 200 per step. Point 57 is where x stops rising, and it has the highest
        ' x of any point from 29 to 60.
        Level3Koordinat(3, 58).x = -9839
        Level3Koordinat(3, 58).z = -16343

        Level3Koordinat(3, 59).x = -9846
        Level3Koordinat(3, 59).z = -16146

        Level3Koordinat(3, 60).x = -9847
        Level3Koordinat(3, 60).z = -15994

        ' From point 60 to point 79 each step lowers x and raises z. Point 60 to 61 is dx -41, dz
        ' 235, about 239 units. When a point in a run like this is edited, checking that its dx
        ' and dz keep the same signs as its neighbours' steps catches most typing errors.
        Level3Koordinat(3, 61).x = -9888
        Level3Koordinat(3, 61).z = -15759

        Level3Koordinat(3, 62).x = -9923
        Level3Koordinat(3, 62).z = -15565

        Level3Koordinat(3, 63).x = -9952
        Level3Koordinat(3, 63).z = -15387

        Level3Koordinat(3, 64).x = -10030
        Level3Koordinat(3, 64).z = -15190

        Level3Koordinat(3, 65).x = -10099
        Level3Koordinat(3, 65).z = -15011

        Level3Koordinat(3, 66).x = -10186
        Level3Koordinat(3, 66).z = -14837

        Level3Koordinat(3, 67).x = -10285
        Level3Koordinat(3, 67).z = -14664

        Level3Koordinat(3, 68).x = -10377
        Level3Koordinat(3, 68).z = -14492

        Level3Koordinat(3, 69).x = -10467
        Level3Koordinat(3, 69).z = -14317

        Level3Koordinat(3, 70).x = -10557
        Level3Koordinat(3, 70).z = -14139

        Level3Koordinat(3, 71).x = -10645
        Level3Koordinat(3, 71).z = -13965

        Level3Koordinat(3, 72).x = -10733
        Level3Koordinat(3, 72).z = -13790

        Level3Koordinat(3, 73).x = -10838
        Level3Koordinat(3, 73).z = -13623

        Level3Koordinat(3, 74).x = -10957
        Level3Koordinat(3, 74).z = -13465

        Level3Koordinat(3, 75).x = -11087
        Level3Koordinat(3, 75).z = -13320

        Level3Koordinat(3, 76).x = -11244
        Level3Koordinat(3, 76).z = -13204

        Level3Koordinat(3, 77).x = -11415
        Level3Koordinat(3, 77).z = -13117

        Level3Koordinat(3, 78).x = -11605
        Level3Koordinat(3, 78).z = -13080

        Level3Koordinat(3, 79).x = -11739
        Level3Koordinat(3, 79).z = -13060

        ' Point 79, at z -13060, is where z stops rising. From point 79 to point 87 each step
        ' lowers both x and z. Point 79 to 80 is dx -249, dz -49, about 254 units. Point 86 to 87
        ' (dx -318, dz -101) is about 334 units and is the longest step of that run, whose other
        ' steps are near 190 to 200.
        Level3Koordinat(3, 80).x = -11988
        Level3Koordinat(3, 80).z = -13109

        Level3Koordinat(3, 81).x = -12171
        Level3Koordinat(3, 81).z = -13160

        Level3Koordinat(3, 82).x = -12353
        Level3Koordinat(3, 82).z = -13231

        Level3Koordinat(3, 83).x = -12531
        Level3Koordinat(3, 83).z = -13309

        Level3Koordinat(3, 84).x = -12713
        Level3Koordinat(3, 84).z = -13390

        Level3Koordinat(3, 85).x = -12896
        Level3Koordinat(3, 85).z = -13469

        Level3Koordinat(3, 86).x = -13083
        Level3Koordinat(3, 86).z = -13536

        Level3Koordinat(3, 87).x = -13401
        Level3Koordinat(3, 87).z = -13637

        ' Point 87 has the lowest z between points 79 and 103. From point 87 to point 102 each
        ' step lowers x and raises z. In fact z rises at every step from point 87 to point 221.
        ' Point 89 to 90 is dx -181, dz +137, about 227 units. Here the heading swings from mostly
        ' -x to a mix of -x and +z.
        Level3Koordinat(3, 88).x = -13553
        Level3Koordinat(3, 88).z = -13630

        Level3Koordinat(3, 89).x = -13787
        Level3Koordinat(3, 89).z = -13614

        Level3Koordinat(3, 90).x = -13968
        Level3Koordinat(3, 90).z = -13477

        Level3Koordinat(3, 91).x = -14133
        Level3Koordinat(3, 91).z = -13353

        Level3Koordinat(3, 92).x = -14227
        Level3Koordinat(3, 92).z = -13172

        Level3Koordinat(3, 93).x = -14314
        Level3Koordinat(3, 93).z = -12993

        Level3Koordinat(3, 94).x = -14417
        Level3Koordinat(3, 94).z = -12774

        Level3Koordinat(3, 95).x = -14478
        Level3Koordinat(3, 95).z = -12580

        Level3Koordinat(3, 96).x = -14538
        Level3Koordinat(3, 96).z = -12391

        Level3Koordinat(3, 97).x = -14597
        Level3Koordinat(3, 97).z = -12204

        Level3Koordinat(3, 98).x = -14656
        Level3Koordinat(3, 98).z = -12015

        Level3Koordinat(3, 99).x = -14713
        Level3Koordinat(3, 99).z = -11825

        Level3Koordinat(3, 100).x = -14766
        Level3Koordinat(3, 100).z = -11638

        Level3Koordinat(3, 101).x = -14813
        Level3Koordinat(3, 101).z = -11447

        ' Point 102, at x -14864, has the lowest x on this line. Point 103 has almost the same x
        ' and is 375 units further along z, about twice the usual spacing.
        Level3Koordinat(3, 102).x = -14864
        Level3Koordinat(3, 102).z = -11153

        Level3Koordinat(3, 103).x = -14862
        Level3Koordinat(3, 103).z = -10778

        ' Point 103 to 104 is dx +99, dz +335, about 349 units. x starts to rise here, and from
        ' point 103 to point 132 every step raises both x and z.
        Level3Koordinat(3, 104).x = -14763
        Level3Koordinat(3, 104).z = -10443

        Level3Koordinat(3, 105).x = -14651
        Level3Koordinat(3, 105).z = -10247

        Level3Koordinat(3, 106).x = -14539
        Level3Koordinat(3, 106).z = -10079

        Level3Koordinat(3, 107).x = -14422
        Level3Koordinat(3, 107).z = -9926

        Level3Koordinat(3, 108).x = -14297
        Level3Koordinat(3, 108).z = -9776

        Level3Koordinat(3, 109).x = -14175
        Level3Koordinat(3, 109).z = -9622

        Level3Koordinat(3, 110).x = -14050
        Level3Koordinat(3, 110).z = -9470

        Level3Koordinat(3, 111).x = -13931
        Level3Koordinat(3, 111).z = -9317

        Level3Koordinat(3, 112).x = -13811
        Level3Koordinat(3, 112).z = -9150

        Level3Koordinat(3, 113).x = -13707
        Level3Koordinat(3, 113).z = -8995

        Level3Koordinat(3, 114).x = -13607
        Level3Koordinat(3, 114).z = -8826

        Level3Koordinat(3, 115).x = -13504
        Level3Koordinat(3, 115).z = -8652

        Level3Koordinat(3, 116).x = -13410
        Level3Koordinat(3, 116).z = -8484

        Level3Koordinat(3, 117).x = -13323
        Level3Koordinat(3, 117).z = -8308

        Level3Koordinat(3, 118).x = -13239
        Level3Koordinat(3, 118).z = -8134

        Level3Koordinat(3, 119).x = -13152
        Level3Koordinat(3, 119).z = -7950

        Level3Koordinat(3, 120).x = -13067
        Level3Koordinat(3, 120).z = -7779

        Level3Koordinat(3, 121).x = -12999
        Level3Koordinat(3, 121).z = -7594

        Level3Koordinat(3, 122).x = -12933
        Level3Koordinat(3, 122).z = -7411

        Level3Koordinat(3, 123).x = -12864
        Level3Koordinat(3, 123).z = -7227

        Level3Koordinat(3, 124).x = -12793
        Level3Koordinat(3, 124).z = -7043

        Level3Koordinat(3, 125).x = -12736
        Level3Koordinat(3, 125).z = -6857

        Level3Koordinat(3, 126).x = -12680
        Level3Koordinat(3, 126).z = -6669

        Level3Koordinat(3, 127).x = -12629
        Level3Koordinat(3, 127).z = -6481

        Level3Koordinat(3, 128).x = -12580
        Level3Koordinat(3, 128).z = -6292

        Level3Koordinat(3, 129).x = -12545
        Level3Koordinat(3, 129).z = -6094

        Level3Koordinat(3, 130).x = -12520
        Level3Koordinat(3, 130).z = -5902

        Level3Koordinat(3, 131).x = -12492
        Level3Koordinat(3, 131).z = -5709

        Level3Koordinat(3, 132).x = -12460
        Level3Koordinat(3, 132).z = -5526

        ' From point 132 to point 146 x never rises. It drifts down 235 units in total, from
        ' -12460 to -12695, while z climbs about 2800, so this stretch runs close to parallel with
        ' the z axis. Points 134 and 135 share x -12469 and are 279 units apart in z.
        Level3Koordinat(3, 133).x = -12464
        Level3Koordinat(3, 133).z = -5320

        Level3Koordinat(3, 134).x = -12469
        Level3Koordinat(3, 134).z = -5125

        Level3Koordinat(3, 135).x = -12469
        Level3Koordinat(3, 135).z = -4846

        Level3Koordinat(3, 136).x = -12494
        Level3Koordinat(3, 136).z = -4657

        Level3Koordinat(3, 137).x = -12522
        Level3Koordinat(3, 137).z = -4459

        Level3Koordinat(3, 138).x = -12551
        Level3Koordinat(3, 138).z = -4266

        Level3Koordinat(3, 139).x = -12580
        Level3Koordinat(3, 139).z = -4073

        Level3Koordinat(3, 140).x = -12608
        Level3Koordinat(3, 140).z = -3876

        Level3Koordinat(3, 141).x = -12634
        Level3Koordinat(3, 141).z = -3673

        Level3Koordinat(3, 142).x = -12655
        Level3Koordinat(3, 142).z = -3485

        Level3Koordinat(3, 143).x = -12667
        Level3Koordinat(3, 143).z = -3290

        Level3Koordinat(3, 144).x = -12676
        Level3Koordinat(3, 144).z = -3094

        Level3Koordinat(3, 145).x = -12686
        Level3Koordinat(3, 145).z = -2899

        Level3Koordinat(3, 146).x = -12695
        Level3Koordinat(3, 146).z = -2717

        ' x turns upward again at point 147, and from point 146 to point 161 every step raises
        ' both x and z. Steps in this run are uneven. Point 148 to 149 is dx 35, dz 318, about 320
        ' units, and point 151 to 152 is dx 111, dz 289, about 310 units. Most neighbouring steps
        ' are about 200 units.
        Level3Koordinat(3, 147).x = -12668
        Level3Koordinat(3, 147).z = -2510

        Level3Koordinat(3, 148).x = -12649
        Level3Koordinat(3, 148).z = -2319

        Level3Koordinat(3, 149).x = -12614
        Level3Koordinat(3, 149).z = -2001

        Level3Koordinat(3, 150).x = -12540
        Level3Koordinat(3, 150).z = -1805

        Level3Koordinat(3, 151).x = -12468
        Level3Koordinat(3, 151).z = -1619

        Level3Koordinat(3, 152).x = -12357
        Level3Koordinat(3, 152).z = -1330

        Level3Koordinat(3, 153).x = -12212
        Level3Koordinat(3, 153).z = -1164

        Level3Koordinat(3, 154).x = -12082
        Level3Koordinat(3, 154).z = -1007

        Level3Koordinat(3, 155).x = -11956
        Level3Koordinat(3, 155).z = -856

        Level3Koordinat(3, 156).x = -11867
        Level3Koordinat(3, 156).z = -742

        ' Point 156 to 157 is dx 219, dz 129, about 254 units. Point 159 to 160 is dx 248, dz 144,
        ' about 287 units. In this part the heading tilts toward +x. After point 160 it swings
        ' back toward +z, and point 160 to 161 is dx 85, dz 148.
        Level3Koordinat(3, 157).x = -11648
        Level3Koordinat(3, 157).z = -613

        Level3Koordinat(3, 158).x = -11489
        Level3Koordinat(3, 158).z = -517

        Level3Koordinat(3, 159).x = -11317
        Level3Koordinat(3, 159).z = -414

        Level3Koordinat(3, 160).x = -11069
        Level3Koordinat(3, 160).z = -270

        Level3Koordinat(3, 161).x = -10984
        Level3Koordinat(3, 161).z = -122

        ' Point 162 is the first point on the line with z above zero. Every earlier point, from 1
        ' to 161, has a negative z. Because values near the crossing are small, a wrong sign here
        ' moves a point only a short way. Writing -47 would shift point 162 by just 94 units, so
        ' such an error is harder to see than one far from zero.
        Level3Koordinat(3, 162).x = -10889
        Level3Koordinat(3, 162).z = 47

        Level3Koordinat(3, 163).x = -10803
        Level3Koordinat(3, 163).z = 225

        Level3Koordinat(3, 164).x = -10708
        Level3Koordinat(3, 164).z = 458

        Level3Koordinat(3, 165).x = -10649
        Level3Koordinat(3, 165).z = 641

        ' From point 161 to point 172 the x step shrinks from 95 to 4, by way of 86, 95, 59, 48,
        ' 36, 26, 17, 11 and 6. Meanwhile dz stays between 169 and 201, apart from one step of
        ' 233. The path therefore straightens out into the +z run of points 173 to 175.
        Level3Koordinat(3, 166).x = -10601
        Level3Koordinat(3, 166).z = 829

        Level3Koordinat(3, 167).x = -10565
        Level3Koordinat(3, 167).z = 1021

        Level3Koordinat(3, 168).x = -10539
        Level3Koordinat(3, 168).z = 1217

        Level3Koordinat(3, 169).x = -10522
        Level3Koordinat(3, 169).z = 1410

        Level3Koordinat(3, 170).x = -10511
        Level3Koordinat(3, 170).z = 1604

        Level3Koordinat(3, 171).x = -10505
        Level3Koordinat(3, 171).z = 1801

        Level3Koordinat(3, 172).x = -10501
        Level3Koordinat(3, 172).z = 2002

        ' Points 173 to 175 share x -10499 and step about 195 units in z, another straight stretch
        ' parallel to the z axis.
        Level3Koordinat(3, 173).x = -10499
        Level3Koordinat(3, 173).z = 2197

        Level3Koordinat(3, 174).x = -10499
        Level3Koordinat(3, 174).z = 2391

        Level3Koordinat(3, 175).x = -10499
        Level3Koordinat(3, 175).z = 2587

        ' Points 175 to 180 let x slip back by 10 units in total, from -10499 to -10509, and
        ' points 179 and 180 have equal x. Over the same points z keeps climbing by 191 to 204 per
        ' step. From point 180 on, x rises at every step until point 312.
        Level3Koordinat(3, 176).x = -10500
        Level3Koordinat(3, 176).z = 2786

        Level3Koordinat(3, 177).x = -10503
        Level3Koordinat(3, 177).z = 2979

        Level3Koordinat(3, 178).x = -10507
        Level3Koordinat(3, 178).z = 3183

        Level3Koordinat(3, 179).x = -10509
        Level3Koordinat(3, 179).z = 3374

        Level3Koordinat(3, 180).x = -10509
        Level3Koordinat(3, 180).z = 3575

        Level3Koordinat(3, 181).x = -10506
        Level3Koordinat(3, 181).z = 3772

        Level3Koordinat(3, 182).x = -10500
        Level3Koordinat(3, 182).z = 3967

        Level3Koordinat(3, 183).x = -10484
        Level3Koordinat(3, 183).z = 4162

        Level3Koordinat(3, 184).x = -10468
        Level3Koordinat(3, 184).z = 4358

        ' Between points 184 and 194 the path swings from +z toward +x, and longer steps are mixed
        ' in. Point 184 to 185 is about 287 units and point 187 to 188 about 315. Point 190 to 191
        ' is about 290. Point 193 to 194 (dx 233, dz 208) is about 312 units.
        Level3Koordinat(3, 185).x = -10437
        Level3Koordinat(3, 185).z = 4643

        Level3Koordinat(3, 186).x = -10387
        Level3Koordinat(3, 186).z = 4844

        Level3Koordinat(3, 187).x = -10343
        Level3Koordinat(3, 187).z = 5033

        Level3Koordinat(3, 188).x = -10258
        Level3Koordinat(3, 188).z = 5336

        Level3Koordinat(3, 189).x = -10165
        Level3Koordinat(3, 189).z = 5512

        Level3Koordinat(3, 190).x = -10070
        Level3Koordinat(3, 190).z = 5684

        Level3Koordinat(3, 191).x = -9933
        Level3Koordinat(3, 191).z = 5939

        Level3Koordinat(3, 192).x = -9779
        Level3Koordinat(3, 192).z = 6078

        Level3Koordinat(3, 193).x = -9634
        Level3Koordinat(3, 193).z = 6210

        Level3Koordinat(3, 194).x = -9401
        Level3Koordinat(3, 194).z = 6418

        ' After point 194 dx is larger than dz. Point 194 to 195 is dx 199, dz 82, about 215
        ' units. The steps up to point 201 stay between about 190 and 220 units, with dx from 184
        ' to 206 and dz from 47 to 82.
        Level3Koordinat(3, 195).x = -9202
        Level3Koordinat(3, 195).z = 6500

        Level3Koordinat(3, 196).x = -9017
        Level3Koordinat(3, 196).z = 6572

        Level3Koordinat(3, 197).x = -8833
        Level3Koordinat(3, 197).z = 6641

        Level3Koordinat(3, 198).x = -8627
        Level3Koordinat(3, 198).z = 6720

        Level3Koordinat(3, 199).x = -8430
        Level3Koordinat(3, 199).z = 6770

        Level3Koordinat(3, 200).x = -8237
        Level3Koordinat(3, 200).z = 6817

        Level3Koordinat(3, 201).x = -8050
        Level3Koordinat(3, 201).z = 6865

        Level3Koordinat(3, 202).x = -7807
        Level3Koordinat(3, 202).z = 6932

        Level3Koordinat(3, 203).x = -7624
        Level3Koordinat(3, 203).z = 6998

        Level3Koordinat(3, 204).x = -7440
        Level3Koordinat(3, 204).z = 7064

        Level3Koordinat(3, 205).x = -7176
        Level3Koordinat(3, 205).z = 7163

        ' Point 204 to 205 is dx 264, dz 99, about 282 units. Point 206 to 207 is dx 309, dz 176,
        ' about 356 units. Between these longer steps the heading bends from mostly +x toward a
        ' +x, +z diagonal.
        Level3Koordinat(3, 206).x = -7008
        Level3Koordinat(3, 206).z = 7253

        Level3Koordinat(3, 207).x = -6699
        Level3Koordinat(3, 207).z = 7429

        Level3Koordinat(3, 208).x = -6548
        Level3Koordinat(3, 208).z = 7545

        Level3Koordinat(3, 209).x = -6331
        Level3Koordinat(3, 209).z = 7729

        Level3Koordinat(3, 210).x = -6206
        Level3Koordinat(3, 210).z = 7874

        Level3Koordinat(3, 211).x = -6031
        Level3Koordinat(3, 211).z = 8086

        Level3Koordinat(3, 212).x = -5928
        Level3Koordinat(3, 212).z = 8250

        Level3Koordinat(3, 213).x = -5824
        Level3Koordinat(3, 213).z = 8413

        Level3Koordinat(3, 214).x = -5726
        Level3Koordinat(3, 214).z = 8583

        Level3Koordinat(3, 215).x = -5630
        Level3Koordinat(3, 215).z = 8759

        ' From point 215 the steps lengthen as the path turns from +z back toward +x. Point 215 to
        ' 216 is about 322 units and point 216 to 217 about 335. Point 217 to 218 is about 363.
        ' Point 218 to 219 (dx 386, dz 136) is about 409 units.
        Level3Koordinat(3, 216).x = -5481
        Level3Koordinat(3, 216).z = 9044

        Level3Koordinat(3, 217).x = -5243
        Level3Koordinat(3, 217).z = 9279

        Level3Koordinat(3, 218).x = -4939
        Level3Koordinat(3, 218).z = 9477

        Level3Koordinat(3, 219).x = -4553
        Level3Koordinat(3, 219).z = 9613

        Level3Koordinat(3, 220).x = -4348
        Level3Koordinat(3, 220).z = 9636

        ' Point 221, at z 9660, is where z stops rising. It climbs at every step from point 87 to
        ' point 221, then falls at every step from point 221 to point 253. Point 222 to 223 is dx
        ' 359, dz -41, about 361 units.
        Level3Koordinat(3, 221).x = -4084
        Level3Koordinat(3, 221).z = 9660

        Level3Koordinat(3, 222).x = -3880
        Level3Koordinat(3, 222).z = 9639

        Level3Koordinat(3, 223).x = -3521
        Level3Koordinat(3, 223).z = 9598

        Level3Koordinat(3, 224).x = -3326
        Level3Koordinat(3, 224).z = 9541

        Level3Koordinat(3, 225).x = -3136
        Level3Koordinat(3, 225).z = 9484

        Level3Koordinat(3, 226).x = -2857
        Level3Koordinat(3, 226).z = 9401

        Level3Koordinat(3, 227).x = -2675
        Level3Koordinat(3, 227).z = 9319

        Level3Koordinat(3, 228).x = -2492
        Level3Koordinat(3, 228).z = 9236

        Level3Koordinat(3, 229).x = -2315
        Level3Koordinat(3, 229).z = 9157

        ' From point 230 to point 241 the steps are very regular. dx stays between 169 and 177 and
        ' dz between -85 and -101, which gives about 190 to 200 units per step. A typing error in
        ' this block shows up as a step that breaks this pattern.
        Level3Koordinat(3, 230).x = -2088
        Level3Koordinat(3, 230).z = 9048

        Level3Koordinat(3, 231).x = -1911
        Level3Koordinat(3, 231).z = 8953

        Level3Koordinat(3, 232).x = -1738
        Level3Koordinat(3, 232).z = 8859

        Level3Koordinat(3, 233).x = -1565
        Level3Koordinat(3, 233).z = 8758

        Level3Koordinat(3, 234).x = -1396
        Level3Koordinat(3, 234).z = 8664

        Level3Koordinat(3, 235).x = -1224
        Level3Koordinat(3, 235).z = 8569

        Level3Koordinat(3, 236).x = -1047
        Level3Koordinat(3, 236).z = 8477

        Level3Koordinat(3, 237).x = -876
        Level3Koordinat(3, 237).z = 8384

        Level3Koordinat(3, 238).x = -702
        Level3Koordinat(3, 238).z = 8295

        Level3Koordinat(3, 239).x = -528
        Level3Koordinat(3, 239).z = 8204

        Level3Koordinat(3, 240).x = -353
        Level3Koordinat(3, 240).z = 8116

        Level3Koordinat(3, 241).x = -176
        Level3Koordinat(3, 241).z = 8031

        ' At point 242 x turns positive for the first time; from here the path runs mostly in +x.
        Level3Koordinat(3, 242).x = 67
        Level3Koordinat(3, 242).z = 7922

        Level3Koordinat(3, 243).x = 246
        Level3Koordinat(3, 243).z = 7854

        Level3Koordinat(3, 244).x = 429
        Level3Koordinat(3, 244).z = 7785

        ' Point 241 to 242 is dx 243, dz -109, about 266 units. Point 244 to 245 is dx 327, dz
        ' -114, about 346 units. The steps between them, 242 to 243 and 243 to 244, stay near 190
        ' units.
        Level3Koordinat(3, 245).x = 756
        Level3Koordinat(3, 245).z = 7671

        Level3Koordinat(3, 246).x = 944
        Level3Koordinat(3, 246).z = 7628

        Level3Koordinat(3, 247).x = 1134
        Level3Koordinat(3, 247).z = 7590

        Level3Koordinat(3, 248).x = 1327
        Level3Koordinat(3, 248).z = 7551

        Level3Koordinat(3, 249).x = 1540
        Level3Koordinat(3, 249).z = 7505

        Level3Koordinat(3, 250).x = 1730
        Level3Koordinat(3, 250).z = 7485

        Level3Koordinat(3, 251).x = 1927
        Level3Koordinat(3, 251).z = 7472

        Level3Koordinat(3, 252).x = 2120
        Level3Koordinat(3, 252).z = 7456

        Level3Koordinat(3, 253).x = 2451
        Level3Koordinat(3, 253).z = 7429

        ' Point 253, at z 7429, is where z stops falling. From point 253 to point 306 every step
        ' raises both x and z. Point 252 to 253 is dx 331, dz -27, about 332 units. It is followed
        ' by a very flat run, in which z gains only 3 to 8 per step up to point 259.
        Level3Koordinat(3, 254).x = 2642
        Level3Koordinat(3, 254).z = 7432

        Level3Koordinat(3, 255).x = 2839
        Level3Koordinat(3, 255).z = 7437

        Level3Koordinat(3, 256).x = 3035
        Level3Koordinat(3, 256).z = 7442

        Level3Koordinat(3, 257).x = 3233
        Level3Koordinat(3, 257).z = 7448

        Level3Koordinat(3, 258).x = 3429
        Level3Koordinat(3, 258).z = 7453

        Level3Koordinat(3, 259).x = 3625
        Level3Koordinat(3, 259).z = 7461

        Level3Koordinat(3, 260).x = 3820
        Level3Koordinat(3, 260).z = 7479

        Level3Koordinat(3, 261).x = 4018
        Level3Koordinat(3, 261).z = 7497

        Level3Koordinat(3, 262).x = 4211
        Level3Koordinat(3, 262).z = 7514

        Level3Koordinat(3, 263).x = 4410
        Level3Koordinat(3, 263).z = 7527

        Level3Koordinat(3, 264).x = 4601
        Level3Koordinat(3, 264).z = 7546

        Level3Koordinat(3, 265).x = 4794
        Level3Koordinat(3, 265).z = 7566

        Level3Koordinat(3, 266).x = 4996
        Level3Koordinat(3, 266).z = 7588

        Level3Koordinat(3, 267).x = 5192
        Level3Koordinat(3, 267).z = 7612

        Level3Koordinat(3, 268).x = 5388
        Level3Koordinat(3, 268).z = 7637

        Level3Koordinat(3, 269).x = 5579
        Level3Koordinat(3, 269).z = 7662

        Level3Koordinat(3, 270).x = 5775
        Level3Koordinat(3, 270).z = 7690

        Level3Koordinat(3, 271).x = 5973
        Level3Koordinat(3, 271).z = 7720

        Level3Koordinat(3, 272).x = 6164
        Level3Koordinat(3, 272).z = 7750

        Level3Koordinat(3, 273).x = 6356
        Level3Koordinat(3, 273).z = 7782

        Level3Koordinat(3, 274).x = 6552
        Level3Koordinat(3, 274).z = 7816

        Level3Koordinat(3, 275).x = 6743
        Level3Koordinat(3, 275).z = 7850

        Level3Koordinat(3, 276).x = 6939
        Level3Koordinat(3, 276).z = 7886

        ' Between points 259 and 284 every step is close to 190 to 200 units. dx stays between 188
        ' and 202, and dz stays between 12 and 37, so this stretch runs mostly along +x with a
        ' slight rise in z.
        Level3Koordinat(3, 277).x = 7130
        Level3Koordinat(3, 277).z = 7923

        Level3Koordinat(3, 278).x = 7324
        Level3Koordinat(3, 278).z = 7960

        Level3Koordinat(3, 279).x = 7512
        Level3Koordinat(3, 279).z = 7995

        Level3Koordinat(3, 280).x = 7710
        Level3Koordinat(3, 280).z = 8031

        Level3Koordinat(3, 281).x = 7903
        Level3Koordinat(3, 281).z = 8063

        Level3Koordinat(3, 282).x = 8101
        Level3Koordinat(3, 282).z = 8091

        Level3Koordinat(3, 283).x = 8299
        Level3Koordinat(3, 283).z = 8107

        Level3Koordinat(3, 284).x = 8497
        Level3Koordinat(3, 284).z = 8119

        ' Point 284 to 285 is dx 357, dz 8, about 357 units, almost pure +x. In the steps through
        ' point 289 dz grows to 33, 73, 125 and 194 while dx stays near 265 to 295. This bends the
        ' path from +x toward +z with long steps, and point 288 to 289 alone is about 329 units.
        Level3Koordinat(3, 285).x = 8854
        Level3Koordinat(3, 285).z = 8127

        Level3Koordinat(3, 286).x = 9149
        Level3Koordinat(3, 286).z = 8160

        Level3Koordinat(3, 287).x = 9429
        Level3Koordinat(3, 287).z = 8233

        Level3Koordinat(3, 288).x = 9693
        Level3Koordinat(3, 288).z = 8358

        Level3Koordinat(3, 289).x = 9959
        Level3Koordinat(3, 289).z = 8552

        Level3Koordinat(3, 290).x = 10093
        Level3Koordinat(3, 290).z = 8686

        Level3Koordinat(3, 291).x = 10231
        Level3Koordinat(3, 291).z = 8827

        Level3Koordinat(3, 292).x = 10353
        Level3Koordinat(3, 292).z = 8975

        Level3Koordinat(3, 293).x = 10476
        Level3Koordinat(3, 293).z = 9129

        Level3Koordinat(3, 294).x = 10596
        Level3Koordinat(3, 294).z = 9287

        Level3Koordinat(3, 295).x = 10731
        Level3Koordinat(3, 295).z = 9435

        ' In the climb to point 306 long and short steps alternate. Point 295 to 296 is about 340
        ' units and point 298 to 299 about 344. Point 301 to 302 (dx 335, dz 191) is about 386,
        ' and point 304 to 305 about 336. Each of these is followed by shorter steps of about 170
        ' to 210 units.
        Level3Koordinat(3, 296).x = 10963
        Level3Koordinat(3, 296).z = 9683

        Level3Koordinat(3, 297).x = 11122
        Level3Koordinat(3, 297).z = 9816

        Level3Koordinat(3, 298).x = 11274
        Level3Koordinat(3, 298).z = 9938

        Level3Koordinat(3, 299).x = 11545
        Level3Koordinat(3, 299).z = 10150

        Level3Koordinat(3, 300).x = 11713
        Level3Koordinat(3, 300).z = 10251

        Level3Koordinat(3, 301).x = 11886
        Level3Koordinat(3, 301).z = 10351

        Level3Koordinat(3, 302).x = 12221
        Level3Koordinat(3, 302).z = 10542

        Level3Koordinat(3, 303).x = 12386
        Level3Koordinat(3, 303).z = 10601

        Level3Koordinat(3, 304).x = 12565
        Level3Koordinat(3, 304).z = 10662

        Level3Koordinat(3, 305).x = 12884
        Level3Koordinat(3, 305).z = 10767

        ' Point 306, at z 10768, has the highest z on this line.
        Level3Koordinat(3, 306).x = 13057
        Level3Koordinat(3, 306).z = 10768

        ' Point 306 to 307 is dx 423, dz -12, about 423 units. Point 308 to 309 is about 352
        ' units. Together with the 354-unit step into point 312, these make up the turn around the
        ' line's far +x end. After point 306 z stops rising, and it falls at every step from point
        ' 306 to point 347.
        Level3Koordinat(3, 307).x = 13480
        Level3Koordinat(3, 307).z = 10756

        Level3Koordinat(3, 308).x = 13640
        Level3Koordinat(3, 308).z = 10635

        Level3Koordinat(3, 309).x = 13915
        Level3Koordinat(3, 309).z = 10416

        Level3Koordinat(3, 310).x = 13970
        Level3Koordinat(3, 310).z = 10203

        Level3Koordinat(3, 311).x = 14021
        Level3Koordinat(3, 311).z = 10011

        ' Point 312, at x 14108, has the highest x on this line. From here the path turns back
        ' toward -x. Over the whole line x stays within -14864 to 14108 and z within -23539 to
        ' 10768.
        Level3Koordinat(3, 312).x = 14108
        Level3Koordinat(3, 312).z = 9668

        ' From point 312 to point 437 every step lowers x, so this whole stretch of 125 steps
        ' heads back toward -x. Point 312 to 313 is dx -106, dz -199, about 226 units. The steps
        ' that follow, up to point 343, stay close to 195 to 200 units.
        Level3Koordinat(3, 313).x = 14002
        Level3Koordinat(3, 313).z = 9469

        Level3Koordinat(3, 314).x = 13911
        Level3Koordinat(3, 314).z = 9296

        Level3Koordinat(3, 315).x = 13820
        Level3Koordinat(3, 315).z = 9120

        Level3Koordinat(3, 316).x = 13732
        Level3Koordinat(3, 316).z = 8946

        Level3Koordinat(3, 317).x = 13642
        Level3Koordinat(3, 317).z = 8773

        Level3Koordinat(3, 318).x = 13553
        Level3Koordinat(3, 318).z = 8596

        Level3Koordinat(3, 319).x = 13459
        Level3Koordinat(3, 319).z = 8417

        Level3Koordinat(3, 320).x = 13361
        Level3Koordinat(3, 320).z = 8248

        Level3Koordinat(3, 321).x = 13265
        Level3Koordinat(3, 321).z = 8069

        Level3Koordinat(3, 322).x = 13160
        Level3Koordinat(3, 322).z = 7909

        Level3Koordinat(3, 323).x = 13045
        Level3Koordinat(3, 323).z = 7744

        Level3Koordinat(3, 324).x = 12935
        Level3Koordinat(3, 324).z = 7582

        Level3Koordinat(3, 325).x = 12804
        Level3Koordinat(3, 325).z = 7431

        Level3Koordinat(3, 326).x = 12674
        Level3Koordinat(3, 326).z = 7284

        Level3Koordinat(3, 327).x = 12536
        Level3Koordinat(3, 327).z = 7137

        Level3Koordinat(3, 328).x = 12388
        Level3Koordinat(3, 328).z = 7006

        Level3Koordinat(3, 329).x = 12234
        Level3Koordinat(3, 329).z = 6876

        Level3Koordinat(3, 330).x = 12084
        Level3Koordinat(3, 330).z = 6749

        Level3Koordinat(3, 331).x = 11928
        Level3Koordinat(3, 331).z = 6630

        Level3Koordinat(3, 332).x = 11761
        Level3Koordinat(3, 332).z = 6519

        Level3Koordinat(3, 333).x = 11598
        Level3Koordinat(3, 333).z = 6409

        Level3Koordinat(3, 334).x = 11430
        Level3Koordinat(3, 334).z = 6300

        Level3Koordinat(3, 335).x = 11268
        Level3Koordinat(3, 335).z = 6191

        Level3Koordinat(3, 336).x = 11100
        Level3Koordinat(3, 336).z = 6083

        Level3Koordinat(3, 337).x = 10936
        Level3Koordinat(3, 337).z = 5974

        Level3Koordinat(3, 338).x = 10774
        Level3Koordinat(3, 338).z = 5867

        Level3Koordinat(3, 339).x = 10612
        Level3Koordinat(3, 339).z = 5758

        Level3Koordinat(3, 340).x = 10455
        Level3Koordinat(3, 340).z = 5644

        Level3Koordinat(3, 341).x = 10292
        Level3Koordinat(3, 341).z = 5525

        Level3Koordinat(3, 342).x = 10130
        Level3Koordinat(3, 342).z = 5405

        Level3Koordinat(3, 343).x = 9971
        Level3Koordinat(3, 343).z = 5289

        ' Point 343 to 344 is dx -251, dz -169, about 303 units. Point 344 to 345 is dx -411, dz
        ' -198, about 456 units. After these two long steps, z reaches a low of 4834 at point 347
        ' and then begins a slow rise.
        Level3Koordinat(3, 344).x = 9720
        Level3Koordinat(3, 344).z = 5120

        Level3Koordinat(3, 345).x = 9309
        Level3Koordinat(3, 345).z = 4922

        Level3Koordinat(3, 346).x = 9104
        Level3Koordinat(3, 346).z = 4887

        Level3Koordinat(3, 347).x = 8819
        Level3Koordinat(3, 347).z = 4834

        ' From point 347 to point 374 z rises at every step while x keeps falling. Between points
        ' 351 and 369, dx per step stays between -188 and -203. Point 369 to 370 is longer, at dx
        ' -282, dz 28, about 283 units.
        Level3Koordinat(3, 348).x = 8611
        Level3Koordinat(3, 348).z = 4843

        Level3Koordinat(3, 349).x = 8410
        Level3Koordinat(3, 349).z = 4849

        Level3Koordinat(3, 350).x = 8171
        Level3Koordinat(3, 350).z = 4858

        Level3Koordinat(3, 351).x = 7976
        Level3Koordinat(3, 351).z = 4888

        Level3Koordinat(3, 352).x = 7786
        Level3Koordinat(3, 352).z = 4919

        Level3Koordinat(3, 353).x = 7589
        Level3Koordinat(3, 353).z = 4950

        Level3Koordinat(3, 354).x = 7393
        Level3Koordinat(3, 354).z = 4979

        Level3Koordinat(3, 355).x = 7201
        Level3Koordinat(3, 355).z = 5012

        Level3Koordinat(3, 356).x = 7007
        Level3Koordinat(3, 356).z = 5048

        Level3Koordinat(3, 357).x = 6808
        Level3Koordinat(3, 357).z = 5083

        Level3Koordinat(3, 358).x = 6617
        Level3Koordinat(3, 358).z = 5119

        Level3Koordinat(3, 359).x = 6427
        Level3Koordinat(3, 359).z = 5153

        Level3Koordinat(3, 360).x = 6232
        Level3Koordinat(3, 360).z = 5188

        Level3Koordinat(3, 361).x = 6034
        Level3Koordinat(3, 361).z = 5222

        Level3Koordinat(3, 362).x = 5844
        Level3Koordinat(3, 362).z = 5249

        Level3Koordinat(3, 363).x = 5641
        Level3Koordinat(3, 363).z = 5282

        Level3Koordinat(3, 364).x = 5453
        Level3Koordinat(3, 364).z = 5310

        Level3Koordinat(3, 365).x = 5256
        Level3Koordinat(3, 365).z = 5341

        Level3Koordinat(3, 366).x = 5058
        Level3Koordinat(3, 366).z = 5363

        Level3Koordinat(3, 367).x = 4859
        Level3Koordinat(3, 367).z = 5380

        Level3Koordinat(3, 368).x = 4667
        Level3Koordinat(3, 368).z = 5396

        Level3Koordinat(3, 369).x = 4466
        Level3Koordinat(3, 369).z = 5419

        Level3Koordinat(3, 370).x = 4184
        Level3Koordinat(3, 370).z = 5447

        Level3Koordinat(3, 371).x = 3995
        Level3Koordinat(3, 371).z = 5449

        Level3Koordinat(3, 372).x = 3796
        Level3Koordinat(3, 372).z = 5454

        Level3Koordinat(3, 373).x = 3603
        Level3Koordinat(3, 373).z = 5458

        ' Point 373 to point 374 is dx -446, dz 11, about 446 units, more than twice the usual
        ' step.
        Level3Koordinat(3, 374).x = 3157
        Level3Koordinat(3, 374).z = 5469

        Level3Koordinat(3, 375).x = 2966
        Level3Koordinat(3, 375).z = 5452

        Level3Koordinat(3, 376).x = 2766
        Level3Koordinat(3, 376).z = 5437

        Level3Koordinat(3, 377).x = 2575
        Level3Koordinat(3, 377).z = 5420

        ' Point 374, at z 5469, is where z stops rising, and z then falls at every step to point
        ' 390. Point 377 to 378 is dx -437, dz -34, about 438 units. That is close to the 446-unit
        ' step into point 374.
        Level3Koordinat(3, 378).x = 2138
        Level3Koordinat(3, 378).z = 5386

        Level3Koordinat(3, 379).x = 1951
        Level3Koordinat(3, 379).z = 5351

        Level3Koordinat(3, 380).x = 1761
        Level3Koordinat(3, 380).z = 5311

        Level3Koordinat(3, 381).x = 1569
        Level3Koordinat(3, 381).z = 5269

        Level3Koordinat(3, 382).x = 1372
        Level3Koordinat(3, 382).z = 5229

        Level3Koordinat(3, 383).x = 1133
        Level3Koordinat(3, 383).z = 5179

        Level3Koordinat(3, 384).x = 953
        Level3Koordinat(3, 384).z = 5117

        Level3Koordinat(3, 385).x = 768
        Level3Koordinat(3, 385).z = 5051

        Level3Koordinat(3, 386).x = 583
        Level3Koordinat(3, 386).z = 4980

        ' Point 386 to point 387 is dx -459, dz -165, about 488 units, one of the longest steps on
        ' the line.
        Level3Koordinat(3, 387).x = 124
        Level3Koordinat(3, 387).z = 4815

        ' x turns negative again between points 387 and 388, going from 124 to -84. Points 390 to
        ' 393 keep z within 3 units (4785 to 4788) while x falls about 590, so the path runs
        ' almost exactly along -x there. z rises at every step from point 393 to point 420.
        Level3Koordinat(3, 388).x = -84
        Level3Koordinat(3, 388).z = 4804

        Level3Koordinat(3, 389).x = -285
        Level3Koordinat(3, 389).z = 4795

        Level3Koordinat(3, 390).x = -479
        Level3Koordinat(3, 390).z = 4785

        Level3Koordinat(3, 391).x = -675
        Level3Koordinat(3, 391).z = 4787

        Level3Koordinat(3, 392).x = -875
        Level3Koordinat(3, 392).z = 4788

        Level3Koordinat(3, 393).x = -1070
        Level3Koordinat(3, 393).z = 4785

        Level3Koordinat(3, 394).x = -1265
        Level3Koordinat(3, 394).z = 4792

        Level3Koordinat(3, 395).x = -1465
        Level3Koordinat(3, 395).z = 4801

        Level3Koordinat(3, 396).x = -1662
        Level3Koordinat(3, 396).z = 4810

        Level3Koordinat(3, 397).x = -1856
        Level3Koordinat(3, 397).z = 4816

        Level3Koordinat(3, 398).x = -2057
        Level3Koordinat(3, 398).z = 4828

        Level3Koordinat(3, 399).x = -2252
        Level3Koordinat(3, 399).z = 4841

        Level3Koordinat(3, 400).x = -2449
        Level3Koordinat(3, 400).z = 4855

        Level3Koordinat(3, 401).x = -2646
        Level3Koordinat(3, 401).z = 4870

        Level3Koordinat(3, 402).x = -2841
        Level3Koordinat(3, 402).z = 4886

        ' Between points 393 and 419 dx per step stays between -186 and -204 and dz between 6 and
        ' 41. That makes each step about 190 to 205 units. dz grows toward the end of this run as
        ' the path starts to curve.
        Level3Koordinat(3, 403).x = -3034
        Level3Koordinat(3, 403).z = 4903

        Level3Koordinat(3, 404).x = -3229
        Level3Koordinat(3, 404).z = 4920

        Level3Koordinat(3, 405).x = -3429
        Level3Koordinat(3, 405).z = 4939

        Level3Koordinat(3, 406).x = -3626
        Level3Koordinat(3, 406).z = 4958

        Level3Koordinat(3, 407).x = -3817
        Level3Koordinat(3, 407).z = 4978

        Level3Koordinat(3, 408).x = -4016
        Level3Koordinat(3, 408).z = 4998

        Level3Koordinat(3, 409).x = -4215
        Level3Koordinat(3, 409).z = 5019

        Level3Koordinat(3, 410).x = -4412
        Level3Koordinat(3, 410).z = 5040

        Level3Koordinat(3, 411).x = -4601
        Level3Koordinat(3, 411).z = 5061

        Level3Koordinat(3, 412).x = -4805
        Level3Koordinat(3, 412).z = 5084

        Level3Koordinat(3, 413).x = -4994
        Level3Koordinat(3, 413).z = 5116

        Level3Koordinat(3, 414).x = -5189
        Level3Koordinat(3, 414).z = 5148

        Level3Koordinat(3, 415).x = -5387
        Level3Koordinat(3, 415).z = 5183

        Level3Koordinat(3, 416).x = -5578
        Level3Koordinat(3, 416).z = 5220

        Level3Koordinat(3, 417).x = -5773
        Level3Koordinat(3, 417).z = 5261

        Level3Koordinat(3, 418).x = -5965
        Level3Koordinat(3, 418).z = 5301

        Level3Koordinat(3, 419).x = -6151
        Level3Koordinat(3, 419).z = 5338

        ' Points 419 to 426 contain several long steps. Point 419 to 420 is dx -502, dz 45, about
        ' 504 units, and point 420 to 421 is about 491. Point 422 to 423 is about 423. Point 425
        ' to 426 (dx -245, dz -408) is about 476. Across these points the heading turns from -x to
        ' mostly -z. z falls at every step from point 420 to point 461.
        Level3Koordinat(3, 420).x = -6653
        Level3Koordinat(3, 420).z = 5383

        Level3Koordinat(3, 421).x = -7127
        Level3Koordinat(3, 421).z = 5256

        Level3Koordinat(3, 422).x = -7257
        Level3Koordinat(3, 422).z = 5149

        Level3Koordinat(3, 423).x = -7580
        Level3Koordinat(3, 423).z = 4876

        Level3Koordinat(3, 424).x = -7661
        Level3Koordinat(3, 424).z = 4744

        Level3Koordinat(3, 425).x = -7765
        Level3Koordinat(3, 425).z = 4576

        Level3Koordinat(3, 426).x = -8010
        Level3Koordinat(3, 426).z = 4168

        Level3Koordinat(3, 427).x = -8085
        Level3Koordinat(3, 427).z = 3990

        Level3Koordinat(3, 428).x = -8157
        Level3Koordinat(3, 428).z = 3810

        Level3Koordinat(3, 429).x = -8229
        Level3Koordinat(3, 429).z = 3626

        Level3Koordinat(3, 430).x = -8299
        Level3Koordinat(3, 430).z = 3443

        Level3Koordinat(3, 431).x = -8371
        Level3Koordinat(3, 431).z = 3258

        Level3Koordinat(3, 432).x = -8482
        Level3Koordinat(3, 432).z = 2968

        Level3Koordinat(3, 433).x = -8510
        Level3Koordinat(3, 433).z = 2785

        Level3Koordinat(3, 434).x = -8544
        Level3Koordinat(3, 434).z = 2587

        Level3Koordinat(3, 435).x = -8577
        Level3Koordinat(3, 435).z = 2396

        Level3Koordinat(3, 436).x = -8641
        Level3Koordinat(3, 436).z = 1990

        ' Point 436 to point 437 is dx -32, dz -451, about 452 units.
        Level3Koordinat(3, 437).x = -8673
        Level3Koordinat(3, 437).z = 1539

        ' Point 437, at x -8673, is where x stops falling, and from point 437 to point 525 every
        ' step raises x. The steps around this turn are long. Point 437 to 438 is dx 41, dz -444,
        ' about 446 units, and point 438 to 439 is dx 147, dz -457, about 480 units. Point 439 to
        ' 440 drops back to about 190 units, and point 440 to 441 rises again to about 373.
        Level3Koordinat(3, 438).x = -8632
        Level3Koordinat(3, 438).z = 1095

        Level3Koordinat(3, 439).x = -8485
        Level3Koordinat(3, 439).z = 638

        Level3Koordinat(3, 440).x = -8390
        Level3Koordinat(3, 440).z = 474

        Level3Koordinat(3, 441).x = -8199
        Level3Koordinat(3, 441).z = 154

        Level3Koordinat(3, 442).x = -8074
        Level3Koordinat(3, 442).z = 10

        ' z turns negative again between points 442 and 443, going from 10 to -137. From point 441
        ' to point 446 the steps are regular: dx from 125 to 132 and dz from -144 to -151, about
        ' 190 to 200 units each.
        Level3Koordinat(3, 443).x = -7945
        Level3Koordinat(3, 443).z = -137

        Level3Koordinat(3, 444).x = -7816
        Level3Koordinat(3, 444).z = -281

        Level3Koordinat(3, 445).x = -7684
        Level3Koordinat(3, 445).z = -432

        Level3Koordinat(3, 446).x = -7555
        Level3Koordinat(3, 446).z = -578

        ' Several steps between points 446 and 460 are well above the usual spacing. Point 446 to
        ' 447 is dx 265, dz -303, about 403 units. Point 447 to 448 (dx 262, dz -439) is about
        ' 511. Point 455 to 456 (dx 134, dz -518) is about 535. Point 458 to 459 (dx 456, dz -239)
        ' is about 515.
        Level3Koordinat(3, 447).x = -7290
        Level3Koordinat(3, 447).z = -881

        Level3Koordinat(3, 448).x = -7028
        Level3Koordinat(3, 448).z = -1320

        Level3Koordinat(3, 449).x = -6898
        Level3Koordinat(3, 449).z = -1728

        Level3Koordinat(3, 450).x = -6877
        Level3Koordinat(3, 450).z = -1933

        Level3Koordinat(3, 451).x = -6854
        Level3Koordinat(3, 451).z = -2132

        Level3Koordinat(3, 452).x = -6843
        Level3Koordinat(3, 452).z = -2331

        Level3Koordinat(3, 453).x = -6831
        Level3Koordinat(3, 453).z = -2533

        Level3Koordinat(3, 454).x = -6811
        Level3Koordinat(3, 454).z = -2728

        Level3Koordinat(3, 455).x = -6775
        Level3Koordinat(3, 455).z = -3009

        Level3Koordinat(3, 456).x = -6641
        Level3Koordinat(3, 456).z = -3527

        Level3Koordinat(3, 457).x = -6509
        Level3Koordinat(3, 457).z = -3629

        Level3Koordinat(3, 458).x = -6156
        Level3Koordinat(3, 458).z = -3895

        Level3Koordinat(3, 459).x = -5700
        Level3Koordinat(3, 459).z = -4134

        Level3Koordinat(3, 460).x = -5299
        Level3Koordinat(3, 460).z = -4252

        Level3Koordinat(3, 461).x = -4958
        Level3Koordinat(3, 461).z = -4275

        ' Point 461, at z -4275, is where z stops falling. z then rises at every step up to point
        ' 486. Points 486 and 487 share z -597, so the step between them is pure +x and 196 units
        ' long.
        Level3Koordinat(3, 462).x = -4678
        Level3Koordinat(3, 462).z = -4215

        Level3Koordinat(3, 463).x = -4476
        Level3Koordinat(3, 463).z = -4080

        Level3Koordinat(3, 464).x = -4355
        Level3Koordinat(3, 464).z = -3903

        Level3Koordinat(3, 465).x = -4305
        Level3Koordinat(3, 465).z = -3724

        Level3Koordinat(3, 466).x = -4262
        Level3Koordinat(3, 466).z = -3532

        Level3Koordinat(3, 467).x = -4222
        Level3Koordinat(3, 467).z = -3343

        Level3Koordinat(3, 468).x = -4179
        Level3Koordinat(3, 468).z = -3148

        Level3Koordinat(3, 469).x = -4130
        Level3Koordinat(3, 469).z = -2952

        Level3Koordinat(3, 470).x = -4023
        Level3Koordinat(3, 470).z = -2540

        Level3Koordinat(3, 471).x = -3957
        Level3Koordinat(3, 471).z = -2351

        Level3Koordinat(3, 472).x = -3789
        Level3Koordinat(3, 472).z = -1916

        Level3Koordinat(3, 473).x = -3700
        Level3Koordinat(3, 473).z = -1748

        Level3Koordinat(3, 474).x = -3480
        Level3Koordinat(3, 474).z = -1364

        Level3Koordinat(3, 475).x = -3349
        Level3Koordinat(3, 475).z = -1227

        Level3Koordinat(3, 476).x = -3043
        Level3Koordinat(3, 476).z = -937

        Level3Koordinat(3, 477).x = -2852
        Level3Koordinat(3, 477).z = -865

        Level3Koordinat(3, 478).x = -2485
        Level3Koordinat(3, 478).z = -727

        Level3Koordinat(3, 479).x = -2273
        Level3Koordinat(3, 479).z = -702

        Level3Koordinat(3, 480).x = -2078
        Level3Koordinat(3, 480).z = -680

        Level3Koordinat(3, 481).x = -1883
        Level3Koordinat(3, 481).z = -660

        Level3Koordinat(3, 482).x = -1690
        Level3Koordinat(3, 482).z = -642

        Level3Koordinat(3, 483).x = -1490
        Level3Koordinat(3, 483).z = -626

        Level3Koordinat(3, 484).x = -1295
        Level3Koordinat(3, 484).z = -613

        Level3Koordinat(3, 485).x = -1099
        Level3Koordinat(3, 485).z = -603

        Level3Koordinat(3, 486).x = -898
        Level3Koordinat(3, 486).z = -597

        Level3Koordinat(3, 487).x = -702
        Level3Koordinat(3, 487).z = -597

        Level3Koordinat(3, 488).x = -507
        Level3Koordinat(3, 488).z = -602

        ' Point 488 to 489 is dx 448, dz -34, about 449 units. x becomes positive again between
        ' points 489 and 490, going from -59 to 129. z falls slightly from point 487 to 489 and
        ' then rises at every step from point 489 to 510. On the way it crosses to positive
        ' between points 495 and 496, going from -37 to 79.
        Level3Koordinat(3, 489).x = -59
        Level3Koordinat(3, 489).z = -636

        Level3Koordinat(3, 490).x = 129
        Level3Koordinat(3, 490).z = -604

        Level3Koordinat(3, 491).x = 432
        Level3Koordinat(3, 491).z = -532

        Level3Koordinat(3, 492).x = 696
        Level3Koordinat(3, 492).z = -435

        Level3Koordinat(3, 493).x = 1002
        Level3Koordinat(3, 493).z = -277

        Level3Koordinat(3, 494).x = 1164
        Level3Koordinat(3, 494).z = -176

        Level3Koordinat(3, 495).x = 1361
        Level3Koordinat(3, 495).z = -37

        Level3Koordinat(3, 496).x = 1511
        Level3Koordinat(3, 496).z = 79

        Level3Koordinat(3, 497).x = 1666
        Level3Koordinat(3, 497).z = 207

        Level3Koordinat(3, 498).x = 1812
        Level3Koordinat(3, 498).z = 334

        Level3Koordinat(3, 499).x = 1958
        Level3Koordinat(3, 499).z = 467

        Level3Koordinat(3, 500).x = 2100
        Level3Koordinat(3, 500).z = 602

        Level3Koordinat(3, 501).x = 2238
        Level3Koordinat(3, 501).z = 736

        Level3Koordinat(3, 502).x = 2386
        Level3Koordinat(3, 502).z = 874

        ' Point 502 to 503 is dx 390, dz 348, about 523 units. Point 510, at z 1887, is where z
        ' stops rising, and z then falls at every step from point 510 to point 534.
        Level3Koordinat(3, 503).x = 2776
        Level3Koordinat(3, 503).z = 1222

        Level3Koordinat(3, 504).x = 2938
        Level3Koordinat(3, 504).z = 1334

        Level3Koordinat(3, 505).x = 3102
        Level3Koordinat(3, 505).z = 1448

        Level3Koordinat(3, 506).x = 3297
        Level3Koordinat(3, 506).z = 1578

        Level3Koordinat(3, 507).x = 3486
        Level3Koordinat(3, 507).z = 1664

        Level3Koordinat(3, 508).x = 3838
        Level3Koordinat(3, 508).z = 1810

        Level3Koordinat(3, 509).x = 4022
        Level3Koordinat(3, 509).z = 1840

        Level3Koordinat(3, 510).x = 4333
        Level3Koordinat(3, 510).z = 1887

        Level3Koordinat(3, 511).x = 4537
        Level3Koordinat(3, 511).z = 1845

        Level3Koordinat(3, 512).x = 4805
        Level3Koordinat(3, 512).z = 1792

        Level3Koordinat(3, 513).x = 4990
        Level3Koordinat(3, 513).z = 1671

        Level3Koordinat(3, 514).x = 5248
        Level3Koordinat(3, 514).z = 1504

        Level3Koordinat(3, 515).x = 5388
        Level3Koordinat(3, 515).z = 1332

        Level3Koordinat(3, 516).x = 5635
        Level3Koordinat(3, 516).z = 1023

        Level3Koordinat(3, 517).x = 5740
        Level3Koordinat(3, 517).z = 852

        Level3Koordinat(3, 518).x = 5844
        Level3Koordinat(3, 518).z = 684

        Level3Koordinat(3, 519).x = 5948
        Level3Koordinat(3, 519).z = 515

        Level3Koordinat(3, 520).x = 6047
        Level3Koordinat(3, 520).z = 341

        ' Point 520 to 521 is dx 184, dz -331, about 379 units. z turns negative again between
        ' points 521 and 522, going from 10 to -184. Points 523 to 525 keep x within 8 units
        ' (6394, 6395, 6402) while z falls 199 to 227 per step. Point 525 is where x stops rising,
        ' and x then falls at every step to point 575.
        Level3Koordinat(3, 521).x = 6231
        Level3Koordinat(3, 521).z = 10

        Level3Koordinat(3, 522).x = 6302
        Level3Koordinat(3, 522).z = -184

        Level3Koordinat(3, 523).x = 6394
        Level3Koordinat(3, 523).z = -445

        Level3Koordinat(3, 524).x = 6395
        Level3Koordinat(3, 524).z = -644

        Level3Koordinat(3, 525).x = 6402
        Level3Koordinat(3, 525).z = -871

        Level3Koordinat(3, 526).x = 6317
        Level3Koordinat(3, 526).z = -1070

        Level3Koordinat(3, 527).x = 6224
        Level3Koordinat(3, 527).z = -1297

        Level3Koordinat(3, 528).x = 6079
        Level3Koordinat(3, 528).z = -1466

        Level3Koordinat(3, 529).x = 5816
        Level3Koordinat(3, 529).z = -1760

        Level3Koordinat(3, 530).x = 5656
        Level3Koordinat(3, 530).z = -1891

        Level3Koordinat(3, 531).x = 5499
        Level3Koordinat(3, 531).z = -2011

        Level3Koordinat(3, 532).x = 5345
        Level3Koordinat(3, 532).z = -2131

        Level3Koordinat(3, 533).x = 5158
        Level3Koordinat(3, 533).z = -2278

        ' Point 533 to 534 is dx -274, dz -55, about 280 units. Point 534 to 535 is dx -383, dz
        ' 40, about 385 units. Point 534, at z -2333, is where z stops falling. z rises to point
        ' 542 and then falls at every step from point 542 to point 663.
        Level3Koordinat(3, 534).x = 4884
        Level3Koordinat(3, 534).z = -2333

        Level3Koordinat(3, 535).x = 4501
        Level3Koordinat(3, 535).z = -2293

        Level3Koordinat(3, 536).x = 4304
        Level3Koordinat(3, 536).z = -2250

        Level3Koordinat(3, 537).x = 4107
        Level3Koordinat(3, 537).z = -2206

        Level3Koordinat(3, 538).x = 3919
        Level3Koordinat(3, 538).z = -2152

        Level3Koordinat(3, 539).x = 3728
        Level3Koordinat(3, 539).z = -2101

        Level3Koordinat(3, 540).x = 3535
        Level3Koordinat(3, 540).z = -2060

        Level3Koordinat(3, 541).x = 3283
        Level3Koordinat(3, 541).z = -2004

        Level3Koordinat(3, 542).x = 2898
        Level3Koordinat(3, 542).z = -1957

        Level3Koordinat(3, 543).x = 2562
        Level3Koordinat(3, 543).z = -1989

        Level3Koordinat(3, 544).x = 2258
        Level3Koordinat(3, 544).z = -2113

        Level3Koordinat(3, 545).x = 1939
        Level3Koordinat(3, 545).z = -2328

        Level3Koordinat(3, 546).x = 1795
        Level3Koordinat(3, 546).z = -2448

        Level3Koordinat(3, 547).x = 1622
        Level3Koordinat(3, 547).z = -2610

        Level3Koordinat(3, 548).x = 1485
        Level3Koordinat(3, 548).z = -2750

        Level3Koordinat(3, 549).x = 1351
        Level3Koordinat(3, 549).z = -2895

        Level3Koordinat(3, 550).x = 1226
        Level3Koordinat(3, 550).z = -3037

        Level3Koordinat(3, 551).x = 1097
        Level3Koordinat(3, 551).z = -3188

        Level3Koordinat(3, 552).x = 970
        Level3Koordinat(3, 552).z = -3341

        Level3Koordinat(3, 553).x = 844
        Level3Koordinat(3, 553).z = -3495

        Level3Koordinat(3, 554).x = 724
        Level3Koordinat(3, 554).z = -3644

        Level3Koordinat(3, 555).x = 603
        Level3Koordinat(3, 555).z = -3796

        Level3Koordinat(3, 556).x = 476
        Level3Koordinat(3, 556).z = -3956

        Level3Koordinat(3, 557).x = 354
        Level3Koordinat(3, 557).z = -4108

        Level3Koordinat(3, 558).x = 219
        Level3Koordinat(3, 558).z = -4253

        ' x turns negative between points 558 and 559, going from 219 to -4. Point 558 to 559 is
        ' dx -223, dz -237, about 325 units.
        Level3Koordinat(3, 559).x = -4
        Level3Koordinat(3, 559).z = -4490

        Level3Koordinat(3, 560).x = -158
        Level3Koordinat(3, 560).z = -4620

        Level3Koordinat(3, 561).x = -404
        Level3Koordinat(3, 561).z = -4800

        Level3Koordinat(3, 562).x = -572
        Level3Koordinat(3, 562).z = -4906

        Level3Koordinat(3, 563).x = -818
        Level3Koordinat(3, 563).z = -5043

        Level3Koordinat(3, 564).x = -1001
        Level3Koordinat(3, 564).z = -5133

        Level3Koordinat(3, 565).x = -1265
        Level3Koordinat(3, 565).z = -5249

        Level3Koordinat(3, 566).x = -1443
        Level3Koordinat(3, 566).z = -5319

        Level3Koordinat(3, 567).x = -1633
        Level3Koordinat(3, 567).z = -5389

        Level3Koordinat(3, 568).x = -1822
        Level3Koordinat(3, 568).z = -5454

        Level3Koordinat(3, 569).x = -2012
        Level3Koordinat(3, 569).z = -5516

        Level3Koordinat(3, 570).x = -2195
        Level3Koordinat(3, 570).z = -5572

        Level3Koordinat(3, 571).x = -2383
        Level3Koordinat(3, 571).z = -5629

        Level3Koordinat(3, 572).x = -2654
        Level3Koordinat(3, 572).z = -5708

        Level3Koordinat(3, 573).x = -2769
        Level3Koordinat(3, 573).z = -5885

        Level3Koordinat(3, 574).x = -2848
        Level3Koordinat(3, 574).z = -6069

        Level3Koordinat(3, 575).x = -2857
        Level3Koordinat(3, 575).z = -6281

        ' Point 575, at x -2857, is where x stops falling, and x then rises at every step to point
        ' 605. The turn is tight: from point 572 to point 576 the heading swings from mostly -z
        ' toward +x in about 860 units of path. Point 576 to 577 is about 353 units. Point 577 to
        ' 578 (dx 401, dz -343) is about 528 units.
        Level3Koordinat(3, 576).x = -2769
        Level3Koordinat(3, 576).z = -6503

        Level3Koordinat(3, 577).x = -2548
        Level3Koordinat(3, 577).z = -6778

        Level3Koordinat(3, 578).x = -2147
        Level3Koordinat(3, 578).z = -7121

        Level3Koordinat(3, 579).x = -1991
        Level3Koordinat(3, 579).z = -7228

        Level3Koordinat(3, 580).x = -1823
        Level3Koordinat(3, 580).z = -7340

        Level3Koordinat(3, 581).x = -1658
        Level3Koordinat(3, 581).z = -7452

        Level3Koordinat(3, 582).x = -1500
        Level3Koordinat(3, 582).z = -7555

        Level3Koordinat(3, 583).x = -1329
        Level3Koordinat(3, 583).z = -7659

        Level3Koordinat(3, 584).x = -1163
        Level3Koordinat(3, 584).z = -7762

        Level3Koordinat(3, 585).x = -998
        Level3Koordinat(3, 585).z = -7866

        Level3Koordinat(3, 586).x = -832
        Level3Koordinat(3, 586).z = -7973

        Level3Koordinat(3, 587).x = -668
        Level3Koordinat(3, 587).z = -8081

        Level3Koordinat(3, 588).x = -503
        Level3Koordinat(3, 588).z = -8193

        Level3Koordinat(3, 589).x = -346
        Level3Koordinat(3, 589).z = -8302

        Level3Koordinat(3, 590).x = -131
        Level3Koordinat(3, 590).z = -8457

        ' x becomes positive again between points 590 and 591, going from -131 to 21. Point 592 to
        ' 593 is dx 306, dz -250, about 395 units. Point 595 to 596 is dx 257, dz -254, about 361
        ' units. Point 598 to 599 is about 302 units.
        Level3Koordinat(3, 591).x = 21
        Level3Koordinat(3, 591).z = -8579

        Level3Koordinat(3, 592).x = 178
        Level3Koordinat(3, 592).z = -8703

        Level3Koordinat(3, 593).x = 484
        Level3Koordinat(3, 593).z = -8953

        Level3Koordinat(3, 594).x = 621
        Level3Koordinat(3, 594).z = -9093

        Level3Koordinat(3, 595).x = 757
        Level3Koordinat(3, 595).z = -9232

        Level3Koordinat(3, 596).x = 1014
        Level3Koordinat(3, 596).z = -9486

        Level3Koordinat(3, 597).x = 1129
        Level3Koordinat(3, 597).z = -9649

        Level3Koordinat(3, 598).x = 1242
        Level3Koordinat(3, 598).z = -9806

        Level3Koordinat(3, 599).x = 1419
        Level3Koordinat(3, 599).z = -10051

        Level3Koordinat(3, 600).x = 1500
        Level3Koordinat(3, 600).z = -10231

        Level3Koordinat(3, 601).x = 1577
        Level3Koordinat(3, 601).z = -10414

        Level3Koordinat(3, 602).x = 1668
        Level3Koordinat(3, 602).z = -10643

        Level3Koordinat(3, 603).x = 1695
        Level3Koordinat(3, 603).z = -10850

        Level3Koordinat(3, 604).x = 1716
        Level3Koordinat(3, 604).z = -11046

        Level3Koordinat(3, 605).x = 1739
        Level3Koordinat(3, 605).z = -11272

        ' Point 605, at x 1739, is where x stops rising. From point 605 to point 613 x falls by
        ' 234 in total while z drops about 1900, so this run is close to pure -z. Point 612 to 613
        ' is dx -33, dz -412, about 413 units, just before the long step into point 614.
        Level3Koordinat(3, 606).x = 1713
        Level3Koordinat(3, 606).z = -11483

        Level3Koordinat(3, 607).x = 1687
        Level3Koordinat(3, 607).z = -11676

        Level3Koordinat(3, 608).x = 1660
        Level3Koordinat(3, 608).z = -11872

        Level3Koordinat(3, 609).x = 1631
        Level3Koordinat(3, 609).z = -12070

        Level3Koordinat(3, 610).x = 1600
        Level3Koordinat(3, 610).z = -12260

        Level3Koordinat(3, 611).x = 1549
        Level3Koordinat(3, 611).z = -12564

        Level3Koordinat(3, 612).x = 1538
        Level3Koordinat(3, 612).z = -12779

        Level3Koordinat(3, 613).x = 1505
        Level3Koordinat(3, 613).z = -13191

        ' Point 613 to point 614 is dx 113, dz -593, about 604 units, the longest step on this
        ' line, around three times the typical spacing.
        Level3Koordinat(3, 614).x = 1618
        Level3Koordinat(3, 614).z = -13784

        ' Point 613, at x 1505, is where x stops falling. From point 613 to point 652 every step
        ' raises x while z keeps falling. Point 616 to 617 is dx 145, dz -224, about 267 units.
        ' Point 620 to 621 is dx 224, dz -155, about 272 units.
        Level3Koordinat(3, 615).x = 1720
        Level3Koordinat(3, 615).z = -13944

        Level3Koordinat(3, 616).x = 1824
        Level3Koordinat(3, 616).z = -14096

        Level3Koordinat(3, 617).x = 1969
        Level3Koordinat(3, 617).z = -14320

        Level3Koordinat(3, 618).x = 2109
        Level3Koordinat(3, 618).z = -14417

        Level3Koordinat(3, 619).x = 2270
        Level3Koordinat(3, 619).z = -14521

        Level3Koordinat(3, 620).x = 2431
        Level3Koordinat(3, 620).z = -14629

        Level3Koordinat(3, 621).x = 2655
        Level3Koordinat(3, 621).z = -14784

        Level3Koordinat(3, 622).x = 2807
        Level3Koordinat(3, 622).z = -14837

        Level3Koordinat(3, 623).x = 2999
        Level3Koordinat(3, 623).z = -14901

        Level3Koordinat(3, 624).x = 3184
        Level3Koordinat(3, 624).z = -14962

        Level3Koordinat(3, 625).x = 3369
        Level3Koordinat(3, 625).z = -15023

        Level3Koordinat(3, 626).x = 3557
        Level3Koordinat(3, 626).z = -15082

        Level3Koordinat(3, 627).x = 3770
        Level3Koordinat(3, 627).z = -15159

        ' Points 627 to 631 bend the path from +x to -z in four long steps of about 406, 354, 381
        ' and 505 units. The last of these is dx 166, dz -477. After that, points 631 to 644
        ' return to steps of about 195 to 200 units, with dx falling from 38 to 8.
        Level3Koordinat(3, 628).x = 4127
        Level3Koordinat(3, 628).z = -15353

        Level3Koordinat(3, 629).x = 4408
        Level3Koordinat(3, 629).z = -15569

        Level3Koordinat(3, 630).x = 4626
        Level3Koordinat(3, 630).z = -15881

        Level3Koordinat(3, 631).x = 4792
        Level3Koordinat(3, 631).z = -16358

        Level3Koordinat(3, 632).x = 4830
        Level3Koordinat(3, 632).z = -16552

        Level3Koordinat(3, 633).x = 4865
        Level3Koordinat(3, 633).z = -16747

        Level3Koordinat(3, 634).x = 4896
        Level3Koordinat(3, 634).z = -16940

        Level3Koordinat(3, 635).x = 4921
        Level3Koordinat(3, 635).z = -17142

        Level3Koordinat(3, 636).x = 4941
        Level3Koordinat(3, 636).z = -17342

        Level3Koordinat(3, 637).x = 4963
        Level3Koordinat(3, 637).z = -17537

        Level3Koordinat(3, 638).x = 4980
        Level3Koordinat(3, 638).z = -17732

        Level3Koordinat(3, 639).x = 4998
        Level3Koordinat(3, 639).z = -17933

        Level3Koordinat(3, 640).x = 5014
        Level3Koordinat(3, 640).z = -18129

        Level3Koordinat(3, 641).x = 5028
        Level3Koordinat(3, 641).z = -18328

        Level3Koordinat(3, 642).x = 5036
        Level3Koordinat(3, 642).z = -18529

        Level3Koordinat(3, 643).x = 5049
        Level3Koordinat(3, 643).z = -18730

        Level3Koordinat(3, 644).x = 5060
        Level3Koordinat(3, 644).z = -18929

        ' Point 644 to 645 is dx 26, dz -431, about 432 units. Point 645 to 646 is dx 174, dz
        ' -366, about 405 units. These two steps start the swing that ends at point 652, where x
        ' stops rising at 5963.
        Level3Koordinat(3, 645).x = 5086
        Level3Koordinat(3, 645).z = -19360

        Level3Koordinat(3, 646).x = 5260
        Level3Koordinat(3, 646).z = -19726

        Level3Koordinat(3, 647).x = 5358
        Level3Koordinat(3, 647).z = -19893

        Level3Koordinat(3, 648).x = 5463
        Level3Koordinat(3, 648).z = -20057

        Level3Koordinat(3, 649).x = 5572
        Level3Koordinat(3, 649).z = -20217

        Level3Koordinat(3, 650).x = 5789
        Level3Koordinat(3, 650).z = -20560

        Level3Koordinat(3, 651).x = 5909
        Level3Koordinat(3, 651).z = -20838

        Level3Koordinat(3, 652).x = 5963
        Level3Koordinat(3, 652).z = -21157

        ' From point 652 to point 709 every step lowers x. Point 652 to 653 is dx -35, dz -361,
        ' about 363 units. The path then curls from -z round toward -x and +z. z stops falling at
        ' point 663, where it is -22968, and rises at every step from point 663 to point 690.
        Level3Koordinat(3, 653).x = 5928
        Level3Koordinat(3, 653).z = -21518

        Level3Koordinat(3, 654).x = 5859
        Level3Koordinat(3, 654).z = -21716

        Level3Koordinat(3, 655).x = 5783
        Level3Koordinat(3, 655).z = -21938

        Level3Koordinat(3, 656).x = 5673
        Level3Koordinat(3, 656).z = -22111

        Level3Koordinat(3, 657).x = 5536
        Level3Koordinat(3, 657).z = -22342

        Level3Koordinat(3, 658).x = 5392
        Level3Koordinat(3, 658).z = -22492

        Level3Koordinat(3, 659).x = 5204
        Level3Koordinat(3, 659).z = -22678

        Level3Koordinat(3, 660).x = 5022
        Level3Koordinat(3, 660).z = -22789

        Level3Koordinat(3, 661).x = 4790
        Level3Koordinat(3, 661).z = -22916

        Level3Koordinat(3, 662).x = 4577
        Level3Koordinat(3, 662).z = -22940

        Level3Koordinat(3, 663).x = 4331
        Level3Koordinat(3, 663).z = -22968

        Level3Koordinat(3, 664).x = 4123
        Level3Koordinat(3, 664).z = -22881

        Level3Koordinat(3, 665).x = 3852
        Level3Koordinat(3, 665).z = -22771

        Level3Koordinat(3, 666).x = 3683
        Level3Koordinat(3, 666).z = -22606

        Level3Koordinat(3, 667).x = 3547
        Level3Koordinat(3, 667).z = -22467

        Level3Koordinat(3, 668).x = 3366
        Level3Koordinat(3, 668).z = -22287

        Level3Koordinat(3, 669).x = 3240
        Level3Koordinat(3, 669).z = -22125

        Level3Koordinat(3, 670).x = 3120
        Level3Koordinat(3, 670).z = -21973

        Level3Koordinat(3, 671).x = 2999
        Level3Koordinat(3, 671).z = -21819

        Level3Koordinat(3, 672).x = 2875
        Level3Koordinat(3, 672).z = -21669

        Level3Koordinat(3, 673).x = 2741
        Level3Koordinat(3, 673).z = -21522

        Level3Koordinat(3, 674).x = 2605
        Level3Koordinat(3, 674).z = -21376

        Level3Koordinat(3, 675).x = 2462
        Level3Koordinat(3, 675).z = -21240

        Level3Koordinat(3, 676).x = 2279
        Level3Koordinat(3, 676).z = -21065

        Level3Koordinat(3, 677).x = 2160
        Level3Koordinat(3, 677).z = -20894

        Level3Koordinat(3, 678).x = 2063
        Level3Koordinat(3, 678).z = -20670

        Level3Koordinat(3, 679).x = 2004
        Level3Koordinat(3, 679).z = -20477

        Level3Koordinat(3, 680).x = 1953
        Level3Koordinat(3, 680).z = -20288

        Level3Koordinat(3, 681).x = 1897
        Level3Koordinat(3, 681).z = -20094

        Level3Koordinat(3, 682).x = 1825
        Level3Koordinat(3, 682).z = -19830

        Level3Koordinat(3, 683).x = 1764
        Level3Koordinat(3, 683).z = -19649

        Level3Koordinat(3, 684).x = 1657
        Level3Koordinat(3, 684).z = -19356

        Level3Koordinat(3, 685).x = 1558
        Level3Koordinat(3, 685).z = -19181

        Level3Koordinat(3, 686).x = 1406
        Level3Koordinat(3, 686).z = -18918

        Level3Koordinat(3, 687).x = 1265
        Level3Koordinat(3, 687).z = -18780

        Level3Koordinat(3, 688).x = 1044
        Level3Koordinat(3, 688).z = -18571

        Level3Koordinat(3, 689).x = 876
        Level3Koordinat(3, 689).z = -18503

        Level3Koordinat(3, 690).x = 528
        Level3Koordinat(3, 690).z = -18363

        Level3Koordinat(3, 691).x = 381
        Level3Koordinat(3, 691).z = -18369

        Level3Koordinat(3, 692).x = 183
        Level3Koordinat(3, 692).z = -18372

        ' Points 690 to 693 keep z within 9 units (-18363 to -18372) while x falls 665, so the
        ' path runs almost straight along -x. Point 692 to 693 alone is dx -320, dz 2, about 320
        ' units, and it takes x negative again. z then falls until point 697.
        Level3Koordinat(3, 693).x = -137
        Level3Koordinat(3, 693).z = -18370

        Level3Koordinat(3, 694).x = -301
        Level3Koordinat(3, 694).z = -18418

        Level3Koordinat(3, 695).x = -489
        Level3Koordinat(3, 695).z = -18475

        Level3Koordinat(3, 696).x = -681
        Level3Koordinat(3, 696).z = -18535

        Level3Koordinat(3, 697).x = -1084
        Level3Koordinat(3, 697).z = -18658

        ' Point 697, at z -18658, is where z stops falling. z then rises at every step from point
        ' 697 to point 751. The two steps around point 697 are long. Point 696 to 697 is dx -403,
        ' dz -123, about 421 units. Point 697 to 698 is dx -432, dz 143, about 455 units.
        Level3Koordinat(3, 698).x = -1516
        Level3Koordinat(3, 698).z = -18515

        Level3Koordinat(3, 699).x = -1692
        Level3Koordinat(3, 699).z = -18409

        Level3Koordinat(3, 700).x = -1890
        Level3Koordinat(3, 700).z = -18285

        Level3Koordinat(3, 701).x = -2031
        Level3Koordinat(3, 701).z = -18127

        Level3Koordinat(3, 702).x = -2196
        Level3Koordinat(3, 702).z = -17941

        Level3Koordinat(3, 703).x = -2296
        Level3Koordinat(3, 703).z = -17754

        Level3Koordinat(3, 704).x = -2421
        Level3Koordinat(3, 704).z = -17502

        Level3Koordinat(3, 705).x = -2476
        Level3Koordinat(3, 705).z = -17263

        Level3Koordinat(3, 706).x = -2557
        Level3Koordinat(3, 706).z = -16902

        Level3Koordinat(3, 707).x = -2572
        Level3Koordinat(3, 707).z = -16660

        Level3Koordinat(3, 708).x = -2579
        Level3Koordinat(3, 708).z = -16468

        Level3Koordinat(3, 709).x = -2587
        Level3Koordinat(3, 709).z = -16135

        ' Point 709, at x -2587, is where x stops falling. x rises only as far as point 713, at
        ' -2497, and then does not rise again until point 733. Points 705 to 713 stay within 111
        ' units of x while z climbs nearly 2000, so the path runs close to +z here.
        Level3Koordinat(3, 710).x = -2567
        Level3Koordinat(3, 710).z = -15930

        Level3Koordinat(3, 711).x = -2547
        Level3Koordinat(3, 711).z = -15742

        Level3Koordinat(3, 712).x = -2525
        Level3Koordinat(3, 712).z = -15546

        Level3Koordinat(3, 713).x = -2497
        Level3Koordinat(3, 713).z = -15296

        Level3Koordinat(3, 714).x = -2581
        Level3Koordinat(3, 714).z = -15151

        Level3Koordinat(3, 715).x = -2735
        Level3Koordinat(3, 715).z = -14902

        Level3Koordinat(3, 716).x = -2858
        Level3Koordinat(3, 716).z = -14757

        Level3Koordinat(3, 717).x = -3075
        Level3Koordinat(3, 717).z = -14524

        Level3Koordinat(3, 718).x = -3220
        Level3Koordinat(3, 718).z = -14394

        Level3Koordinat(3, 719).x = -3365
        Level3Koordinat(3, 719).z = -14269

        Level3Koordinat(3, 720).x = -3522
        Level3Koordinat(3, 720).z = -14136

        Level3Koordinat(3, 721).x = -3677
        Level3Koordinat(3, 721).z = -14017

        Level3Koordinat(3, 722).x = -3829
        Level3Koordinat(3, 722).z = -13894

        Level3Koordinat(3, 723).x = -3987
        Level3Koordinat(3, 723).z = -13767

        Level3Koordinat(3, 724).x = -4134
        Level3Koordinat(3, 724).z = -13643

        Level3Koordinat(3, 725).x = -4288
        Level3Koordinat(3, 725).z = -13515

        Level3Koordinat(3, 726).x = -4430
        Level3Koordinat(3, 726).z = -13373

        Level3Koordinat(3, 727).x = -4647
        Level3Koordinat(3, 727).z = -13161

        Level3Koordinat(3, 728).x = -4763
        Level3Koordinat(3, 728).z = -12992

        Level3Koordinat(3, 729).x = -4912
        Level3Koordinat(3, 729).z = -12771

        Level3Koordinat(3, 730).x = -4974
        Level3Koordinat(3, 730).z = -12574

        Level3Koordinat(3, 731).x = -5039
        Level3Koordinat(3, 731).z = -12359

        ' Points 731 to 733 share x -5039 while z rises by about 210 each step.
        Level3Koordinat(3, 732).x = -5039
        Level3Koordinat(3, 732).z = -12146

        Level3Koordinat(3, 733).x = -5039
        Level3Koordinat(3, 733).z = -11936

        ' Point 733 to 734 is dx 81, dz 408, about 416 units. Point 733, at x -5039, is where x
        ' stops falling, and x rises from point 733 to point 741. Points 741 and 742 share x
        ' -4644, so the step between them is pure +z and 293 units long.
        Level3Koordinat(3, 734).x = -4958
        Level3Koordinat(3, 734).z = -11528

        Level3Koordinat(3, 735).x = -4904
        Level3Koordinat(3, 735).z = -11331

        Level3Koordinat(3, 736).x = -4849
        Level3Koordinat(3, 736).z = -11142

        Level3Koordinat(3, 737).x = -4799
        Level3Koordinat(3, 737).z = -10955

        Level3Koordinat(3, 738).x = -4722
        Level3Koordinat(3, 738).z = -10657

        Level3Koordinat(3, 739).x = -4690
        Level3Koordinat(3, 739).z = -10470

        Level3Koordinat(3, 740).x = -4645
        Level3Koordinat(3, 740).z = -10197

        Level3Koordinat(3, 741).x = -4644
        Level3Koordinat(3, 741).z = -10007

        Level3Koordinat(3, 742).x = -4644
        Level3Koordinat(3, 742).z = -9714

        ' From point 742 to point 761 every step lowers x. Point 750 to 751 is dx -388, dz 34,
        ' about 390 units. Point 752 to 753 is dx -419, dz -104, about 432 units. Point 751, at z
        ' -8679, is where z stops rising. z falls at every step from point 751 to point 817, the
        ' end of the line.
        Level3Koordinat(3, 743).x = -4704
        Level3Koordinat(3, 743).z = -9460

        Level3Koordinat(3, 744).x = -4802
        Level3Koordinat(3, 744).z = -9346

        Level3Koordinat(3, 745).x = -4931
        Level3Koordinat(3, 745).z = -9194

        Level3Koordinat(3, 746).x = -5073
        Level3Koordinat(3, 746).z = -9088

        Level3Koordinat(3, 747).x = -5302
        Level3Koordinat(3, 747).z = -8929

        Level3Koordinat(3, 748).x = -5478
        Level3Koordinat(3, 748).z = -8855

        Level3Koordinat(3, 749).x = -5815
        Level3Koordinat(3, 749).z = -8729

        Level3Koordinat(3, 750).x = -5992
        Level3Koordinat(3, 750).z = -8713

        Level3Koordinat(3, 751).x = -6380
        Level3Koordinat(3, 751).z = -8679

        Level3Koordinat(3, 752).x = -6551
        Level3Koordinat(3, 752).z = -8721

        Level3Koordinat(3, 753).x = -6970
        Level3Koordinat(3, 753).z = -8825

        Level3Koordinat(3, 754).x = -7121
        Level3Koordinat(3, 754).z = -8922

        Level3Koordinat(3, 755).x = -7285
        Level3Koordinat(3, 755).z = -9035

        Level3Koordinat(3, 756).x = -7450
        Level3Koordinat(3, 756).z = -9146

        Level3Koordinat(3, 757).x = -7604
        Level3Koordinat(3, 757).z = -9252

        Level3Koordinat(3, 758).x = -7830
        Level3Koordinat(3, 758).z = -9421

        Level3Koordinat(3, 759).x = -8067
        Level3Koordinat(3, 759).z = -9665

        Level3Koordinat(3, 760).x = -8241
        Level3Koordinat(3, 760).z = -9968

        ' Point 760 to 761 is dx -86, dz -372, about 382 units. Point 761, at x -8327, is where x
        ' stops falling, and x then rises at every step to point 783. From point 766 to point 773
        ' the steps are regular, with dx from 103 to 111 and dz from -158 to -167.
        Level3Koordinat(3, 761).x = -8327
        Level3Koordinat(3, 761).z = -10340

        Level3Koordinat(3, 762).x = -8311
        Level3Koordinat(3, 762).z = -10523

        Level3Koordinat(3, 763).x = -8277
        Level3Koordinat(3, 763).z = -10826

        Level3Koordinat(3, 764).x = -8216
        Level3Koordinat(3, 764).z = -10984

        Level3Koordinat(3, 765).x = -8140
        Level3Koordinat(3, 765).z = -11165

        Level3Koordinat(3, 766).x = -8045
        Level3Koordinat(3, 766).z = -11397

        Level3Koordinat(3, 767).x = -7942
        Level3Koordinat(3, 767).z = -11557

        Level3Koordinat(3, 768).x = -7838
        Level3Koordinat(3, 768).z = -11715

        Level3Koordinat(3, 769).x = -7727
        Level3Koordinat(3, 769).z = -11877

        Level3Koordinat(3, 770).x = -7617
        Level3Koordinat(3, 770).z = -12044

        Level3Koordinat(3, 771).x = -7511
        Level3Koordinat(3, 771).z = -12210

        Level3Koordinat(3, 772).x = -7408
        Level3Koordinat(3, 772).z = -12377

        Level3Koordinat(3, 773).x = -7302
        Level3Koordinat(3, 773).z = -12544

        Level3Koordinat(3, 774).x = -7115
        Level3Koordinat(3, 774).z = -12851

        Level3Koordinat(3, 775).x = -7043
        Level3Koordinat(3, 775).z = -13034

        Level3Koordinat(3, 776).x = -6969
        Level3Koordinat(3, 776).z = -13214

        Level3Koordinat(3, 777).x = -6833
        Level3Koordinat(3, 777).z = -13561

        Level3Koordinat(3, 778).x = -6787
        Level3Koordinat(3, 778).z = -13761

        Level3Koordinat(3, 779).x = -6747
        Level3Koordinat(3, 779).z = -13953

        Level3Koordinat(3, 780).x = -6686
        Level3Koordinat(3, 780).z = -14245

        Level3Koordinat(3, 781).x = -6672
        Level3Koordinat(3, 781).z = -14447

        Level3Koordinat(3, 782).x = -6658
        Level3Koordinat(3, 782).z = -14647

        Level3Koordinat(3, 783).x = -6649
        Level3Koordinat(3, 783).z = -14878

        ' Point 783 is where x stops rising. From point 783 to point 817 x stays within 372 units
        ' (-6649 to -7021) while z falls from -14878 to -21678, so this last stretch runs close to
        ' -z. Most of its steps are about 190 to 205 units.
        Level3Koordinat(3, 784).x = -6657
        Level3Koordinat(3, 784).z = -15073

        Level3Koordinat(3, 785).x = -6669
        Level3Koordinat(3, 785).z = -15279

        Level3Koordinat(3, 786).x = -6684
        Level3Koordinat(3, 786).z = -15452

        Level3Koordinat(3, 787).x = -6708
        Level3Koordinat(3, 787).z = -15649

        Level3Koordinat(3, 788).x = -6736
        Level3Koordinat(3, 788).z = -15841

        Level3Koordinat(3, 789).x = -6770
        Level3Koordinat(3, 789).z = -16041

        Level3Koordinat(3, 790).x = -6806
        Level3Koordinat(3, 790).z = -16234

        Level3Koordinat(3, 791).x = -6843
        Level3Koordinat(3, 791).z = -16429

        Level3Koordinat(3, 792).x = -6871
        Level3Koordinat(3, 792).z = -16622

        Level3Koordinat(3, 793).x = -6897
        Level3Koordinat(3, 793).z = -16820

        Level3Koordinat(3, 794).x = -6919
        Level3Koordinat(3, 794).z = -17015

        Level3Koordinat(3, 795).x = -6938
        Level3Koordinat(3, 795).z = -17206

        Level3Koordinat(3, 796).x = -6955
        Level3Koordinat(3, 796).z = -17405

        Level3Koordinat(3, 797).x = -6970
        Level3Koordinat(3, 797).z = -17599

        Level3Koordinat(3, 798).x = -6980
        Level3Koordinat(3, 798).z = -17795

        Level3Koordinat(3, 799).x = -6988
        Level3Koordinat(3, 799).z = -17992

        Level3Koordinat(3, 800).x = -6996
        Level3Koordinat(3, 800).z = -18189

        Level3Koordinat(3, 801).x = -7006
        Level3Koordinat(3, 801).z = -18384

        ' Between points 802 and 807 x wobbles within 7 units: -7014, -7016, -7017, -7016, -7020
        ' and -7021. After point 807 x rises at every step to point 817, while z keeps falling
        ' about 190 to 200 per step.
        Level3Koordinat(3, 802).x = -7014
        Level3Koordinat(3, 802).z = -18583

        Level3Koordinat(3, 803).x = -7016
        Level3Koordinat(3, 803).z = -18782

        Level3Koordinat(3, 804).x = -7017
        Level3Koordinat(3, 804).z = -18972

        Level3Koordinat(3, 805).x = -7016
        Level3Koordinat(3, 805).z = -19173

        Level3Koordinat(3, 806).x = -7020
        Level3Koordinat(3, 806).z = -19363

        Level3Koordinat(3, 807).x = -7021
        Level3Koordinat(3, 807).z = -19566

        Level3Koordinat(3, 808).x = -7016
        Level3Koordinat(3, 808).z = -19762

        Level3Koordinat(3, 809).x = -7003
        Level3Koordinat(3, 809).z = -19956

        Level3Koordinat(3, 810).x = -6995
        Level3Koordinat(3, 810).z = -20154

        ' Point 810 to 811 is dx 12, dz -314, about 314 units. Point 814 to 815 is dx 30, dz -257,
        ' about 259 units. The last two steps, up to point 817, are about 188 and 193 units.
        Level3Koordinat(3, 811).x = -6983
        Level3Koordinat(3, 811).z = -20468

        Level3Koordinat(3, 812).x = -6965
        Level3Koordinat(3, 812).z = -20665

        Level3Koordinat(3, 813).x = -6942
        Level3Koordinat(3, 813).z = -20862

        Level3Koordinat(3, 814).x = -6919
        Level3Koordinat(3, 814).z = -21049

        Level3Koordinat(3, 815).x = -6889
        Level3Koordinat(3, 815).z = -21306

        Level3Koordinat(3, 816).x = -6849
        Level3Koordinat(3, 816).z = -21490

        ' Point 817 is the last index written. A longer or shorter list must still end at the
        ' highest index that is read for this line, because indices above the last one written
        ' keep whatever they held before. Point 817 lies about 319 units from point 1 (dx 76, dz
        ' -310), so the path ends close to where it starts.
        Level3Koordinat(3, 817).x = -6804
        Level3Koordinat(3, 817).z = -21678

    End Sub

End Module
