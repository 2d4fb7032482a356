Partial Module modLevel1Koordinat

    ''' <summary>
    ''' Fills row 2 of Level3Koordinat with 817 points. Indices run 1 to 817 in order, and each
    ''' point gets an x and then a z, both integer literals; nothing is computed, read or returned,
    ''' and no y value or index 0 is written. The array must already exist and accept first index 2
    ''' and second index 817, or the first write outside its bounds throws and every later point
    ''' stays unset. Running it again writes the same values. Across the table x spans 29017 units,
    ''' from -14886 to 14131, and z spans 34354, from -23561 to 10793.
    ''' </summary>
    Public Sub Level3_Line2_Koordinat()

        ' Point 1 is the start of the lap. The last point, 817, at (-6783, -21673), lies dx 79, dz
        ' -320 from here, about 329.6 units. That is close to the longer steps elsewhere in the
        ' table, so going from 817 back to 1 is an ordinary step. Moving either end point changes
        ' this closing distance.
        Level3Koordinat(2, 1).x = -6704
        Level3Koordinat(2, 1).z = -21993

        ' The step from 1 to 2 is dx -153, dz -196, about 248.6 units. Most straight runs in this
        ' table step by roughly 190 to 250. A point placed much closer to or farther from its
        ' neighbours than that stands out in the spacing.
        Level3Koordinat(2, 2).x = -6857
        Level3Koordinat(2, 2).z = -22189

        ' From 2 to 5 the steps are about 205.0, 197.8 and 199.0 units, so the opening run keeps
        ' the usual spacing until point 6.
        Level3Koordinat(2, 3).x = -6980
        Level3Koordinat(2, 3).z = -22353

        Level3Koordinat(2, 4).x = -7099
        Level3Koordinat(2, 4).z = -22511

        Level3Koordinat(2, 5).x = -7232
        Level3Koordinat(2, 5).z = -22659

        ' The step from 5 to 6 is dx -202, dz -226, about 303.1 units, about half again its
        ' neighbours; 6 to 7 drops back to about 199.3.
        Level3Koordinat(2, 6).x = -7434
        Level3Koordinat(2, 6).z = -22885

        Level3Koordinat(2, 7).x = -7585
        Level3Koordinat(2, 7).z = -23015

        ' The step from 7 to 8 is dx -258, dz -208, about 331.4 units, and 8 to 9 is about 206.6.
        ' Over points 1 to 9 the x share of each step grows from dx -153 against dz -196 to dx
        ' -185 against dz -92, so the heading turns from mainly -z towards mainly -x.
        Level3Koordinat(2, 8).x = -7843
        Level3Koordinat(2, 8).z = -23223

        Level3Koordinat(2, 9).x = -8028
        Level3Koordinat(2, 9).z = -23315

        ' The step from 9 to 10 is dx -316, dz -158, about 353.3 units, well above the usual gap.
        Level3Koordinat(2, 10).x = -8344
        Level3Koordinat(2, 10).z = -23473

        Level3Koordinat(2, 11).x = -8558
        Level3Koordinat(2, 11).z = -23507

        ' Point 12 has the lowest z of this line, -23561. The step from 11 to 12 is dx -400, dz
        ' -54, about 403.6. After this point z starts rising while x keeps falling.
        Level3Koordinat(2, 12).x = -8958
        Level3Koordinat(2, 12).z = -23561

        ' The first step after the lowest-z point, 12 to 13, is dx -210, dz 39, about 213.6. From
        ' 13 to 21 every step lowers x by 184 to 298 and raises z by 38 to 70, a near-straight run
        ' towards -x.
        Level3Koordinat(2, 13).x = -9168
        Level3Koordinat(2, 13).z = -23522

        Level3Koordinat(2, 14).x = -9362
        Level3Koordinat(2, 14).z = -23484

        Level3Koordinat(2, 15).x = -9660
        Level3Koordinat(2, 15).z = -23422

        Level3Koordinat(2, 16).x = -9855
        Level3Koordinat(2, 16).z = -23352

        Level3Koordinat(2, 17).x = -10039
        Level3Koordinat(2, 17).z = -23294

        Level3Koordinat(2, 18).x = -10225
        Level3Koordinat(2, 18).z = -23226

        Level3Koordinat(2, 19).x = -10411
        Level3Koordinat(2, 19).z = -23167

        Level3Koordinat(2, 20).x = -10602
        Level3Koordinat(2, 20).z = -23109

        Level3Koordinat(2, 21).x = -10790
        Level3Koordinat(2, 21).z = -23054

        ' The step from 21 to 22 is dx -318, dz 92, about 331.0 units. Points 22 to 26 then turn
        ' the heading from -x to +z: the steps are about 275.4, 178.2, 194.2 and 253.3, with dx
        ' shrinking from -255 to -12 while dz grows from 104 to 253.
        Level3Koordinat(2, 22).x = -11108
        Level3Koordinat(2, 22).z = -22962

        Level3Koordinat(2, 23).x = -11363
        Level3Koordinat(2, 23).z = -22858

        Level3Koordinat(2, 24).x = -11491
        Level3Koordinat(2, 24).z = -22734

        Level3Koordinat(2, 25).x = -11547
        Level3Koordinat(2, 25).z = -22548

        Level3Koordinat(2, 26).x = -11559
        Level3Koordinat(2, 26).z = -22295

        ' Points 27 to 29 share x = -11561, and z rises by 197 and then 204. This is a run
        ' parallel to the z axis, so changing one x here bends a straight.
        Level3Koordinat(2, 27).x = -11561
        Level3Koordinat(2, 27).z = -22098

        Level3Koordinat(2, 28).x = -11561
        Level3Koordinat(2, 28).z = -21901

        Level3Koordinat(2, 29).x = -11561
        Level3Koordinat(2, 29).z = -21697

        ' Point 30 is the first after the constant-x run to move x up again, by 26. From here to
        ' point 57 x rises at every step while z rises by about 135 to 250, so the heading leans
        ' from +z towards +x and then back.
        Level3Koordinat(2, 30).x = -11535
        Level3Koordinat(2, 30).z = -21500

        Level3Koordinat(2, 31).x = -11501
        Level3Koordinat(2, 31).z = -21306

        ' From 31 to 32 the step is dx 63, dz 249, about 256.8, and from 32 to 33 only dx 51, dz
        ' 136, about 145.2, one of the shortest gaps in this stretch.
        Level3Koordinat(2, 32).x = -11438
        Level3Koordinat(2, 32).z = -21057

        Level3Koordinat(2, 33).x = -11387
        Level3Koordinat(2, 33).z = -20921

        Level3Koordinat(2, 34).x = -11314
        Level3Koordinat(2, 34).z = -20740

        Level3Koordinat(2, 35).x = -11232
        Level3Koordinat(2, 35).z = -20557

        Level3Koordinat(2, 36).x = -11144
        Level3Koordinat(2, 36).z = -20380

        Level3Koordinat(2, 37).x = -11049
        Level3Koordinat(2, 37).z = -20203

        Level3Koordinat(2, 38).x = -10952
        Level3Koordinat(2, 38).z = -20031

        Level3Koordinat(2, 39).x = -10853
        Level3Koordinat(2, 39).z = -19862

        Level3Koordinat(2, 40).x = -10745
        Level3Koordinat(2, 40).z = -19691

        Level3Koordinat(2, 41).x = -10654
        Level3Koordinat(2, 41).z = -19525

        Level3Koordinat(2, 42).x = -10564
        Level3Koordinat(2, 42).z = -19348

        Level3Koordinat(2, 43).x = -10480
        Level3Koordinat(2, 43).z = -19173

        Level3Koordinat(2, 44).x = -10384
        Level3Koordinat(2, 44).z = -18992

        Level3Koordinat(2, 45).x = -10314
        Level3Koordinat(2, 45).z = -18815

        Level3Koordinat(2, 46).x = -10253
        Level3Koordinat(2, 46).z = -18635

        Level3Koordinat(2, 47).x = -10186
        Level3Koordinat(2, 47).z = -18449

        Level3Koordinat(2, 48).x = -10121
        Level3Koordinat(2, 48).z = -18264

        Level3Koordinat(2, 49).x = -10076
        Level3Koordinat(2, 49).z = -18075

        Level3Koordinat(2, 50).x = -10030
        Level3Koordinat(2, 50).z = -17886

        Level3Koordinat(2, 51).x = -9990
        Level3Koordinat(2, 51).z = -17696

        Level3Koordinat(2, 52).x = -9950
        Level3Koordinat(2, 52).z = -17505

        Level3Koordinat(2, 53).x = -9920
        Level3Koordinat(2, 53).z = -17310

        Level3Koordinat(2, 54).x = -9895
        Level3Koordinat(2, 54).z = -17117

        Level3Koordinat(2, 55).x = -9877
        Level3Koordinat(2, 55).z = -16924

        Level3Koordinat(2, 56).x = -9864
        Level3Koordinat(2, 56).z = -16730

        ' Point 57 has the largest x of points 30 to 60, -9857. The step into it adds only 7 to x
        ' and the step out of it takes away 4, so x turns from rising to falling here while z
        ' keeps climbing by about 190 per step.
        Level3Koordinat(2, 57).x = -9857
        Level3Koordinat(2, 57).z = -16535

        Level3Koordinat(2, 58).x = -9861
        Level3Koordinat(2, 58).z = -16344

        Level3Koordinat(2, 59).x = -9867
        Level3Koordinat(2, 59).z = -16147

        ' The step from 59 to 60 is dx -2, dz 150, only 150.0 units, and 60 to 61 is dx -40, dz
        ' 235, about 238.4. Together the two steps cover 385 units of z, about two ordinary steps.
        Level3Koordinat(2, 60).x = -9869
        Level3Koordinat(2, 60).z = -15997

        Level3Koordinat(2, 61).x = -9909
        Level3Koordinat(2, 61).z = -15762

        Level3Koordinat(2, 62).x = -9944
        Level3Koordinat(2, 62).z = -15569

        Level3Koordinat(2, 63).x = -9973
        Level3Koordinat(2, 63).z = -15393

        ' From 61 to 78 x falls at every step. The step from 63 to 64 is dx -77, dz 196, about
        ' 210.6; from 64 to 72 dx stays between -69 and -99 and dz between 172 and 179.
        Level3Koordinat(2, 64).x = -10050
        Level3Koordinat(2, 64).z = -15197

        Level3Koordinat(2, 65).x = -10119
        Level3Koordinat(2, 65).z = -15019

        Level3Koordinat(2, 66).x = -10205
        Level3Koordinat(2, 66).z = -14847

        Level3Koordinat(2, 67).x = -10304
        Level3Koordinat(2, 67).z = -14675

        Level3Koordinat(2, 68).x = -10396
        Level3Koordinat(2, 68).z = -14502

        Level3Koordinat(2, 69).x = -10486
        Level3Koordinat(2, 69).z = -14327

        Level3Koordinat(2, 70).x = -10576
        Level3Koordinat(2, 70).z = -14148

        Level3Koordinat(2, 71).x = -10664
        Level3Koordinat(2, 71).z = -13974

        Level3Koordinat(2, 72).x = -10752
        Level3Koordinat(2, 72).z = -13800

        ' From 72 to 79 the heading swings from +z to -x: dz per step falls from 165 to 20 while
        ' dx grows from -103 to -185 at point 78. The steps 75 to 76, 76 to 77 and 77 to 78 are
        ' about 191.6, 186.9 and 188.5 units.
        Level3Koordinat(2, 73).x = -10855
        Level3Koordinat(2, 73).z = -13635

        Level3Koordinat(2, 74).x = -10974
        Level3Koordinat(2, 74).z = -13479

        Level3Koordinat(2, 75).x = -11101
        Level3Koordinat(2, 75).z = -13336

        Level3Koordinat(2, 76).x = -11255
        Level3Koordinat(2, 76).z = -13222

        Level3Koordinat(2, 77).x = -11422
        Level3Koordinat(2, 77).z = -13138

        Level3Koordinat(2, 78).x = -11607
        Level3Koordinat(2, 78).z = -13102

        ' The step from 78 to 79 is dx -131, dz 20, about 132.5 units, much shorter than the usual
        ' gap.
        Level3Koordinat(2, 79).x = -11738
        Level3Koordinat(2, 79).z = -13082

        ' Point 79 has the highest z of points 61 to 89, -13082. The step into it raises z by 20,
        ' and the step from 79 to 80, dx -245, dz -48, about 249.7, lowers it again. From 80 to 87
        ' z falls while x keeps falling.
        Level3Koordinat(2, 80).x = -11983
        Level3Koordinat(2, 80).z = -13130

        Level3Koordinat(2, 81).x = -12165
        Level3Koordinat(2, 81).z = -13181

        Level3Koordinat(2, 82).x = -12345
        Level3Koordinat(2, 82).z = -13250

        Level3Koordinat(2, 83).x = -12523
        Level3Koordinat(2, 83).z = -13329

        Level3Koordinat(2, 84).x = -12704
        Level3Koordinat(2, 84).z = -13409

        Level3Koordinat(2, 85).x = -12888
        Level3Koordinat(2, 85).z = -13495

        Level3Koordinat(2, 86).x = -13076
        Level3Koordinat(2, 86).z = -13568

        ' The step from 86 to 87 is dx -328, dz -100, about 342.9 units, and point 87 has the
        ' lowest z of points 79 to 100, -13668. The next step is short, dx -150, dz 8, about
        ' 150.2, and z starts to rise from here.
        Level3Koordinat(2, 87).x = -13404
        Level3Koordinat(2, 87).z = -13668

        Level3Koordinat(2, 88).x = -13554
        Level3Koordinat(2, 88).z = -13660

        Level3Koordinat(2, 89).x = -13803
        Level3Koordinat(2, 89).z = -13641

        ' From 89 to 94 the heading turns from -x to +z, with steps of about 230.4, 211.6, 210.2,
        ' 200.8 and 242.9; dx goes from -183 to about -90 while dz goes from 140 to 220.
        Level3Koordinat(2, 90).x = -13986
        Level3Koordinat(2, 90).z = -13501

        Level3Koordinat(2, 91).x = -14153
        Level3Koordinat(2, 91).z = -13371

        Level3Koordinat(2, 92).x = -14245
        Level3Koordinat(2, 92).z = -13182

        Level3Koordinat(2, 93).x = -14334
        Level3Koordinat(2, 93).z = -13002

        Level3Koordinat(2, 94).x = -14437
        Level3Koordinat(2, 94).z = -12782

        Level3Koordinat(2, 95).x = -14499
        Level3Koordinat(2, 95).z = -12587

        ' From 94 to 101 every step has dx between -48 and -62 and dz between 188 and 195, about
        ' 197 to 205 units, a near-straight run towards +z.
        Level3Koordinat(2, 96).x = -14558
        Level3Koordinat(2, 96).z = -12398

        Level3Koordinat(2, 97).x = -14618
        Level3Koordinat(2, 97).z = -12210

        Level3Koordinat(2, 98).x = -14676
        Level3Koordinat(2, 98).z = -12022

        Level3Koordinat(2, 99).x = -14734
        Level3Koordinat(2, 99).z = -11831

        Level3Koordinat(2, 100).x = -14786
        Level3Koordinat(2, 100).z = -11643

        ' The step from 101 to 102 is dx -52, dz 297, about 301.5 units, well above the 197 to 205
        ' of the run before it.
        Level3Koordinat(2, 101).x = -14834
        Level3Koordinat(2, 101).z = -11452

        ' Point 102 has the lowest x of this line, -14886. From 102 to 103 x barely changes (+3)
        ' while z rises by 380, so this step is about 380 units. After 103 x starts to increase
        ' again.
        Level3Koordinat(2, 102).x = -14886
        Level3Koordinat(2, 102).z = -11155

        Level3Koordinat(2, 103).x = -14883
        Level3Koordinat(2, 103).z = -10775

        ' The step from 103 to 104 is dx 97, dz 339, about 352.6 units, and 104 to 105 is dx 117,
        ' dz 200, about 231.7.
        Level3Koordinat(2, 104).x = -14786
        Level3Koordinat(2, 104).z = -10436

        Level3Koordinat(2, 105).x = -14669
        Level3Koordinat(2, 105).z = -10236

        Level3Koordinat(2, 106).x = -14556
        Level3Koordinat(2, 106).z = -10067

        ' From 105 to 132 both x and z rise at every step. Up to about point 113 dx stays near 103
        ' to 125 and dz near 150 to 170; by 129 to 132 dx has shrunk to 26 to 31 while dz sits
        ' near 180 to 195, so the heading leans back towards +z.
        Level3Koordinat(2, 107).x = -14439
        Level3Koordinat(2, 107).z = -9913

        Level3Koordinat(2, 108).x = -14314
        Level3Koordinat(2, 108).z = -9762

        Level3Koordinat(2, 109).x = -14192
        Level3Koordinat(2, 109).z = -9608

        Level3Koordinat(2, 110).x = -14067
        Level3Koordinat(2, 110).z = -9456

        Level3Koordinat(2, 111).x = -13948
        Level3Koordinat(2, 111).z = -9304

        Level3Koordinat(2, 112).x = -13829
        Level3Koordinat(2, 112).z = -9138

        Level3Koordinat(2, 113).x = -13726
        Level3Koordinat(2, 113).z = -8984

        Level3Koordinat(2, 114).x = -13626
        Level3Koordinat(2, 114).z = -8815

        Level3Koordinat(2, 115).x = -13523
        Level3Koordinat(2, 115).z = -8641

        Level3Koordinat(2, 116).x = -13429
        Level3Koordinat(2, 116).z = -8474

        Level3Koordinat(2, 117).x = -13343
        Level3Koordinat(2, 117).z = -8299

        Level3Koordinat(2, 118).x = -13259
        Level3Koordinat(2, 118).z = -8125

        Level3Koordinat(2, 119).x = -13172
        Level3Koordinat(2, 119).z = -7941

        Level3Koordinat(2, 120).x = -13086
        Level3Koordinat(2, 120).z = -7771

        Level3Koordinat(2, 121).x = -13020
        Level3Koordinat(2, 121).z = -7586

        Level3Koordinat(2, 122).x = -12953
        Level3Koordinat(2, 122).z = -7404

        Level3Koordinat(2, 123).x = -12884
        Level3Koordinat(2, 123).z = -7220

        Level3Koordinat(2, 124).x = -12813
        Level3Koordinat(2, 124).z = -7036

        Level3Koordinat(2, 125).x = -12757
        Level3Koordinat(2, 125).z = -6851

        Level3Koordinat(2, 126).x = -12701
        Level3Koordinat(2, 126).z = -6663

        Level3Koordinat(2, 127).x = -12650
        Level3Koordinat(2, 127).z = -6476

        Level3Koordinat(2, 128).x = -12601
        Level3Koordinat(2, 128).z = -6287

        Level3Koordinat(2, 129).x = -12567
        Level3Koordinat(2, 129).z = -6090

        Level3Koordinat(2, 130).x = -12541
        Level3Koordinat(2, 130).z = -5899

        Level3Koordinat(2, 131).x = -12513
        Level3Koordinat(2, 131).z = -5706

        Level3Koordinat(2, 132).x = -12482
        Level3Koordinat(2, 132).z = -5525

        ' Point 132 has the largest x of points 103 to 148, -12482. From 132 to 133 x drops by 3
        ' while z rises by 205. x then falls slowly to -12723 at point 146, and every step other
        ' than 134 to 135 stays near 188 to 206 units.
        Level3Koordinat(2, 133).x = -12485
        Level3Koordinat(2, 133).z = -5320

        Level3Koordinat(2, 134).x = -12490
        Level3Koordinat(2, 134).z = -5125

        ' The step from 134 to 135 is almost purely along z: dx -1, dz 278, about 278 units.
        Level3Koordinat(2, 135).x = -12491
        Level3Koordinat(2, 135).z = -4847

        Level3Koordinat(2, 136).x = -12515
        Level3Koordinat(2, 136).z = -4660

        Level3Koordinat(2, 137).x = -12543
        Level3Koordinat(2, 137).z = -4462

        Level3Koordinat(2, 138).x = -12572
        Level3Koordinat(2, 138).z = -4269

        Level3Koordinat(2, 139).x = -12601
        Level3Koordinat(2, 139).z = -4076

        Level3Koordinat(2, 140).x = -12629
        Level3Koordinat(2, 140).z = -3879

        Level3Koordinat(2, 141).x = -12655
        Level3Koordinat(2, 141).z = -3675

        Level3Koordinat(2, 142).x = -12677
        Level3Koordinat(2, 142).z = -3487

        Level3Koordinat(2, 143).x = -12689
        Level3Koordinat(2, 143).z = -3291

        Level3Koordinat(2, 144).x = -12704
        Level3Koordinat(2, 144).z = -3094

        Level3Koordinat(2, 145).x = -12712
        Level3Koordinat(2, 145).z = -2899

        Level3Koordinat(2, 146).x = -12723
        Level3Koordinat(2, 146).z = -2709

        ' Point 146 has the lowest x of points 133 to 148, -12723. From 146 to 147 x rises by 22
        ' and z by 201, about 202.2 units, and x does not fall again until point 176.
        Level3Koordinat(2, 147).x = -12701
        Level3Koordinat(2, 147).z = -2508

        Level3Koordinat(2, 148).x = -12677
        Level3Koordinat(2, 148).z = -2317

        ' The step from 148 to 149 is dx 31, dz 331, about 332.4 units.
        Level3Koordinat(2, 149).x = -12646
        Level3Koordinat(2, 149).z = -1986

        Level3Koordinat(2, 150).x = -12568
        Level3Koordinat(2, 150).z = -1790

        Level3Koordinat(2, 151).x = -12496
        Level3Koordinat(2, 151).z = -1610

        ' The step from 151 to 152 is dx 114, dz 297, about 318.1 units.
        Level3Koordinat(2, 152).x = -12382
        Level3Koordinat(2, 152).z = -1313

        ' From 152 to 160 the heading turns further towards +x. The step from 152 to 153 is dx
        ' 146, dz 170, about 224.1, and 156 to 157 is dx 222, dz 126, about 255.3, the first step
        ' since point 1 in this rising stretch where dx exceeds dz.
        Level3Koordinat(2, 153).x = -12236
        Level3Koordinat(2, 153).z = -1143

        Level3Koordinat(2, 154).x = -12102
        Level3Koordinat(2, 154).z = -991

        Level3Koordinat(2, 155).x = -11978
        Level3Koordinat(2, 155).z = -841

        Level3Koordinat(2, 156).x = -11881
        Level3Koordinat(2, 156).z = -720

        Level3Koordinat(2, 157).x = -11659
        Level3Koordinat(2, 157).z = -594

        Level3Koordinat(2, 158).x = -11500
        Level3Koordinat(2, 158).z = -498

        Level3Koordinat(2, 159).x = -11328
        Level3Koordinat(2, 159).z = -395

        ' The step from 159 to 160 is dx 243, dz 140, about 280.4 units.
        Level3Koordinat(2, 160).x = -11085
        Level3Koordinat(2, 160).z = -255

        ' The step from 160 to 161 is dx 82, dz 144, about 165.7 units, short after the long one
        ' before it. z changes sign between 161 and 162, and the step from 163 to 164 is dx 95, dz
        ' 233, about 251.6.
        Level3Koordinat(2, 161).x = -11003
        Level3Koordinat(2, 161).z = -111

        Level3Koordinat(2, 162).x = -10908
        Level3Koordinat(2, 162).z = 57

        Level3Koordinat(2, 163).x = -10823
        Level3Koordinat(2, 163).z = 233

        Level3Koordinat(2, 164).x = -10728
        Level3Koordinat(2, 164).z = 466

        ' From 164 to 173 dx per step shrinks from 58 to 1 while dz stays between 181 and 201. The
        ' heading straightens onto +z, and x approaches -10520, the value that points 174 and 175
        ' share.
        Level3Koordinat(2, 165).x = -10670
        Level3Koordinat(2, 165).z = 647

        Level3Koordinat(2, 166).x = -10622
        Level3Koordinat(2, 166).z = 834

        Level3Koordinat(2, 167).x = -10586
        Level3Koordinat(2, 167).z = 1025

        Level3Koordinat(2, 168).x = -10561
        Level3Koordinat(2, 168).z = 1219

        Level3Koordinat(2, 169).x = -10543
        Level3Koordinat(2, 169).z = 1412

        Level3Koordinat(2, 170).x = -10533
        Level3Koordinat(2, 170).z = 1604

        Level3Koordinat(2, 171).x = -10526
        Level3Koordinat(2, 171).z = 1801

        Level3Koordinat(2, 172).x = -10522
        Level3Koordinat(2, 172).z = 2002

        Level3Koordinat(2, 173).x = -10521
        Level3Koordinat(2, 173).z = 2197

        ' Points 174 and 175 share x = -10520 and differ by 195 in z. This is a straight run
        ' parallel to the z axis.
        Level3Koordinat(2, 174).x = -10520
        Level3Koordinat(2, 174).z = 2392

        Level3Koordinat(2, 175).x = -10520
        Level3Koordinat(2, 175).z = 2587

        Level3Koordinat(2, 176).x = -10522
        Level3Koordinat(2, 176).z = 2786

        Level3Koordinat(2, 177).x = -10525
        Level3Koordinat(2, 177).z = 2979

        Level3Koordinat(2, 178).x = -10528
        Level3Koordinat(2, 178).z = 3183

        Level3Koordinat(2, 179).x = -10530
        Level3Koordinat(2, 179).z = 3374

        ' After the constant-x pair, x falls by 1 to 3 per step to -10531 at point 180 and then
        ' rises again, while z climbs about 190 to 205 per step. Over points 173 to 182 x stays
        ' within 11 units.
        Level3Koordinat(2, 180).x = -10531
        Level3Koordinat(2, 180).z = 3576

        Level3Koordinat(2, 181).x = -10528
        Level3Koordinat(2, 181).z = 3772

        Level3Koordinat(2, 182).x = -10521
        Level3Koordinat(2, 182).z = 3969

        Level3Koordinat(2, 183).x = -10506
        Level3Koordinat(2, 183).z = 4164

        Level3Koordinat(2, 184).x = -10489
        Level3Koordinat(2, 184).z = 4361

        ' The step from 184 to 185 is dx 31, dz 286, about 287.7 units. From 182 to 188 dx per
        ' step grows from 15 to 84, with small dips, so the heading starts to lean from +z towards
        ' +x.
        Level3Koordinat(2, 185).x = -10458
        Level3Koordinat(2, 185).z = 4647

        Level3Koordinat(2, 186).x = -10408
        Level3Koordinat(2, 186).z = 4849

        Level3Koordinat(2, 187).x = -10364
        Level3Koordinat(2, 187).z = 5039

        ' The step from 187 to 188 is dx 84, dz 311, about 322.1 units.
        Level3Koordinat(2, 188).x = -10280
        Level3Koordinat(2, 188).z = 5350

        Level3Koordinat(2, 189).x = -10184
        Level3Koordinat(2, 189).z = 5522

        Level3Koordinat(2, 190).x = -10089
        Level3Koordinat(2, 190).z = 5695

        ' The step from 190 to 191 is dx 139, dz 257, about 292.2. The step from 191 to 192 is dx
        ' 157, dz 142, about 211.7, the first since 159 to 160 in which dx exceeds dz.
        Level3Koordinat(2, 191).x = -9950
        Level3Koordinat(2, 191).z = 5952

        Level3Koordinat(2, 192).x = -9793
        Level3Koordinat(2, 192).z = 6094

        Level3Koordinat(2, 193).x = -9648
        Level3Koordinat(2, 193).z = 6226

        ' The step from 193 to 194 is dx 235, dz 210, about 315.2 units.
        Level3Koordinat(2, 194).x = -9413
        Level3Koordinat(2, 194).z = 6436

        ' After the long step into 194, the steps from 194 to 201 are about 192 to 223 units, with
        ' dx 183 to 208 and dz 47 to 84: the heading is mostly +x with z rising slowly.
        Level3Koordinat(2, 195).x = -9210
        Level3Koordinat(2, 195).z = 6520

        Level3Koordinat(2, 196).x = -9024
        Level3Koordinat(2, 196).z = 6592

        Level3Koordinat(2, 197).x = -8841
        Level3Koordinat(2, 197).z = 6661

        Level3Koordinat(2, 198).x = -8633
        Level3Koordinat(2, 198).z = 6740

        Level3Koordinat(2, 199).x = -8435
        Level3Koordinat(2, 199).z = 6791

        Level3Koordinat(2, 200).x = -8242
        Level3Koordinat(2, 200).z = 6838

        Level3Koordinat(2, 201).x = -8056
        Level3Koordinat(2, 201).z = 6886

        ' The step from 201 to 202 is dx 243, dz 67, about 252.1, and 204 to 205 is dx 262, dz 99,
        ' about 280.1; the steps between them are about 193.6 and 195.1.
        Level3Koordinat(2, 202).x = -7813
        Level3Koordinat(2, 202).z = 6953

        Level3Koordinat(2, 203).x = -7631
        Level3Koordinat(2, 203).z = 7019

        Level3Koordinat(2, 204).x = -7447
        Level3Koordinat(2, 204).z = 7084

        Level3Koordinat(2, 205).x = -7185
        Level3Koordinat(2, 205).z = 7183

        Level3Koordinat(2, 206).x = -7018
        Level3Koordinat(2, 206).z = 7272

        ' The step from 206 to 207 is dx 307, dz 175, about 353.4 units.
        Level3Koordinat(2, 207).x = -6711
        Level3Koordinat(2, 207).z = 7447

        Level3Koordinat(2, 208).x = -6562
        Level3Koordinat(2, 208).z = 7561

        ' From 207 to 218 the heading leans towards +z and back towards +x. The step from 208 to
        ' 209 is dx 216, dz 184, about 283.7; 210 to 211 is dx 174, dz 211, about 273.5; and 215
        ' to 216 is dx 151, dz 288, about 325.2.
        Level3Koordinat(2, 209).x = -6346
        Level3Koordinat(2, 209).z = 7745

        Level3Koordinat(2, 210).x = -6222
        Level3Koordinat(2, 210).z = 7888

        Level3Koordinat(2, 211).x = -6048
        Level3Koordinat(2, 211).z = 8099

        Level3Koordinat(2, 212).x = -5946
        Level3Koordinat(2, 212).z = 8261

        Level3Koordinat(2, 213).x = -5842
        Level3Koordinat(2, 213).z = 8424

        Level3Koordinat(2, 214).x = -5745
        Level3Koordinat(2, 214).z = 8594

        Level3Koordinat(2, 215).x = -5649
        Level3Koordinat(2, 215).z = 8769

        Level3Koordinat(2, 216).x = -5498
        Level3Koordinat(2, 216).z = 9057

        ' The steps 216 to 217 and 217 to 218 are dx 241, dz 239, about 339.4, and dx 309, dz 200,
        ' about 368.1. With 215 to 216 and the step into 219, four steps in a row exceed 320
        ' units.
        Level3Koordinat(2, 217).x = -5257
        Level3Koordinat(2, 217).z = 9296

        Level3Koordinat(2, 218).x = -4948
        Level3Koordinat(2, 218).z = 9496

        ' The step from 218 to 219 is dx 391, dz 138, about 414.6 units.
        Level3Koordinat(2, 219).x = -4557
        Level3Koordinat(2, 219).z = 9634

        Level3Koordinat(2, 220).x = -4350
        Level3Koordinat(2, 220).z = 9657

        ' Point 221 is a local high of z, 9682. The step into it, dx 266, dz 25, is about 267.2
        ' units, and from 221 to 222 z drops by 22.
        Level3Koordinat(2, 221).x = -4084
        Level3Koordinat(2, 221).z = 9682

        Level3Koordinat(2, 222).x = -3878
        Level3Koordinat(2, 222).z = 9660

        ' The step from 222 to 223 is dx 361, dz -41, about 363.3 units.
        Level3Koordinat(2, 223).x = -3517
        Level3Koordinat(2, 223).z = 9619

        Level3Koordinat(2, 224).x = -3320
        Level3Koordinat(2, 224).z = 9561

        Level3Koordinat(2, 225).x = -3130
        Level3Koordinat(2, 225).z = 9504

        ' From 221 to 253 x rises and z falls at every step. The step from 225 to 226 is dx 281,
        ' dz -83, about 293.0, and 229 to 230 is dx 227, dz -109, about 251.8.
        Level3Koordinat(2, 226).x = -2849
        Level3Koordinat(2, 226).z = 9421

        Level3Koordinat(2, 227).x = -2667
        Level3Koordinat(2, 227).z = 9339

        Level3Koordinat(2, 228).x = -2484
        Level3Koordinat(2, 228).z = 9255

        Level3Koordinat(2, 229).x = -2306
        Level3Koordinat(2, 229).z = 9176

        Level3Koordinat(2, 230).x = -2079
        Level3Koordinat(2, 230).z = 9067

        Level3Koordinat(2, 231).x = -1900
        Level3Koordinat(2, 231).z = 8972

        Level3Koordinat(2, 232).x = -1727
        Level3Koordinat(2, 232).z = 8877

        Level3Koordinat(2, 233).x = -1555
        ' Points 230 to 241 are evenly spaced: dx per step stays between 169 and 179 and dz
        ' between -84 and -100, about 193 to 203 units, a straight diagonal towards +x,-z.
        Level3Koordinat(2, 233).z = 8777

        Level3Koordinat(2, 234).x = -1386
        Level3Koordinat(2, 234).z = 8683

        Level3Koordinat(2, 235).x = -1214
        Level3Koordinat(2, 235).z = 8588

        Level3Koordinat(2, 236).x = -1037
        Level3Koordinat(2, 236).z = 8496

        Level3Koordinat(2, 237).x = -866
        Level3Koordinat(2, 237).z = 8402

        Level3Koordinat(2, 238).x = -693
        Level3Koordinat(2, 238).z = 8314

        Level3Koordinat(2, 239).x = -518
        Level3Koordinat(2, 239).z = 8223

        Level3Koordinat(2, 240).x = -343
        Level3Koordinat(2, 240).z = 8135

        Level3Koordinat(2, 241).x = -167
        Level3Koordinat(2, 241).z = 8051

        ' x changes sign between 241 and 242, in a step of dx 242, dz -109, about 265.4. The steps
        ' to 243 and 244 return to about 191.5 and 195.6.
        Level3Koordinat(2, 242).x = 75
        Level3Koordinat(2, 242).z = 7942

        Level3Koordinat(2, 243).x = 254
        Level3Koordinat(2, 243).z = 7874

        Level3Koordinat(2, 244).x = 437
        Level3Koordinat(2, 244).z = 7805

        ' The step from 244 to 245 is dx 325, dz -114, about 344.4 units.
        Level3Koordinat(2, 245).x = 762
        Level3Koordinat(2, 245).z = 7691

        Level3Koordinat(2, 246).x = 948
        Level3Koordinat(2, 246).z = 7649

        Level3Koordinat(2, 247).x = 1138
        Level3Koordinat(2, 247).z = 7611

        Level3Koordinat(2, 248).x = 1331
        Level3Koordinat(2, 248).z = 7572

        ' From 245 to 252 z falls by only 13 to 46 per step while x rises by 186 to 212, so this
        ' run is close to +x; 248 to 249 is dx 212, dz -46, about 216.9.
        Level3Koordinat(2, 249).x = 1543
        Level3Koordinat(2, 249).z = 7526

        Level3Koordinat(2, 250).x = 1731
        Level3Koordinat(2, 250).z = 7506

        Level3Koordinat(2, 251).x = 1928
        Level3Koordinat(2, 251).z = 7493

        Level3Koordinat(2, 252).x = 2122
        Level3Koordinat(2, 252).z = 7477

        ' The step from 252 to 253 is dx 330, dz -26, about 331 units.
        Level3Koordinat(2, 253).x = 2452
        Level3Koordinat(2, 253).z = 7451

        ' Point 253 has the lowest z of points 221 to 284, 7451, and from 253 to 254 z rises by 2.
        ' From here to 284 x rises by 188 to 202 per step while z rises by 2 to 37, so each step
        ' is about 190 to 204 units.
        Level3Koordinat(2, 254).x = 2642
        Level3Koordinat(2, 254).z = 7453

        Level3Koordinat(2, 255).x = 2839
        Level3Koordinat(2, 255).z = 7459

        Level3Koordinat(2, 256).x = 3035
        Level3Koordinat(2, 256).z = 7463

        Level3Koordinat(2, 257).x = 3233
        Level3Koordinat(2, 257).z = 7469

        Level3Koordinat(2, 258).x = 3428
        Level3Koordinat(2, 258).z = 7474

        Level3Koordinat(2, 259).x = 3624
        Level3Koordinat(2, 259).z = 7482

        Level3Koordinat(2, 260).x = 3818
        Level3Koordinat(2, 260).z = 7500

        Level3Koordinat(2, 261).x = 4016
        Level3Koordinat(2, 261).z = 7519

        Level3Koordinat(2, 262).x = 4210
        Level3Koordinat(2, 262).z = 7535

        Level3Koordinat(2, 263).x = 4408
        Level3Koordinat(2, 263).z = 7549

        Level3Koordinat(2, 264).x = 4599
        Level3Koordinat(2, 264).z = 7567

        Level3Koordinat(2, 265).x = 4792
        Level3Koordinat(2, 265).z = 7587

        Level3Koordinat(2, 266).x = 4994
        Level3Koordinat(2, 266).z = 7610

        Level3Koordinat(2, 267).x = 5189
        Level3Koordinat(2, 267).z = 7633

        Level3Koordinat(2, 268).x = 5385
        Level3Koordinat(2, 268).z = 7658

        Level3Koordinat(2, 269).x = 5576
        Level3Koordinat(2, 269).z = 7683

        Level3Koordinat(2, 270).x = 5772
        Level3Koordinat(2, 270).z = 7711

        Level3Koordinat(2, 271).x = 5970
        Level3Koordinat(2, 271).z = 7741

        Level3Koordinat(2, 272).x = 6160
        Level3Koordinat(2, 272).z = 7771

        Level3Koordinat(2, 273).x = 6353
        Level3Koordinat(2, 273).z = 7803

        Level3Koordinat(2, 274).x = 6548
        Level3Koordinat(2, 274).z = 7837

        Level3Koordinat(2, 275).x = 6739
        Level3Koordinat(2, 275).z = 7871

        Level3Koordinat(2, 276).x = 6935
        Level3Koordinat(2, 276).z = 7907

        Level3Koordinat(2, 277).x = 7126
        Level3Koordinat(2, 277).z = 7944

        Level3Koordinat(2, 278).x = 7320
        Level3Koordinat(2, 278).z = 7981

        Level3Koordinat(2, 279).x = 7508
        Level3Koordinat(2, 279).z = 8016

        Level3Koordinat(2, 280).x = 7707
        Level3Koordinat(2, 280).z = 8052

        Level3Koordinat(2, 281).x = 7899
        Level3Koordinat(2, 281).z = 8085

        Level3Koordinat(2, 282).x = 8099
        Level3Koordinat(2, 282).z = 8113

        Level3Koordinat(2, 283).x = 8298
        Level3Koordinat(2, 283).z = 8128

        Level3Koordinat(2, 284).x = 8496
        Level3Koordinat(2, 284).z = 8140

        ' The step from 284 to 285 is dx 356, dz 9, about 356.1 units.
        Level3Koordinat(2, 285).x = 8852
        Level3Koordinat(2, 285).z = 8149

        ' From 285 to 289 the heading turns from +x towards +x,+z with long steps of about 294.7,
        ' 286.2, 287.6 and 326.2 units, and dz grows at each one: 32, 72, 123 and 193.
        Level3Koordinat(2, 286).x = 9145
        Level3Koordinat(2, 286).z = 8181

        Level3Koordinat(2, 287).x = 9422
        Level3Koordinat(2, 287).z = 8253

        Level3Koordinat(2, 288).x = 9682
        Level3Koordinat(2, 288).z = 8376

        Level3Koordinat(2, 289).x = 9945
        Level3Koordinat(2, 289).z = 8569

        ' From 289 to 295 the steps shorten to about 186 to 201 units, with dx 121 to 138 and dz
        ' 132 to 159, close to an even diagonal.
        Level3Koordinat(2, 290).x = 10077
        Level3Koordinat(2, 290).z = 8701

        Level3Koordinat(2, 291).x = 10215
        Level3Koordinat(2, 291).z = 8841

        Level3Koordinat(2, 292).x = 10337
        Level3Koordinat(2, 292).z = 8988

        Level3Koordinat(2, 293).x = 10459
        Level3Koordinat(2, 293).z = 9142

        Level3Koordinat(2, 294).x = 10580
        Level3Koordinat(2, 294).z = 9301

        Level3Koordinat(2, 295).x = 10715
        Level3Koordinat(2, 295).z = 9450

        ' The step from 295 to 296 is dx 234, dz 249, about 341.7, and 298 to 299 is dx 273, dz
        ' 213, about 346.3; the steps between them are about 208.1 and 194.1.
        Level3Koordinat(2, 296).x = 10949
        Level3Koordinat(2, 296).z = 9699

        Level3Koordinat(2, 297).x = 11109
        Level3Koordinat(2, 297).z = 9832

        Level3Koordinat(2, 298).x = 11260
        Level3Koordinat(2, 298).z = 9954

        Level3Koordinat(2, 299).x = 11533
        Level3Koordinat(2, 299).z = 10167

        Level3Koordinat(2, 300).x = 11701
        Level3Koordinat(2, 300).z = 10270

        Level3Koordinat(2, 301).x = 11876
        Level3Koordinat(2, 301).z = 10370

        ' The step from 301 to 302 is dx 345, dz 197, about 397.3 units. The next two steps, to
        ' 303 and 304, are dx 158, dz 54, about 167.0, and dx 179, dz 62, about 189.4.
        Level3Koordinat(2, 302).x = 12221
        Level3Koordinat(2, 302).z = 10567

        Level3Koordinat(2, 303).x = 12379
        Level3Koordinat(2, 303).z = 10621

        Level3Koordinat(2, 304).x = 12558
        Level3Koordinat(2, 304).z = 10683

        ' Point 305 has the highest z of this line, 10793. The step from 304 to 305 is dx 339, dz
        ' 110, about 356.4 units.
        Level3Koordinat(2, 305).x = 12897
        Level3Koordinat(2, 305).z = 10793

        Level3Koordinat(2, 306).x = 13057
        Level3Koordinat(2, 306).z = 10790

        ' The step from 306 to 307 is dx 438, dz -14, about 438.2 units. Within the next five
        ' points the heading swings from +x to -z.
        Level3Koordinat(2, 307).x = 13495
        Level3Koordinat(2, 307).z = 10776

        ' Within the swing from +x to -z: 307 to 308 is dx 158, dz -124, about 200.8; 308 to 309
        ' is dx 281, dz -223, about 358.7; 309 to 310 is dx 57, dz -220, about 227.3; and 310 to
        ' 311 is dx 51, dz -192, about 198.7.
        Level3Koordinat(2, 308).x = 13653
        Level3Koordinat(2, 308).z = 10652

        Level3Koordinat(2, 309).x = 13934
        Level3Koordinat(2, 309).z = 10429

        Level3Koordinat(2, 310).x = 13991
        Level3Koordinat(2, 310).z = 10209

        Level3Koordinat(2, 311).x = 14042
        Level3Koordinat(2, 311).z = 10017

        ' Point 312 has the highest x of this line, 14131. The step from 311 to 312 is dx 89, dz
        ' -352, about 363.1. From 312 to 313 x falls by 110, so the line turns back towards -x
        ' here.
        Level3Koordinat(2, 312).x = 14131
        Level3Koordinat(2, 312).z = 9665

        ' From 313 to 343 both x and z fall at every step, and each step stays near 190 to 205
        ' units. dz shrinks from about -175 to about -110 while dx grows, as the heading turns
        ' from -z towards -x.
        Level3Koordinat(2, 313).x = 14021
        Level3Koordinat(2, 313).z = 9459

        Level3Koordinat(2, 314).x = 13930
        Level3Koordinat(2, 314).z = 9286

        Level3Koordinat(2, 315).x = 13839
        Level3Koordinat(2, 315).z = 9110

        Level3Koordinat(2, 316).x = 13751
        Level3Koordinat(2, 316).z = 8936

        Level3Koordinat(2, 317).x = 13661
        Level3Koordinat(2, 317).z = 8763

        Level3Koordinat(2, 318).x = 13572
        Level3Koordinat(2, 318).z = 8586

        Level3Koordinat(2, 319).x = 13478
        Level3Koordinat(2, 319).z = 8407

        Level3Koordinat(2, 320).x = 13380
        Level3Koordinat(2, 320).z = 8238

        Level3Koordinat(2, 321).x = 13283
        Level3Koordinat(2, 321).z = 8058

        Level3Koordinat(2, 322).x = 13178
        Level3Koordinat(2, 322).z = 7898

        Level3Koordinat(2, 323).x = 13062
        Level3Koordinat(2, 323).z = 7732

        Level3Koordinat(2, 324).x = 12952
        Level3Koordinat(2, 324).z = 7568

        Level3Koordinat(2, 325).x = 12821
        Level3Koordinat(2, 325).z = 7418

        Level3Koordinat(2, 326).x = 12690
        Level3Koordinat(2, 326).z = 7269

        Level3Koordinat(2, 327).x = 12551
        Level3Koordinat(2, 327).z = 7122

        Level3Koordinat(2, 328).x = 12402
        Level3Koordinat(2, 328).z = 6990

        Level3Koordinat(2, 329).x = 12248
        Level3Koordinat(2, 329).z = 6859

        Level3Koordinat(2, 330).x = 12097
        Level3Koordinat(2, 330).z = 6732

        Level3Koordinat(2, 331).x = 11940
        Level3Koordinat(2, 331).z = 6612

        Level3Koordinat(2, 332).x = 11773
        Level3Koordinat(2, 332).z = 6501

        Level3Koordinat(2, 333).x = 11610
        Level3Koordinat(2, 333).z = 6391

        Level3Koordinat(2, 334).x = 11442
        Level3Koordinat(2, 334).z = 6282

        Level3Koordinat(2, 335).x = 11280
        Level3Koordinat(2, 335).z = 6173

        Level3Koordinat(2, 336).x = 11113
        Level3Koordinat(2, 336).z = 6065

        Level3Koordinat(2, 337).x = 10948
        Level3Koordinat(2, 337).z = 5956

        Level3Koordinat(2, 338).x = 10785
        Level3Koordinat(2, 338).z = 5849

        Level3Koordinat(2, 339).x = 10624
        Level3Koordinat(2, 339).z = 5740

        Level3Koordinat(2, 340).x = 10467
        Level3Koordinat(2, 340).z = 5627

        Level3Koordinat(2, 341).x = 10304
        Level3Koordinat(2, 341).z = 5507

        Level3Koordinat(2, 342).x = 10143
        Level3Koordinat(2, 342).z = 5388

        Level3Koordinat(2, 343).x = 9983
        Level3Koordinat(2, 343).z = 5271

        ' The step from 343 to 344 is dx -253, dz -170, about 304.8, the first of two long steps
        ' that end the run from 313.
        Level3Koordinat(2, 344).x = 9730
        Level3Koordinat(2, 344).z = 5101

        ' The step from 344 to 345 is dx -414, dz -200, about 459.8 units.
        Level3Koordinat(2, 345).x = 9316
        Level3Koordinat(2, 345).z = 4901

        Level3Koordinat(2, 346).x = 9108
        Level3Koordinat(2, 346).z = 4866

        ' Point 347 has the lowest z of points 345 to 373, 4813. The step into it is dx -287, dz
        ' -53, about 291.9, and from 347 to 348 z rises by 9. Between 345 and 350 the heading
        ' settles onto -x.
        Level3Koordinat(2, 347).x = 8821
        Level3Koordinat(2, 347).z = 4813

        Level3Koordinat(2, 348).x = 8610
        Level3Koordinat(2, 348).z = 4822

        Level3Koordinat(2, 349).x = 8410
        Level3Koordinat(2, 349).z = 4828

        Level3Koordinat(2, 350).x = 8169
        Level3Koordinat(2, 350).z = 4836

        Level3Koordinat(2, 351).x = 7973
        Level3Koordinat(2, 351).z = 4867

        ' From 350 to 369 x falls by 188 to 202 per step while z rises by 15 to 37, a
        ' near-straight run towards -x with each step close to 195 units.
        Level3Koordinat(2, 352).x = 7783
        Level3Koordinat(2, 352).z = 4898

        Level3Koordinat(2, 353).x = 7586
        Level3Koordinat(2, 353).z = 4929

        Level3Koordinat(2, 354).x = 7390
        Level3Koordinat(2, 354).z = 4957

        Level3Koordinat(2, 355).x = 7197
        Level3Koordinat(2, 355).z = 4990

        Level3Koordinat(2, 356).x = 7003
        Level3Koordinat(2, 356).z = 5027

        Level3Koordinat(2, 357).x = 6804
        Level3Koordinat(2, 357).z = 5062

        Level3Koordinat(2, 358).x = 6613
        Level3Koordinat(2, 358).z = 5097

        Level3Koordinat(2, 359).x = 6423
        Level3Koordinat(2, 359).z = 5132

        Level3Koordinat(2, 360).x = 6228
        Level3Koordinat(2, 360).z = 5167

        Level3Koordinat(2, 361).x = 6031
        Level3Koordinat(2, 361).z = 5201

        Level3Koordinat(2, 362).x = 5840
        Level3Koordinat(2, 362).z = 5227

        Level3Koordinat(2, 363).x = 5638
        Level3Koordinat(2, 363).z = 5261

        Level3Koordinat(2, 364).x = 5450
        Level3Koordinat(2, 364).z = 5288

        Level3Koordinat(2, 365).x = 5254
        Level3Koordinat(2, 365).z = 5320

        Level3Koordinat(2, 366).x = 5056
        Level3Koordinat(2, 366).z = 5341

        Level3Koordinat(2, 367).x = 4858
        Level3Koordinat(2, 367).z = 5359

        Level3Koordinat(2, 368).x = 4665
        Level3Koordinat(2, 368).z = 5374

        Level3Koordinat(2, 369).x = 4464
        Level3Koordinat(2, 369).z = 5397

        ' The step from 369 to 370 is dx -281, dz 29, about 282.5. From 370 to 373 z rises by only
        ' 1 to 5 per step, so this stretch runs almost exactly along -x.
        Level3Koordinat(2, 370).x = 4183
        Level3Koordinat(2, 370).z = 5426

        Level3Koordinat(2, 371).x = 3995
        Level3Koordinat(2, 371).z = 5427

        Level3Koordinat(2, 372).x = 3796
        Level3Koordinat(2, 372).z = 5432

        Level3Koordinat(2, 373).x = 3603
        Level3Koordinat(2, 373).z = 5437

        ' The step from 373 to 374 is dx -446, dz 10, about 446.1 units.
        Level3Koordinat(2, 374).x = 3157
        Level3Koordinat(2, 374).z = 5447

        ' Point 374 has the highest z of points 345 to 386, 5447. After it z falls at every step
        ' down to point 390 while x keeps falling.
        Level3Koordinat(2, 375).x = 2967
        Level3Koordinat(2, 375).z = 5431

        Level3Koordinat(2, 376).x = 2768
        Level3Koordinat(2, 376).z = 5415

        Level3Koordinat(2, 377).x = 2577
        Level3Koordinat(2, 377).z = 5399

        ' The step from 377 to 378 is dx -436, dz -34, about 437.3 units.
        Level3Koordinat(2, 378).x = 2141
        Level3Koordinat(2, 378).z = 5365

        Level3Koordinat(2, 379).x = 1955
        Level3Koordinat(2, 379).z = 5330

        Level3Koordinat(2, 380).x = 1766
        Level3Koordinat(2, 380).z = 5290

        Level3Koordinat(2, 381).x = 1574
        Level3Koordinat(2, 381).z = 5248

        Level3Koordinat(2, 382).x = 1376
        Level3Koordinat(2, 382).z = 5208

        ' From 378 to 386 each step has dx -178 to -238 and dz -35 to -71. The step from 382 to
        ' 383, dx -238, dz -50, about 243.2, is the longest of this run.
        Level3Koordinat(2, 383).x = 1138
        Level3Koordinat(2, 383).z = 5158

        Level3Koordinat(2, 384).x = 960
        Level3Koordinat(2, 384).z = 5097

        Level3Koordinat(2, 385).x = 775
        Level3Koordinat(2, 385).z = 5031

        Level3Koordinat(2, 386).x = 590
        Level3Koordinat(2, 386).z = 4960

        ' The step from 386 to 387 is dx -462, dz -166, about 490.9 units.
        Level3Koordinat(2, 387).x = 128
        Level3Koordinat(2, 387).z = 4794

        ' x changes sign between 387 and 388, in a step of dx -211, dz -11, about 211.3. Point 390
        ' has the lowest z of points 374 to 419, 4763, and z stays within 3 units over 390 to 393
        ' before rising again.
        Level3Koordinat(2, 388).x = -83
        Level3Koordinat(2, 388).z = 4783

        Level3Koordinat(2, 389).x = -284
        Level3Koordinat(2, 389).z = 4774

        Level3Koordinat(2, 390).x = -479
        Level3Koordinat(2, 390).z = 4763

        Level3Koordinat(2, 391).x = -675
        Level3Koordinat(2, 391).z = 4765

        Level3Koordinat(2, 392).x = -875
        Level3Koordinat(2, 392).z = 4766

        Level3Koordinat(2, 393).x = -1071
        Level3Koordinat(2, 393).z = 4764

        Level3Koordinat(2, 394).x = -1266
        Level3Koordinat(2, 394).z = 4771

        Level3Koordinat(2, 395).x = -1466
        Level3Koordinat(2, 395).z = 4780

        Level3Koordinat(2, 396).x = -1663
        Level3Koordinat(2, 396).z = 4788

        Level3Koordinat(2, 397).x = -1857
        Level3Koordinat(2, 397).z = 4794

        Level3Koordinat(2, 398).x = -2059
        Level3Koordinat(2, 398).z = 4806

        Level3Koordinat(2, 399).x = -2254
        Level3Koordinat(2, 399).z = 4819

        Level3Koordinat(2, 400).x = -2450
        Level3Koordinat(2, 400).z = 4833

        Level3Koordinat(2, 401).x = -2647
        Level3Koordinat(2, 401).z = 4849

        Level3Koordinat(2, 402).x = -2842
        Level3Koordinat(2, 402).z = 4865

        Level3Koordinat(2, 403).x = -3036
        Level3Koordinat(2, 403).z = 4881

        ' From 393 to 419 x falls by 185 to 205 per step and z rises by 6 to 41, so each step is
        ' about 188 to 207 units and the heading drifts slowly from -x towards -x,+z.
        Level3Koordinat(2, 404).x = -3231
        Level3Koordinat(2, 404).z = 4899

        Level3Koordinat(2, 405).x = -3431
        Level3Koordinat(2, 405).z = 4918

        Level3Koordinat(2, 406).x = -3628
        Level3Koordinat(2, 406).z = 4937

        Level3Koordinat(2, 407).x = -3819
        Level3Koordinat(2, 407).z = 4956

        Level3Koordinat(2, 408).x = -4018
        Level3Koordinat(2, 408).z = 4977

        Level3Koordinat(2, 409).x = -4218
        Level3Koordinat(2, 409).z = 4998

        Level3Koordinat(2, 410).x = -4414
        Level3Koordinat(2, 410).z = 5019

        Level3Koordinat(2, 411).x = -4603
        Level3Koordinat(2, 411).z = 5040

        Level3Koordinat(2, 412).x = -4808
        Level3Koordinat(2, 412).z = 5062

        Level3Koordinat(2, 413).x = -4997
        Level3Koordinat(2, 413).z = 5095

        Level3Koordinat(2, 414).x = -5193
        Level3Koordinat(2, 414).z = 5127

        Level3Koordinat(2, 415).x = -5391
        Level3Koordinat(2, 415).z = 5162

        Level3Koordinat(2, 416).x = -5582
        Level3Koordinat(2, 416).z = 5199

        Level3Koordinat(2, 417).x = -5777
        Level3Koordinat(2, 417).z = 5240

        Level3Koordinat(2, 418).x = -5969
        Level3Koordinat(2, 418).z = 5280

        Level3Koordinat(2, 419).x = -6154
        Level3Koordinat(2, 419).z = 5316

        ' Points 420 and 421 are each about 489 to 491 units from the point before them. From 419
        ' to 420 it is dx -487, dz 41. From 420 to 421 it is dx -476, dz -120.
        Level3Koordinat(2, 420).x = -6641
        Level3Koordinat(2, 420).z = 5357

        Level3Koordinat(2, 421).x = -7117
        Level3Koordinat(2, 421).z = 5237

        ' After the two long steps into 420 and 421, the spacing alternates: 421 to 422 is about
        ' 164.0, 422 to 423 is dx -320, dz -270, about 418.7, 423 to 424 is about 151.3 and 424 to
        ' 425 about 199.0. Over these points the heading turns from -x to -x,-z.
        Level3Koordinat(2, 422).x = -7243
        Level3Koordinat(2, 422).z = 5132

        Level3Koordinat(2, 423).x = -7563
        Level3Koordinat(2, 423).z = 4862

        Level3Koordinat(2, 424).x = -7642
        Level3Koordinat(2, 424).z = 4733

        Level3Koordinat(2, 425).x = -7747
        Level3Koordinat(2, 425).z = 4564

        ' The step from 425 to 426 is dx -244, dz -406, about 473.7 units.
        Level3Koordinat(2, 426).x = -7991
        Level3Koordinat(2, 426).z = 4158

        ' From 426 to 431 the steps are dx -70 to -74 and dz -176 to -185, about 191 to 199 units,
        ' a straight run towards -z with a little -x.
        Level3Koordinat(2, 427).x = -8065
        Level3Koordinat(2, 427).z = 3982

        Level3Koordinat(2, 428).x = -8137
        Level3Koordinat(2, 428).z = 3802

        Level3Koordinat(2, 429).x = -8209
        Level3Koordinat(2, 429).z = 3619

        Level3Koordinat(2, 430).x = -8279
        Level3Koordinat(2, 430).z = 3435

        Level3Koordinat(2, 431).x = -8351
        Level3Koordinat(2, 431).z = 3250

        ' The step from 431 to 432 is dx -110, dz -287, about 307.4, and 432 to 433 is about
        ' 184.1. From 432 to 435 dx per step drops to about -30 while z keeps falling by about
        ' 190.
        Level3Koordinat(2, 432).x = -8461
        Level3Koordinat(2, 432).z = 2963

        Level3Koordinat(2, 433).x = -8489
        Level3Koordinat(2, 433).z = 2781

        Level3Koordinat(2, 434).x = -8523
        Level3Koordinat(2, 434).z = 2584

        Level3Koordinat(2, 435).x = -8556
        Level3Koordinat(2, 435).z = 2392

        ' Points 436 to 439 are each more than 400 units from the point before them: about 409.9,
        ' 448.2, 442.9 and 475.0. Over this run x first falls and then rises, while z drops
        ' steadily.
        Level3Koordinat(2, 436).x = -8619
        Level3Koordinat(2, 436).z = 1987

        Level3Koordinat(2, 437).x = -8652
        Level3Koordinat(2, 437).z = 1540

        Level3Koordinat(2, 438).x = -8611
        Level3Koordinat(2, 438).z = 1099

        Level3Koordinat(2, 439).x = -8465
        Level3Koordinat(2, 439).z = 647

        ' The step from 439 to 440 is dx 94, dz -162, about 187.3; 440 to 441 is dx 189, dz -319,
        ' about 370.8; and 441 to 442 is dx 124, dz -142, about 188.5, a short, long, short
        ' pattern.
        Level3Koordinat(2, 440).x = -8371
        Level3Koordinat(2, 440).z = 485

        Level3Koordinat(2, 441).x = -8182
        Level3Koordinat(2, 441).z = 166

        Level3Koordinat(2, 442).x = -8058
        Level3Koordinat(2, 442).z = 24

        ' z changes sign between 442 and 443. From 442 to 446 each step is dx 128 to 133 and dz
        ' -144 to -152, about 193 to 202 units, a diagonal towards +x,-z.
        Level3Koordinat(2, 443).x = -7929
        Level3Koordinat(2, 443).z = -122

        Level3Koordinat(2, 444).x = -7801
        Level3Koordinat(2, 444).z = -266

        Level3Koordinat(2, 445).x = -7668
        Level3Koordinat(2, 445).z = -418

        Level3Koordinat(2, 446).x = -7539
        Level3Koordinat(2, 446).z = -564

        ' Points 447 to 449 are each more than 400 units apart: about 404.0, 516.2 and 433.3.
        Level3Koordinat(2, 447).x = -7273
        Level3Koordinat(2, 447).z = -868

        Level3Koordinat(2, 448).x = -7008
        Level3Koordinat(2, 448).z = -1311

        Level3Koordinat(2, 449).x = -6877
        Level3Koordinat(2, 449).z = -1724

        ' After the long steps into 447, 448 and 449, the run from 449 to 455 heads almost
        ' straight along -z: 449 to 450 is dx 21, dz -207, about 208.1, and 454 to 455 is dx 36,
        ' dz -279, about 281.3.
        Level3Koordinat(2, 450).x = -6856
        Level3Koordinat(2, 450).z = -1931

        Level3Koordinat(2, 451).x = -6833
        Level3Koordinat(2, 451).z = -2130

        Level3Koordinat(2, 452).x = -6821
        Level3Koordinat(2, 452).z = -2330

        Level3Koordinat(2, 453).x = -6810
        Level3Koordinat(2, 453).z = -2532

        Level3Koordinat(2, 454).x = -6790
        Level3Koordinat(2, 454).z = -2725

        Level3Koordinat(2, 455).x = -6754
        Level3Koordinat(2, 455).z = -3004

        ' The step from 455 to 456 is dx 131, dz -511, about 527.5 units.
        Level3Koordinat(2, 456).x = -6623
        Level3Koordinat(2, 456).z = -3515

        Level3Koordinat(2, 457).x = -6496
        Level3Koordinat(2, 457).z = -3612

        ' The step from 456 to 457 is dx 127, dz -97, about 159.8, and 457 to 458 is dx 351, dz
        ' -264, about 439.2, so point 457 sits much nearer 456 than 458.
        Level3Koordinat(2, 458).x = -6145
        Level3Koordinat(2, 458).z = -3876

        ' The step from 458 to 459 is dx 453, dz -238, about 511.7 units.
        Level3Koordinat(2, 459).x = -5692
        Level3Koordinat(2, 459).z = -4114

        ' From 459 to 461 the steps stay long: dx 397, dz -117, about 413.9, then dx 335, dz -22,
        ' about 335.7. Point 461 has the lowest z of points 450 to 500, -4253, and after it z
        ' rises at every step up to point 487.
        Level3Koordinat(2, 460).x = -5295
        Level3Koordinat(2, 460).z = -4231

        Level3Koordinat(2, 461).x = -4960
        Level3Koordinat(2, 461).z = -4253

        Level3Koordinat(2, 462).x = -4686
        Level3Koordinat(2, 462).z = -4195

        ' From 461 to 465 the heading turns from +x to +z: 461 to 462 is dx 274, dz 58, about
        ' 280.1; 462 to 463 is dx 195, dz 130, about 234.4; 463 to 464 is dx 116, dz 171, about
        ' 206.6; and 464 to 465 is dx 49, dz 176, about 182.7.
        Level3Koordinat(2, 463).x = -4491
        Level3Koordinat(2, 463).z = -4065

        Level3Koordinat(2, 464).x = -4375
        Level3Koordinat(2, 464).z = -3894

        Level3Koordinat(2, 465).x = -4326
        Level3Koordinat(2, 465).z = -3718

        Level3Koordinat(2, 466).x = -4283
        Level3Koordinat(2, 466).z = -3528

        Level3Koordinat(2, 467).x = -4243
        Level3Koordinat(2, 467).z = -3339

        Level3Koordinat(2, 468).x = -4200
        Level3Koordinat(2, 468).z = -3143

        Level3Koordinat(2, 469).x = -4151
        Level3Koordinat(2, 469).z = -2946

        ' From 469 to 479 the steps alternate long and short: about 425.7, 201.5, 475.8, 183.9,
        ' 457.4, 185.3, 425.8, 204.1, 395.6 and 215.5 units. Each long step ends on an even index
        ' from 470 to 478, and each short one on an odd index.
        Level3Koordinat(2, 470).x = -4044
        Level3Koordinat(2, 470).z = -2534

        Level3Koordinat(2, 471).x = -3977
        Level3Koordinat(2, 471).z = -2344

        Level3Koordinat(2, 472).x = -3806
        Level3Koordinat(2, 472).z = -1900

        Level3Koordinat(2, 473).x = -3719
        Level3Koordinat(2, 473).z = -1738

        Level3Koordinat(2, 474).x = -3490
        Level3Koordinat(2, 474).z = -1342

        Level3Koordinat(2, 475).x = -3359
        Level3Koordinat(2, 475).z = -1211

        ' Across the alternating run the heading turns from mostly +z, dx 107 and dz 412 into 470,
        ' to mostly +x, dx 214 and dz 25 into 479.
        Level3Koordinat(2, 476).x = -3051
        Level3Koordinat(2, 476).z = -917

        Level3Koordinat(2, 477).x = -2860
        Level3Koordinat(2, 477).z = -845

        Level3Koordinat(2, 478).x = -2490
        Level3Koordinat(2, 478).z = -705

        Level3Koordinat(2, 479).x = -2276
        Level3Koordinat(2, 479).z = -680

        Level3Koordinat(2, 480).x = -2081
        Level3Koordinat(2, 480).z = -659

        Level3Koordinat(2, 481).x = -1886
        Level3Koordinat(2, 481).z = -639

        ' From 479 to 488 x rises by 194 to 201 per step and z changes by only -5 to 21, so the
        ' run lies almost along +x. Point 487 has the highest z of points 461 to 488, -575, and
        ' from 487 to 488 z drops by 5.
        Level3Koordinat(2, 482).x = -1692
        Level3Koordinat(2, 482).z = -621

        Level3Koordinat(2, 483).x = -1492
        Level3Koordinat(2, 483).z = -605

        Level3Koordinat(2, 484).x = -1296
        Level3Koordinat(2, 484).z = -592

        Level3Koordinat(2, 485).x = -1100
        Level3Koordinat(2, 485).z = -582

        Level3Koordinat(2, 486).x = -899
        Level3Koordinat(2, 486).z = -576

        Level3Koordinat(2, 487).x = -701
        Level3Koordinat(2, 487).z = -575

        Level3Koordinat(2, 488).x = -506
        Level3Koordinat(2, 488).z = -580

        ' The step from 488 to 489 is dx 446, dz -34, about 447.3 units. x changes sign within
        ' this step.
        Level3Koordinat(2, 489).x = -60
        Level3Koordinat(2, 489).z = -614

        ' Point 489 is a local low of z, -614: the long step into it lowers z by 34, and the step
        ' out, dx 185, dz 31, about 187.6, raises it again. The steps from 490 to 494 are about
        ' 309.5, 279.0, 342.2 and 188.7.
        Level3Koordinat(2, 490).x = 125
        Level3Koordinat(2, 490).z = -583

        Level3Koordinat(2, 491).x = 426
        Level3Koordinat(2, 491).z = -511

        Level3Koordinat(2, 492).x = 688
        Level3Koordinat(2, 492).z = -415

        Level3Koordinat(2, 493).x = 992
        Level3Koordinat(2, 493).z = -258

        Level3Koordinat(2, 494).x = 1152
        Level3Koordinat(2, 494).z = -158

        ' z changes sign between 495 and 496, in a step of dx 150, dz 116, about 189.6. From 494
        ' to 502 each step has dx 138 to 196 and dz 116 to 138, about 189 to 240 units, heading
        ' +x,+z.
        Level3Koordinat(2, 495).x = 1348
        Level3Koordinat(2, 495).z = -20

        Level3Koordinat(2, 496).x = 1498
        Level3Koordinat(2, 496).z = 96

        Level3Koordinat(2, 497).x = 1652
        Level3Koordinat(2, 497).z = 223

        Level3Koordinat(2, 498).x = 1798
        Level3Koordinat(2, 498).z = 350

        Level3Koordinat(2, 499).x = 1944
        Level3Koordinat(2, 499).z = 483

        Level3Koordinat(2, 500).x = 2086
        Level3Koordinat(2, 500).z = 618

        Level3Koordinat(2, 501).x = 2224
        Level3Koordinat(2, 501).z = 752

        Level3Koordinat(2, 502).x = 2371
        Level3Koordinat(2, 502).z = 890

        ' The step from 502 to 503 is dx 392, dz 349, about 524.8 units.
        Level3Koordinat(2, 503).x = 2763
        Level3Koordinat(2, 503).z = 1239

        Level3Koordinat(2, 504).x = 2925
        Level3Koordinat(2, 504).z = 1351

        Level3Koordinat(2, 505).x = 3089
        Level3Koordinat(2, 505).z = 1465

        Level3Koordinat(2, 506).x = 3287
        Level3Koordinat(2, 506).z = 1596

        ' From 506 to 517 the steps alternate short and long: about 210.3, 383.9, 189.8, 321.8,
        ' 208.7, 278.1, 225.2, 310.9, 224.6, 397.8 and 201.5, with each long step ending on an
        ' even index from 508 to 516. Over the same points the heading turns from +x,+z to +x,-z.
        Level3Koordinat(2, 507).x = 3478
        Level3Koordinat(2, 507).z = 1684

        Level3Koordinat(2, 508).x = 3831
        Level3Koordinat(2, 508).z = 1835

        Level3Koordinat(2, 509).x = 4019
        Level3Koordinat(2, 509).z = 1861

        ' Point 510 has the highest z of points 490 to 540, 1910. The step into it is dx 318, dz
        ' 49, and the step to 511, dx 204, dz -44, about 208.7, is where z starts to fall.
        Level3Koordinat(2, 510).x = 4337
        Level3Koordinat(2, 510).z = 1910

        Level3Koordinat(2, 511).x = 4541
        Level3Koordinat(2, 511).z = 1866

        Level3Koordinat(2, 512).x = 4814
        Level3Koordinat(2, 512).z = 1813

        Level3Koordinat(2, 513).x = 5002
        Level3Koordinat(2, 513).z = 1689

        Level3Koordinat(2, 514).x = 5263
        Level3Koordinat(2, 514).z = 1520

        Level3Koordinat(2, 515).x = 5405
        Level3Koordinat(2, 515).z = 1346

        Level3Koordinat(2, 516).x = 5653
        Level3Koordinat(2, 516).z = 1035

        Level3Koordinat(2, 517).x = 5758
        Level3Koordinat(2, 517).z = 863

        Level3Koordinat(2, 518).x = 5863
        Level3Koordinat(2, 518).z = 695

        Level3Koordinat(2, 519).x = 5967
        Level3Koordinat(2, 519).z = 526

        Level3Koordinat(2, 520).x = 6066
        Level3Koordinat(2, 520).z = 352

        ' From 517 to 520 the steps are about 198 to 200 units, with dx 99 to 105 and dz -168 to
        ' -174. Then 520 to 521 is dx 184, dz -333, about 380.5, and z changes sign between 521
        ' and 522.
        Level3Koordinat(2, 521).x = 6250
        Level3Koordinat(2, 521).z = 19

        Level3Koordinat(2, 522).x = 6323
        Level3Koordinat(2, 522).z = -176

        Level3Koordinat(2, 523).x = 6419
        Level3Koordinat(2, 523).z = -442

        ' Point 525 has the highest x of points 490 to 560, 6429. The steps 523 to 524 and 524 to
        ' 525 add only 6 and 4 to x while z falls by 202 and 231, and from 525 to 526, dx -89, dz
        ' -206, about 224.4, x starts to fall.
        Level3Koordinat(2, 524).x = 6425
        Level3Koordinat(2, 524).z = -644

        Level3Koordinat(2, 525).x = 6429
        Level3Koordinat(2, 525).z = -875

        Level3Koordinat(2, 526).x = 6340
        Level3Koordinat(2, 526).z = -1081

        Level3Koordinat(2, 527).x = 6249
        Level3Koordinat(2, 527).z = -1300

        Level3Koordinat(2, 528).x = 6095
        Level3Koordinat(2, 528).z = -1480

        ' From 525 to 534 the heading turns from -z to -x: 528 to 529 is dx -264, dz -296, about
        ' 396.6, and 533 to 534 is dx -278, dz -55, about 283.4. Point 534 has the lowest z of
        ' points 525 to 545, -2353.
        Level3Koordinat(2, 529).x = 5831
        Level3Koordinat(2, 529).z = -1776

        Level3Koordinat(2, 530).x = 5670
        Level3Koordinat(2, 530).z = -1908

        Level3Koordinat(2, 531).x = 5512
        Level3Koordinat(2, 531).z = -2028

        Level3Koordinat(2, 532).x = 5358
        Level3Koordinat(2, 532).z = -2148

        Level3Koordinat(2, 533).x = 5168
        Level3Koordinat(2, 533).z = -2298

        Level3Koordinat(2, 534).x = 4890
        Level3Koordinat(2, 534).z = -2353

        ' The step from 534 to 535 is dx -392, dz 39, about 393.9 units.
        Level3Koordinat(2, 535).x = 4498
        Level3Koordinat(2, 535).z = -2314

        Level3Koordinat(2, 536).x = 4299
        Level3Koordinat(2, 536).z = -2271

        Level3Koordinat(2, 537).x = 4102
        Level3Koordinat(2, 537).z = -2227

        Level3Koordinat(2, 538).x = 3913
        Level3Koordinat(2, 538).z = -2173

        Level3Koordinat(2, 539).x = 3722
        Level3Koordinat(2, 539).z = -2121

        Level3Koordinat(2, 540).x = 3530
        Level3Koordinat(2, 540).z = -2081

        Level3Koordinat(2, 541).x = 3280
        Level3Koordinat(2, 541).z = -2026

        ' From 535 to 542 x falls and z rises, and point 542 has the highest z of points 534 to
        ' 560, -1979. Four long steps surround it: 541 to 542 about 385.9, 542 to 543 about 331.5,
        ' 543 to 544 about 322.9 and 544 to 545 about 381.1.
        Level3Koordinat(2, 542).x = 2897
        Level3Koordinat(2, 542).z = -1979

        Level3Koordinat(2, 543).x = 2567
        Level3Koordinat(2, 543).z = -2010

        Level3Koordinat(2, 544).x = 2268
        Level3Koordinat(2, 544).z = -2132

        Level3Koordinat(2, 545).x = 1952
        Level3Koordinat(2, 545).z = -2345

        ' The step from 546 to 547 is dx -173, dz -162, about 237.0. From 547 to 558 the steps
        ' settle to dx -120 to -137 and dz -139 to -160, about 188 to 205 units, heading -x,-z.
        Level3Koordinat(2, 546).x = 1810
        Level3Koordinat(2, 546).z = -2464

        Level3Koordinat(2, 547).x = 1637
        Level3Koordinat(2, 547).z = -2626

        Level3Koordinat(2, 548).x = 1500
        Level3Koordinat(2, 548).z = -2765

        Level3Koordinat(2, 549).x = 1367
        Level3Koordinat(2, 549).z = -2910

        Level3Koordinat(2, 550).x = 1242
        Level3Koordinat(2, 550).z = -3051

        Level3Koordinat(2, 551).x = 1113
        Level3Koordinat(2, 551).z = -3201

        Level3Koordinat(2, 552).x = 986
        Level3Koordinat(2, 552).z = -3354

        Level3Koordinat(2, 553).x = 861
        Level3Koordinat(2, 553).z = -3509

        Level3Koordinat(2, 554).x = 741
        Level3Koordinat(2, 554).z = -3658

        Level3Koordinat(2, 555).x = 620
        Level3Koordinat(2, 555).z = -3809

        Level3Koordinat(2, 556).x = 492
        Level3Koordinat(2, 556).z = -3969

        Level3Koordinat(2, 557).x = 370
        Level3Koordinat(2, 557).z = -4122

        Level3Koordinat(2, 558).x = 234
        Level3Koordinat(2, 558).z = -4267

        Level3Koordinat(2, 559).x = 11
        Level3Koordinat(2, 559).z = -4506

        ' The step from 558 to 559 is dx -223, dz -239, about 326.9, and x changes sign between
        ' 559 and 560. From 559 to 565 the steps alternate between about 200 and 283 to 307 units,
        ' with 560 to 561 the longest, dx -248, dz -181, about 307.0.
        Level3Koordinat(2, 560).x = -144
        Level3Koordinat(2, 560).z = -4637

        Level3Koordinat(2, 561).x = -392
        Level3Koordinat(2, 561).z = -4818

        Level3Koordinat(2, 562).x = -561
        Level3Koordinat(2, 562).z = -4924

        Level3Koordinat(2, 563).x = -808
        Level3Koordinat(2, 563).z = -5062

        Level3Koordinat(2, 564).x = -992
        Level3Koordinat(2, 564).z = -5152

        Level3Koordinat(2, 565).x = -1257
        Level3Koordinat(2, 565).z = -5269

        Level3Koordinat(2, 566).x = -1435
        Level3Koordinat(2, 566).z = -5339

        Level3Koordinat(2, 567).x = -1626
        Level3Koordinat(2, 567).z = -5409

        Level3Koordinat(2, 568).x = -1816
        Level3Koordinat(2, 568).z = -5474

        Level3Koordinat(2, 569).x = -2006
        Level3Koordinat(2, 569).z = -5536

        Level3Koordinat(2, 570).x = -2189
        Level3Koordinat(2, 570).z = -5593

        Level3Koordinat(2, 571).x = -2377
        Level3Koordinat(2, 571).z = -5649

        ' From 565 to 571 the steps are about 191 to 204 units heading -x, with dz per step
        ' shrinking from -70 to -56. The step from 571 to 572 is dx -263, dz -77, about 274.0.
        Level3Koordinat(2, 572).x = -2640
        Level3Koordinat(2, 572).z = -5726

        Level3Koordinat(2, 573).x = -2750
        Level3Koordinat(2, 573).z = -5895

        Level3Koordinat(2, 574).x = -2827
        Level3Koordinat(2, 574).z = -6074

        ' From 572 to 578 the heading swings from -x through -z to +x,-z: dx per step goes -110,
        ' -77, -8, 86, 217, 398. Point 575 has the lowest x of points 560 to 600, -2835. The step
        ' from 577 to 578 is dx 398, dz -341, about 524.1 units, after 576 to 577 at about 347.2.
        Level3Koordinat(2, 575).x = -2835
        Level3Koordinat(2, 575).z = -6278

        Level3Koordinat(2, 576).x = -2749
        Level3Koordinat(2, 576).z = -6492

        Level3Koordinat(2, 577).x = -2532
        Level3Koordinat(2, 577).z = -6763

        Level3Koordinat(2, 578).x = -2134
        Level3Koordinat(2, 578).z = -7104

        Level3Koordinat(2, 579).x = -1979
        Level3Koordinat(2, 579).z = -7211

        Level3Koordinat(2, 580).x = -1811
        Level3Koordinat(2, 580).z = -7322

        Level3Koordinat(2, 581).x = -1646
        Level3Koordinat(2, 581).z = -7434

        Level3Koordinat(2, 582).x = -1488
        Level3Koordinat(2, 582).z = -7536

        ' From 578 to 589 each step has dx 155 to 170 and dz -102 to -112, about 188 to 202 units,
        ' a straight diagonal towards +x,-z.
        Level3Koordinat(2, 583).x = -1318
        Level3Koordinat(2, 583).z = -7641

        Level3Koordinat(2, 584).x = -1152
        Level3Koordinat(2, 584).z = -7744

        Level3Koordinat(2, 585).x = -987
        Level3Koordinat(2, 585).z = -7848

        Level3Koordinat(2, 586).x = -820
        Level3Koordinat(2, 586).z = -7955

        Level3Koordinat(2, 587).x = -656
        Level3Koordinat(2, 587).z = -8063

        Level3Koordinat(2, 588).x = -491
        Level3Koordinat(2, 588).z = -8175

        Level3Koordinat(2, 589).x = -333
        Level3Koordinat(2, 589).z = -8285

        ' The step from 589 to 590 is dx 215, dz -155, about 265.0, and x changes sign between 590
        ' and 591. The steps 592 to 593 and 595 to 596 are about 395.8 and 362.8, each with
        ' neighbouring steps near 195.
        Level3Koordinat(2, 590).x = -118
        Level3Koordinat(2, 590).z = -8440

        Level3Koordinat(2, 591).x = 35
        Level3Koordinat(2, 591).z = -8563

        Level3Koordinat(2, 592).x = 192
        Level3Koordinat(2, 592).z = -8686

        Level3Koordinat(2, 593).x = 498
        Level3Koordinat(2, 593).z = -8937

        Level3Koordinat(2, 594).x = 636
        Level3Koordinat(2, 594).z = -9078

        Level3Koordinat(2, 595).x = 772
        Level3Koordinat(2, 595).z = -9217

        Level3Koordinat(2, 596).x = 1030
        Level3Koordinat(2, 596).z = -9472

        Level3Koordinat(2, 597).x = 1146
        Level3Koordinat(2, 597).z = -9636

        Level3Koordinat(2, 598).x = 1259
        Level3Koordinat(2, 598).z = -9794

        ' The step from 598 to 599 is dx 179, dz -246, about 304.2, and 601 to 602 is dx 92, dz
        ' -232, about 249.6. Across 596 to 603 dx per step shrinks from about 116 to 27 while z
        ' keeps falling, so the heading turns towards -z.
        Level3Koordinat(2, 599).x = 1438
        Level3Koordinat(2, 599).z = -10040

        Level3Koordinat(2, 600).x = 1519
        Level3Koordinat(2, 600).z = -10223

        Level3Koordinat(2, 601).x = 1597
        Level3Koordinat(2, 601).z = -10406

        Level3Koordinat(2, 602).x = 1689
        Level3Koordinat(2, 602).z = -10638

        Level3Koordinat(2, 603).x = 1716
        Level3Koordinat(2, 603).z = -10848

        Level3Koordinat(2, 604).x = 1737
        Level3Koordinat(2, 604).z = -11044

        ' Point 605 has the highest x of points 580 to 613, 1761, and from 605 to 606 x falls by
        ' 27. From 606 to 610 x falls by 25 to 31 per step while z falls by 191 to 213.
        Level3Koordinat(2, 605).x = 1761
        Level3Koordinat(2, 605).z = -11272

        Level3Koordinat(2, 606).x = 1734
        Level3Koordinat(2, 606).z = -11485

        Level3Koordinat(2, 607).x = 1709
        Level3Koordinat(2, 607).z = -11679

        Level3Koordinat(2, 608).x = 1681
        Level3Koordinat(2, 608).z = -11875

        Level3Koordinat(2, 609).x = 1652
        Level3Koordinat(2, 609).z = -12073

        Level3Koordinat(2, 610).x = 1621
        Level3Koordinat(2, 610).z = -12264

        ' The step from 610 to 611 is dx -49, dz -299, about 303.0; 611 to 612 is about 218.3; and
        ' 612 to 613 is dx -28, dz -403, about 404.0, just before the longest step of the table.
        Level3Koordinat(2, 611).x = 1572
        Level3Koordinat(2, 611).z = -12563

        Level3Koordinat(2, 612).x = 1560
        Level3Koordinat(2, 612).z = -12781

        Level3Koordinat(2, 613).x = 1532
        Level3Koordinat(2, 613).z = -13184

        ' The step from 613 to 614 is dx 110, dz -588, about 598.2 units. It is the longest step
        ' in this table, about three times the usual gap.
        Level3Koordinat(2, 614).x = 1642
        Level3Koordinat(2, 614).z = -13772

        ' From 614 to 617 the steps are about 185.0, 185.6 and 270.4 units; the last, 616 to 617,
        ' is dx 150, dz -225.
        Level3Koordinat(2, 615).x = 1743
        Level3Koordinat(2, 615).z = -13927

        Level3Koordinat(2, 616).x = 1845
        Level3Koordinat(2, 616).z = -14082

        Level3Koordinat(2, 617).x = 1995
        Level3Koordinat(2, 617).z = -14307

        Level3Koordinat(2, 618).x = 2124
        Level3Koordinat(2, 618).z = -14396

        Level3Koordinat(2, 619).x = 2282
        Level3Koordinat(2, 619).z = -14503

        Level3Koordinat(2, 620).x = 2443
        Level3Koordinat(2, 620).z = -14611

        ' The step from 620 to 621 is dx 229, dz -155, about 276.5, and 621 to 622 is only dx 142,
        ' dz -51, about 150.9. From 622 to 627 dz per step stays between -59 and -78 while x rises
        ' by about 185 to 215, so the heading bends towards +x.
        Level3Koordinat(2, 621).x = 2672
        Level3Koordinat(2, 621).z = -14766

        Level3Koordinat(2, 622).x = 2814
        Level3Koordinat(2, 622).z = -14817

        Level3Koordinat(2, 623).x = 3006
        Level3Koordinat(2, 623).z = -14880

        Level3Koordinat(2, 624).x = 3191
        Level3Koordinat(2, 624).z = -14941

        Level3Koordinat(2, 625).x = 3375
        Level3Koordinat(2, 625).z = -15003

        Level3Koordinat(2, 626).x = 3564
        Level3Koordinat(2, 626).z = -15062

        Level3Koordinat(2, 627).x = 3779
        Level3Koordinat(2, 627).z = -15140

        ' The steps 627 to 628, 628 to 629 and 629 to 630 are about 409.4, 358.6 and 387.6 units.
        ' With the step into 631, four steps in a row exceed 350, while the heading turns from +x
        ' to -z.
        Level3Koordinat(2, 628).x = 4139
        Level3Koordinat(2, 628).z = -15335

        Level3Koordinat(2, 629).x = 4423
        Level3Koordinat(2, 629).z = -15554

        Level3Koordinat(2, 630).x = 4646
        Level3Koordinat(2, 630).z = -15871

        ' The step from 630 to 631 is dx 167, dz -482, about 510.1 units.
        Level3Koordinat(2, 631).x = 4813
        Level3Koordinat(2, 631).z = -16353

        Level3Koordinat(2, 632).x = 4851
        Level3Koordinat(2, 632).z = -16548

        Level3Koordinat(2, 633).x = 4886
        Level3Koordinat(2, 633).z = -16743

        Level3Koordinat(2, 634).x = 4918
        Level3Koordinat(2, 634).z = -16937

        ' From 631 to 644 dx per step shrinks from 38 to about 10 while z falls by 194 to 202 per
        ' step, so the run straightens onto -z.
        Level3Koordinat(2, 635).x = 4944
        Level3Koordinat(2, 635).z = -17139

        Level3Koordinat(2, 636).x = 4968
        Level3Koordinat(2, 636).z = -17340

        Level3Koordinat(2, 637).x = 4984
        Level3Koordinat(2, 637).z = -17535

        Level3Koordinat(2, 638).x = 5001
        Level3Koordinat(2, 638).z = -17730

        Level3Koordinat(2, 639).x = 5019
        Level3Koordinat(2, 639).z = -17932

        Level3Koordinat(2, 640).x = 5036
        Level3Koordinat(2, 640).z = -18128

        Level3Koordinat(2, 641).x = 5049
        Level3Koordinat(2, 641).z = -18327

        Level3Koordinat(2, 642).x = 5058
        Level3Koordinat(2, 642).z = -18527

        Level3Koordinat(2, 643).x = 5070
        Level3Koordinat(2, 643).z = -18729

        Level3Koordinat(2, 644).x = 5081
        Level3Koordinat(2, 644).z = -18928

        ' The step from 644 to 645 is dx 26, dz -426, about 426.8 units.
        Level3Koordinat(2, 645).x = 5107
        Level3Koordinat(2, 645).z = -19354

        ' The step from 645 to 646 is dx 172, dz -362, about 400.8, so with the step into 645 two
        ' steps in a row exceed 400 units. From 646 to 649 the steps drop back to about 192 to
        ' 194.
        Level3Koordinat(2, 646).x = 5279
        Level3Koordinat(2, 646).z = -19716

        Level3Koordinat(2, 647).x = 5376
        Level3Koordinat(2, 647).z = -19882

        Level3Koordinat(2, 648).x = 5481
        Level3Koordinat(2, 648).z = -20045

        Level3Koordinat(2, 649).x = 5589
        Level3Koordinat(2, 649).z = -20205

        ' The step from 649 to 650 is dx 219, dz -345, about 408.6 units.
        Level3Koordinat(2, 650).x = 5808
        Level3Koordinat(2, 650).z = -20550

        Level3Koordinat(2, 651).x = 5930
        Level3Koordinat(2, 651).z = -20831

        ' Point 652 has the highest x of points 631 to 700, 5985. The step from 650 to 651 is dx
        ' 122, dz -281, about 306.3; 651 to 652 is dx 55, dz -325, about 329.6; and 652 to 653 is
        ' dx -35, dz -366, about 367.7, where x starts to fall.
        Level3Koordinat(2, 652).x = 5985
        Level3Koordinat(2, 652).z = -21156

        Level3Koordinat(2, 653).x = 5950
        Level3Koordinat(2, 653).z = -21522

        Level3Koordinat(2, 654).x = 5880
        Level3Koordinat(2, 654).z = -21723

        Level3Koordinat(2, 655).x = 5803
        Level3Koordinat(2, 655).z = -21947

        Level3Koordinat(2, 656).x = 5692
        Level3Koordinat(2, 656).z = -22122

        Level3Koordinat(2, 657).x = 5553
        Level3Koordinat(2, 657).z = -22355

        Level3Koordinat(2, 658).x = 5407
        Level3Koordinat(2, 658).z = -22507

        Level3Koordinat(2, 659).x = 5217
        Level3Koordinat(2, 659).z = -22695

        Level3Koordinat(2, 660).x = 5032
        Level3Koordinat(2, 660).z = -22808

        ' From 653 to 663 the heading turns from -z to -x: z falls at every step while dx grows
        ' from -70 to about -250 and dz shrinks from about -200 to -26.
        Level3Koordinat(2, 661).x = 4791
        Level3Koordinat(2, 661).z = -22944

        Level3Koordinat(2, 662).x = 4580
        Level3Koordinat(2, 662).z = -22963

        Level3Koordinat(2, 663).x = 4328
        Level3Koordinat(2, 663).z = -22989

        ' Point 663 is where z stops falling and starts to rise. The step from 662 to 663 is dx
        ' -252, dz -26, about 253.3, 663 to 664 is dx -212, dz 88, about 229.5, and 664 to 665 is
        ' about 297.9.
        Level3Koordinat(2, 664).x = 4116
        Level3Koordinat(2, 664).z = -22901

        Level3Koordinat(2, 665).x = 3840
        Level3Koordinat(2, 665).z = -22789

        Level3Koordinat(2, 666).x = 3668
        Level3Koordinat(2, 666).z = -22621

        Level3Koordinat(2, 667).x = 3532
        Level3Koordinat(2, 667).z = -22482

        Level3Koordinat(2, 668).x = 3350
        Level3Koordinat(2, 668).z = -22301

        Level3Koordinat(2, 669).x = 3223
        Level3Koordinat(2, 669).z = -22138

        ' From 665 to 676 x falls and z rises at every step, each step about 193 to 257 units with
        ' dx and dz of similar size, a diagonal towards -x,+z.
        Level3Koordinat(2, 670).x = 3103
        Level3Koordinat(2, 670).z = -21986

        Level3Koordinat(2, 671).x = 2982
        Level3Koordinat(2, 671).z = -21833

        Level3Koordinat(2, 672).x = 2859
        Level3Koordinat(2, 672).z = -21683

        Level3Koordinat(2, 673).x = 2725
        Level3Koordinat(2, 673).z = -21536

        Level3Koordinat(2, 674).x = 2589
        Level3Koordinat(2, 674).z = -21391

        Level3Koordinat(2, 675).x = 2447
        Level3Koordinat(2, 675).z = -21255

        Level3Koordinat(2, 676).x = 2263
        Level3Koordinat(2, 676).z = -21079

        Level3Koordinat(2, 677).x = 2141
        Level3Koordinat(2, 677).z = -20905

        ' From 676 to 681 the heading bends towards +z: 677 to 678 is dx -98, dz 228, about 248.2,
        ' and the steps on to 681 have dx about -50 to -60 and dz about 190.
        Level3Koordinat(2, 678).x = 2043
        Level3Koordinat(2, 678).z = -20677

        Level3Koordinat(2, 679).x = 1983
        Level3Koordinat(2, 679).z = -20483

        Level3Koordinat(2, 680).x = 1933
        Level3Koordinat(2, 680).z = -20294

        Level3Koordinat(2, 681).x = 1876
        Level3Koordinat(2, 681).z = -20100

        ' From 681 to 689 the steps alternate again: about 273.4, 190.1, 310.0, 199.7, 301.0,
        ' 193.8, 300.7 and 176.8 units, with each long step ending on an even index from 682 to
        ' 688.
        Level3Koordinat(2, 682).x = 1805
        Level3Koordinat(2, 682).z = -19836

        Level3Koordinat(2, 683).x = 1744
        Level3Koordinat(2, 683).z = -19656

        Level3Koordinat(2, 684).x = 1637
        Level3Koordinat(2, 684).z = -19365

        Level3Koordinat(2, 685).x = 1539
        Level3Koordinat(2, 685).z = -19191

        Level3Koordinat(2, 686).x = 1389
        Level3Koordinat(2, 686).z = -18930

        Level3Koordinat(2, 687).x = 1250
        Level3Koordinat(2, 687).z = -18795

        Level3Koordinat(2, 688).x = 1031
        Level3Koordinat(2, 688).z = -18589

        Level3Koordinat(2, 689).x = 867
        Level3Koordinat(2, 689).z = -18523

        ' The step from 689 to 690 is dx -350, dz 132, about 374.1 units. From 690 to 691 it drops
        ' to about 135.
        Level3Koordinat(2, 690).x = 517
        Level3Koordinat(2, 690).z = -18391

        ' Point 691 has the highest z of points 689 to 698, -18390, and from 690 to 693 z stays
        ' within 5 units while x falls, so this short run lies along -x. x changes sign between
        ' 692 and 693, in a step of dx -318, dz -1, about 318.0.
        Level3Koordinat(2, 691).x = 382
        Level3Koordinat(2, 691).z = -18390

        Level3Koordinat(2, 692).x = 184
        Level3Koordinat(2, 692).z = -18394

        Level3Koordinat(2, 693).x = -134
        Level3Koordinat(2, 693).z = -18395

        ' From 693 to 696 the steps are about 166.9, 195.5 and 200.9 units, with z falling by 44
        ' to 59 per step, before the two long steps into 697 and 698.
        Level3Koordinat(2, 694).x = -295
        Level3Koordinat(2, 694).z = -18439

        Level3Koordinat(2, 695).x = -482
        Level3Koordinat(2, 695).z = -18496

        Level3Koordinat(2, 696).x = -674
        Level3Koordinat(2, 696).z = -18555

        ' Points 697 and 698 are each more than 400 units from the point before them: about 428.9
        ' (dx -410, dz -126) and 464.5 (dx -441, dz 146).
        Level3Koordinat(2, 697).x = -1084
        Level3Koordinat(2, 697).z = -18681

        Level3Koordinat(2, 698).x = -1525
        Level3Koordinat(2, 698).z = -18535

        ' Point 697 is a local low of z, -18681. From 698 the heading turns from -x towards +z:
        ' 698 to 699 is about 208.2, 699 to 700 about 237.2 and 700 to 701 about 213.8.
        Level3Koordinat(2, 699).x = -1703
        Level3Koordinat(2, 699).z = -18427

        Level3Koordinat(2, 700).x = -1904
        Level3Koordinat(2, 700).z = -18301

        Level3Koordinat(2, 701).x = -2047
        Level3Koordinat(2, 701).z = -18142

        Level3Koordinat(2, 702).x = -2214
        Level3Koordinat(2, 702).z = -17953

        Level3Koordinat(2, 703).x = -2315
        Level3Koordinat(2, 703).z = -17763

        ' Across 701 to 709 dx per step shrinks towards zero while dz grows. The step from 703 to
        ' 704 is dx -126, dz 254, about 283.5, and 705 to 706 is dx -85, dz 356, about 366.0.
        Level3Koordinat(2, 704).x = -2441
        Level3Koordinat(2, 704).z = -17509

        Level3Koordinat(2, 705).x = -2497
        Level3Koordinat(2, 705).z = -17268

        Level3Koordinat(2, 706).x = -2582
        Level3Koordinat(2, 706).z = -16912

        Level3Koordinat(2, 707).x = -2593
        Level3Koordinat(2, 707).z = -16661

        Level3Koordinat(2, 708).x = -2601
        Level3Koordinat(2, 708).z = -16468

        ' The step from 708 to 709 is dx -7, dz 334, about 334.1, and point 709 has the lowest x
        ' of points 700 to 713, -2608. From 709 to 713 x rises by 19 to 27 per step as z climbs.
        Level3Koordinat(2, 709).x = -2608
        Level3Koordinat(2, 709).z = -16134

        Level3Koordinat(2, 710).x = -2588
        Level3Koordinat(2, 710).z = -15928

        Level3Koordinat(2, 711).x = -2569
        Level3Koordinat(2, 711).z = -15740

        Level3Koordinat(2, 712).x = -2546
        Level3Koordinat(2, 712).z = -15544

        Level3Koordinat(2, 713).x = -2519
        Level3Koordinat(2, 713).z = -15301

        ' Point 713 is a local high of x, -2519. The step from 713 to 714 is only dx -80, dz 139,
        ' about 160.4, as the heading turns from +z to -x,+z; 714 to 715 is dx -153, dz 247, about
        ' 290.5.
        Level3Koordinat(2, 714).x = -2599
        Level3Koordinat(2, 714).z = -15162

        Level3Koordinat(2, 715).x = -2752
        Level3Koordinat(2, 715).z = -14915

        Level3Koordinat(2, 716).x = -2874
        Level3Koordinat(2, 716).z = -14771

        ' The step from 716 to 717 is dx -216, dz 232, about 317.0. From 717 to 726 the steps are
        ' about 190 to 206 units, with dx -143 to -158 and dz 118 to 143, a diagonal towards
        ' -x,+z.
        Level3Koordinat(2, 717).x = -3090
        Level3Koordinat(2, 717).z = -14539

        Level3Koordinat(2, 718).x = -3235
        Level3Koordinat(2, 718).z = -14410

        Level3Koordinat(2, 719).x = -3379
        Level3Koordinat(2, 719).z = -14285

        Level3Koordinat(2, 720).x = -3536
        Level3Koordinat(2, 720).z = -14152

        Level3Koordinat(2, 721).x = -3691
        Level3Koordinat(2, 721).z = -14034

        Level3Koordinat(2, 722).x = -3842
        Level3Koordinat(2, 722).z = -13911

        Level3Koordinat(2, 723).x = -4000
        Level3Koordinat(2, 723).z = -13784

        Level3Koordinat(2, 724).x = -4148
        Level3Koordinat(2, 724).z = -13660

        Level3Koordinat(2, 725).x = -4302
        Level3Koordinat(2, 725).z = -13531

        Level3Koordinat(2, 726).x = -4445
        Level3Koordinat(2, 726).z = -13388

        ' The step from 726 to 727 is dx -219, dz 213, about 305.5, and 728 to 729 is dx -151, dz
        ' 223, about 269.3; the step between them is dx -116, dz 171, about 206.6.
        Level3Koordinat(2, 727).x = -4664
        Level3Koordinat(2, 727).z = -13175

        Level3Koordinat(2, 728).x = -4780
        Level3Koordinat(2, 728).z = -13004

        Level3Koordinat(2, 729).x = -4931
        Level3Koordinat(2, 729).z = -12781

        Level3Koordinat(2, 730).x = -4994
        Level3Koordinat(2, 730).z = -12580

        Level3Koordinat(2, 731).x = -5061
        Level3Koordinat(2, 731).z = -12362

        ' Points 731 and 732 share x = -5061 and 733 differs by 1, so 731 to 733 is a short run
        ' parallel to the z axis, with steps of 216 and about 212. The step from 730 to 731 is dx
        ' -67, dz 218, about 228.1.
        Level3Koordinat(2, 732).x = -5061
        Level3Koordinat(2, 732).z = -12146

        Level3Koordinat(2, 733).x = -5060
        Level3Koordinat(2, 733).z = -11934

        ' The step from 733 to 734 is dx 81, dz 410, about 417.9 units.
        Level3Koordinat(2, 734).x = -4979
        Level3Koordinat(2, 734).z = -11524

        Level3Koordinat(2, 735).x = -4925
        Level3Koordinat(2, 735).z = -11325

        Level3Koordinat(2, 736).x = -4870
        Level3Koordinat(2, 736).z = -11136

        Level3Koordinat(2, 737).x = -4820
        Level3Koordinat(2, 737).z = -10949

        ' From 734 to 741 x rises slowly and z rises at every step. The step from 737 to 738 is dx
        ' 77, dz 296, about 305.9, and 739 to 740 is dx 44, dz 271, about 274.5.
        Level3Koordinat(2, 738).x = -4743
        Level3Koordinat(2, 738).z = -10653

        Level3Koordinat(2, 739).x = -4711
        Level3Koordinat(2, 739).z = -10467

        Level3Koordinat(2, 740).x = -4667
        Level3Koordinat(2, 740).z = -10196

        Level3Koordinat(2, 741).x = -4665
        Level3Koordinat(2, 741).z = -10006

        ' Point 741 is a local high of x, -4665. The step from 741 to 742 is dx -1, dz 290, about
        ' 290.0; 742 to 743 is dx -63, dz 251, about 258.8; and 743 to 744 drops to dx -89, dz
        ' 105, about 137.6, as the heading turns towards -x.
        Level3Koordinat(2, 742).x = -4666
        Level3Koordinat(2, 742).z = -9716

        Level3Koordinat(2, 743).x = -4729
        Level3Koordinat(2, 743).z = -9465

        Level3Koordinat(2, 744).x = -4818
        Level3Koordinat(2, 744).z = -9360

        Level3Koordinat(2, 745).x = -4946
        Level3Koordinat(2, 745).z = -9210

        Level3Koordinat(2, 746).x = -5086
        Level3Koordinat(2, 746).z = -9106

        ' From 744 to 751 the heading keeps turning towards -x: 746 to 747 is dx -227, dz 158,
        ' about 276.6, and 748 to 749 is dx -334, dz 125, about 356.6, while 749 to 750 is only
        ' about 174.7.
        Level3Koordinat(2, 747).x = -5313
        Level3Koordinat(2, 747).z = -8948

        Level3Koordinat(2, 748).x = -5486
        Level3Koordinat(2, 748).z = -8875

        Level3Koordinat(2, 749).x = -5820
        Level3Koordinat(2, 749).z = -8750

        Level3Koordinat(2, 750).x = -5994
        Level3Koordinat(2, 750).z = -8734

        ' The step from 750 to 751 is dx -384, dz 34, about 385.5 units.
        Level3Koordinat(2, 751).x = -6378
        Level3Koordinat(2, 751).z = -8700

        ' Point 751 has the highest z of points 740 to 817, -8700. After it z falls at every step
        ' to point 817 and on through points 1 to 12.
        Level3Koordinat(2, 752).x = -6546
        Level3Koordinat(2, 752).z = -8742

        ' The step from 752 to 753 is dx -416, dz -103, about 428.6 units.
        Level3Koordinat(2, 753).x = -6962
        Level3Koordinat(2, 753).z = -8845

        Level3Koordinat(2, 754).x = -7110
        Level3Koordinat(2, 754).z = -8941

        Level3Koordinat(2, 755).x = -7272
        Level3Koordinat(2, 755).z = -9052

        Level3Koordinat(2, 756).x = -7437
        Level3Koordinat(2, 756).z = -9164

        Level3Koordinat(2, 757).x = -7591
        Level3Koordinat(2, 757).z = -9270

        ' From 753 to 757 the steps are about 176 to 199 units heading -x,-z. Then 757 to 758 is
        ' dx -225, dz -167, about 280.2, 758 to 759 about 335.9 and 759 to 760 about 344.4, as the
        ' heading turns towards -z.
        Level3Koordinat(2, 758).x = -7816
        Level3Koordinat(2, 758).z = -9437

        Level3Koordinat(2, 759).x = -8050
        Level3Koordinat(2, 759).z = -9678

        Level3Koordinat(2, 760).x = -8221
        Level3Koordinat(2, 760).z = -9977

        ' The step from 760 to 761 is dx -85, dz -364, about 373.8 units.
        Level3Koordinat(2, 761).x = -8306
        Level3Koordinat(2, 761).z = -10341

        ' Point 761 has the lowest x of points 740 to 817, -8306. From 761 to 762 x rises by 16,
        ' 762 to 763 is dx 34, dz -300, about 301.9, and x keeps rising up to point 783.
        Level3Koordinat(2, 762).x = -8290
        Level3Koordinat(2, 762).z = -10521

        Level3Koordinat(2, 763).x = -8256
        Level3Koordinat(2, 763).z = -10821

        Level3Koordinat(2, 764).x = -8196
        Level3Koordinat(2, 764).z = -10976

        Level3Koordinat(2, 765).x = -8121
        Level3Koordinat(2, 765).z = -11157

        Level3Koordinat(2, 766).x = -8026
        Level3Koordinat(2, 766).z = -11387

        Level3Koordinat(2, 767).x = -7924
        Level3Koordinat(2, 767).z = -11545

        ' From 765 to 773 the steps have dx 95 to 111 and dz -158 to -230. Most are about 188 to
        ' 200 units; 765 to 766 is longer, about 248.8.
        Level3Koordinat(2, 768).x = -7820
        Level3Koordinat(2, 768).z = -11703

        Level3Koordinat(2, 769).x = -7709
        Level3Koordinat(2, 769).z = -11865

        Level3Koordinat(2, 770).x = -7599
        Level3Koordinat(2, 770).z = -12032

        Level3Koordinat(2, 771).x = -7493
        Level3Koordinat(2, 771).z = -12198

        Level3Koordinat(2, 772).x = -7390
        Level3Koordinat(2, 772).z = -12367

        Level3Koordinat(2, 773).x = -7284
        Level3Koordinat(2, 773).z = -12533

        ' The step from 773 to 774 is dx 188, dz -308, about 360.8, and 776 to 777 is dx 137, dz
        ' -349, about 374.9; the steps between them are about 198.9 and 194.6.
        Level3Koordinat(2, 774).x = -7096
        Level3Koordinat(2, 774).z = -12841

        Level3Koordinat(2, 775).x = -7023
        Level3Koordinat(2, 775).z = -13026

        Level3Koordinat(2, 776).x = -6949
        Level3Koordinat(2, 776).z = -13206

        Level3Koordinat(2, 777).x = -6812
        Level3Koordinat(2, 777).z = -13555

        Level3Koordinat(2, 778).x = -6766
        Level3Koordinat(2, 778).z = -13756

        Level3Koordinat(2, 779).x = -6726
        Level3Koordinat(2, 779).z = -13949

        ' The step from 779 to 780 is dx 62, dz -293, about 299.5. Point 783 has the highest x of
        ' points 761 to 817, -6627; the step into it is dx 10, dz -232, about 232.2, and after it
        ' x falls by a few units per step.
        Level3Koordinat(2, 780).x = -6664
        Level3Koordinat(2, 780).z = -14242

        Level3Koordinat(2, 781).x = -6650
        Level3Koordinat(2, 781).z = -14446

        Level3Koordinat(2, 782).x = -6637
        Level3Koordinat(2, 782).z = -14646

        Level3Koordinat(2, 783).x = -6627
        Level3Koordinat(2, 783).z = -14878

        Level3Koordinat(2, 784).x = -6636
        Level3Koordinat(2, 784).z = -15074

        Level3Koordinat(2, 785).x = -6647
        Level3Koordinat(2, 785).z = -15281

        Level3Koordinat(2, 786).x = -6663
        Level3Koordinat(2, 786).z = -15454

        Level3Koordinat(2, 787).x = -6686
        Level3Koordinat(2, 787).z = -15651

        Level3Koordinat(2, 788).x = -6715
        Level3Koordinat(2, 788).z = -15845

        Level3Koordinat(2, 789).x = -6749
        Level3Koordinat(2, 789).z = -16045

        Level3Koordinat(2, 790).x = -6785
        Level3Koordinat(2, 790).z = -16238

        Level3Koordinat(2, 791).x = -6822
        Level3Koordinat(2, 791).z = -16433

        Level3Koordinat(2, 792).x = -6849
        Level3Koordinat(2, 792).z = -16625

        Level3Koordinat(2, 793).x = -6876
        Level3Koordinat(2, 793).z = -16823

        Level3Koordinat(2, 794).x = -6898
        Level3Koordinat(2, 794).z = -17017

        Level3Koordinat(2, 795).x = -6917
        Level3Koordinat(2, 795).z = -17208

        Level3Koordinat(2, 796).x = -6934
        Level3Koordinat(2, 796).z = -17407

        Level3Koordinat(2, 797).x = -6949
        Level3Koordinat(2, 797).z = -17601

        Level3Koordinat(2, 798).x = -6959
        Level3Koordinat(2, 798).z = -17796

        ' From 783 to 807 x changes by at most 37 per step and drifts down to -7000 at point 807,
        ' the lowest x of points 784 to 817, while z falls by 173 to 207 per step, so the run lies
        ' close to -z.
        Level3Koordinat(2, 799).x = -6967
        Level3Koordinat(2, 799).z = -17993

        Level3Koordinat(2, 800).x = -6975
        Level3Koordinat(2, 800).z = -18190

        Level3Koordinat(2, 801).x = -6984
        Level3Koordinat(2, 801).z = -18385

        Level3Koordinat(2, 802).x = -6993
        Level3Koordinat(2, 802).z = -18584

        Level3Koordinat(2, 803).x = -6995
        Level3Koordinat(2, 803).z = -18783

        Level3Koordinat(2, 804).x = -6996
        Level3Koordinat(2, 804).z = -18972

        Level3Koordinat(2, 805).x = -6995
        Level3Koordinat(2, 805).z = -19173

        Level3Koordinat(2, 806).x = -6999
        Level3Koordinat(2, 806).z = -19363

        Level3Koordinat(2, 807).x = -7000
        Level3Koordinat(2, 807).z = -19566

        ' From 807 to 817 x rises at every step, by 6 to 46. The step from 810 to 811 is dx 11, dz
        ' -313, about 313.2, and 814 to 815 is dx 30, dz -255, about 256.8.
        Level3Koordinat(2, 808).x = -6994
        Level3Koordinat(2, 808).z = -19762

        Level3Koordinat(2, 809).x = -6982
        Level3Koordinat(2, 809).z = -19955

        Level3Koordinat(2, 810).x = -6973
        Level3Koordinat(2, 810).z = -20153

        Level3Koordinat(2, 811).x = -6962
        Level3Koordinat(2, 811).z = -20466

        Level3Koordinat(2, 812).x = -6944
        Level3Koordinat(2, 812).z = -20663

        Level3Koordinat(2, 813).x = -6921
        Level3Koordinat(2, 813).z = -20860

        Level3Koordinat(2, 814).x = -6898
        Level3Koordinat(2, 814).z = -21047

        Level3Koordinat(2, 815).x = -6868
        Level3Koordinat(2, 815).z = -21302

        Level3Koordinat(2, 816).x = -6829
        Level3Koordinat(2, 816).z = -21485

        ' The last two steps, 815 to 816 and 816 to 817, are about 187.1 and 193.5 units. These
        ' are the last writes, so once the call returns, every index from 1 to 817 of row 2 holds
        ' a value from this table.
        Level3Koordinat(2, 817).x = -6783
        Level3Koordinat(2, 817).z = -21673

    End Sub


End Module
