Partial Module modLevel1Koordinat

    ''' <summary>
    ''' Fills the second driving line of level 2 with 545 ground-plane points, one pair of x and z
    ''' per index. The second index is the order along the line, from 1 to 545 with no gaps. It is
    ''' 1-based here, so slot 0 is never written. Only first index 2 is touched, so other lines in
    ''' the same array keep whatever they hold. Every assignment is a fixed constant, so calling
    ''' this again rewrites the same values and changes nothing else. No y is written, so height has
    ''' to come from somewhere other than these pairs. The array must already be allocated with
    ''' upper bounds of at least 2 and 545 before this runs. Otherwise the first assignment throws
    ''' IndexOutOfRangeException, and a Nothing array throws NullReferenceException.
    ''' </summary>
    Public Sub Level2_Line2_Koordinat()

        ' Point 1 lies about 197 units past point 545 ((-9962, -13200) to (-9972, -13003): dx -10,
        ' dz 197), the same spacing as the rest of the line. The list therefore reads as a closed
        ' loop, and the end joins back to the start without a jump. Moving this point or point 545
        ' changes that closing gap too.
        Level2Koordinat(2, 1).x = -9972
        Level2Koordinat(2, 1).z = -13003

        ' Most neighbouring points are about 175 to 210 units apart. Here the step is dx -3, dz
        ' 198, so about 198. Inserting a point means renumbering every later index and keeping the
        ' new gaps near that size; swapping two indices reverses a segment.
        Level2Koordinat(2, 2).x = -9975
        Level2Koordinat(2, 2).z = -12805

        ' Points 3 and 4 hold the smallest x on this line, -9977. Across all 545 points, x stays
        ' within -9977 to 8754 and z within -17074 to 18482. Every value therefore fits a 16-bit
        ' signed field as well as a Single. Whole numbers of this size convert to Single exactly.
        Level2Koordinat(2, 3).x = -9977
        Level2Koordinat(2, 3).z = -12608

        ' Point 3 to 4 is dx 0, dz 198, exactly along +z. From point 4 x rises again at every step
        ' (-9975, -9970, -9961 and on to -9713 at point 16), so this is where the line starts to
        ' lean toward +x. The x range quoted above spans 8754 - (-9977) = 18731 units and the z
        ' range 18482 - (-17074) = 35556, almost twice as much in z.
        Level2Koordinat(2, 4).x = -9977
        Level2Koordinat(2, 4).z = -12410

        ' Read in index order, with x to the right and z upward, the line runs up the left side
        ' from point 1, across the top toward +x past point 193, down the right past point 278 and
        ' back along the bottom to point 545, which is clockwise. Reversing the index order would
        ' reverse that direction.
        Level2Koordinat(2, 5).x = -9975
        Level2Koordinat(2, 5).z = -12213

        Level2Koordinat(2, 6).x = -9970
        Level2Koordinat(2, 6).z = -12015

        Level2Koordinat(2, 7).x = -9961
        Level2Koordinat(2, 7).z = -11818

        Level2Koordinat(2, 8).x = -9946
        Level2Koordinat(2, 8).z = -11620

        Level2Koordinat(2, 9).x = -9923
        Level2Koordinat(2, 9).z = -11422

        ' Between points 7 and 12 the x step grows from 15 (7 to 8) to 49 (11 to 12) while dz
        ' stays between 192 and 198, a gentle curve toward +x. For example, 9 to 10 is dx 31, dz
        ' 196, about 198.4 units.
        Level2Koordinat(2, 10).x = -9892
        Level2Koordinat(2, 10).z = -11226

        Level2Koordinat(2, 11).x = -9850
        Level2Koordinat(2, 11).z = -11030

        Level2Koordinat(2, 12).x = -9801
        Level2Koordinat(2, 12).z = -10838

        Level2Koordinat(2, 13).x = -9756
        Level2Koordinat(2, 13).z = -10650

        Level2Koordinat(2, 14).x = -9729
        Level2Koordinat(2, 14).z = -10457

        Level2Koordinat(2, 15).x = -9715
        Level2Koordinat(2, 15).z = -10264

        ' Point 16 holds the largest x of the opening stretch, -9713. x then falls for four points
        ' to -9823 at point 20 before rising again, so points 16 to 21 form a shallow S. Point 15
        ' to 16 is dx 2, dz 195, almost straight along +z.
        Level2Koordinat(2, 16).x = -9713
        Level2Koordinat(2, 16).z = -10069

        Level2Koordinat(2, 17).x = -9722
        Level2Koordinat(2, 17).z = -9874

        Level2Koordinat(2, 18).x = -9752
        Level2Koordinat(2, 18).z = -9688

        Level2Koordinat(2, 19).x = -9792
        Level2Koordinat(2, 19).z = -9505

        ' Point 20 is the turning point of that S. 19 to 20 is dx -31, dz 208, about 210.3 units,
        ' and 20 to 21 is dx 28, dz 207, about 208.9. Each index is shared by the segment before
        ' it and the one after it, so moving point 20 in x changes both segments at once.
        Level2Koordinat(2, 20).x = -9823
        Level2Koordinat(2, 20).z = -9297

        Level2Koordinat(2, 21).x = -9795
        Level2Koordinat(2, 21).z = -9090

        Level2Koordinat(2, 22).x = -9725
        Level2Koordinat(2, 22).z = -8890

        Level2Koordinat(2, 23).x = -9617
        Level2Koordinat(2, 23).z = -8716

        Level2Koordinat(2, 24).x = -9487
        Level2Koordinat(2, 24).z = -8561

        Level2Koordinat(2, 25).x = -9346
        Level2Koordinat(2, 25).z = -8419

        ' Points 22 to 26 turn the heading from +z toward +x. The steps are dx 108 with dz 174,
        ' then 130 with 155, 141 with 142 and 149 with 132. So 24 to 25 is close to 45 degrees,
        ' and 25 to 26 is the first step on the line with more x than z. From point 26 the turn
        ' reverses.
        Level2Koordinat(2, 26).x = -9197
        Level2Koordinat(2, 26).z = -8287

        Level2Koordinat(2, 27).x = -9090
        Level2Koordinat(2, 27).z = -8143

        Level2Koordinat(2, 28).x = -9022
        Level2Koordinat(2, 28).z = -7978

        Level2Koordinat(2, 29).x = -8994
        Level2Koordinat(2, 29).z = -7803

        ' The reversal runs until 29 to 30, dx 1, dz 201, which heads almost exactly along +z. x
        ' then drops to -9027 at point 32 and climbs again from point 33; 32 to 33 is dx 55, dz
        ' 191, about 198.8 units.
        Level2Koordinat(2, 30).x = -8993
        Level2Koordinat(2, 30).z = -7602

        Level2Koordinat(2, 31).x = -9012
        Level2Koordinat(2, 31).z = -7411

        Level2Koordinat(2, 32).x = -9027
        Level2Koordinat(2, 32).z = -7203

        Level2Koordinat(2, 33).x = -8972
        Level2Koordinat(2, 33).z = -7012

        Level2Koordinat(2, 34).x = -8905
        Level2Koordinat(2, 34).z = -6818

        Level2Koordinat(2, 35).x = -8836
        Level2Koordinat(2, 35).z = -6624

        Level2Koordinat(2, 36).x = -8709
        Level2Koordinat(2, 36).z = -6461

        Level2Koordinat(2, 37).x = -8578
        Level2Koordinat(2, 37).z = -6313

        Level2Koordinat(2, 38).x = -8475
        Level2Koordinat(2, 38).z = -6163

        Level2Koordinat(2, 39).x = -8405
        Level2Koordinat(2, 39).z = -5982

        Level2Koordinat(2, 40).x = -8373
        Level2Koordinat(2, 40).z = -5799

        ' Point 41 holds a local maximum of x, -8370, reached by a step of dx 3, dz 189 from point
        ' 40. From here x falls steadily for twelve points to -8872, so the line drifts toward -x
        ' while still heading mainly +z.
        Level2Koordinat(2, 41).x = -8370
        Level2Koordinat(2, 41).z = -5610

        Level2Koordinat(2, 42).x = -8391
        Level2Koordinat(2, 42).z = -5421

        Level2Koordinat(2, 43).x = -8435
        Level2Koordinat(2, 43).z = -5221

        Level2Koordinat(2, 44).x = -8485
        Level2Koordinat(2, 44).z = -5042

        Level2Koordinat(2, 45).x = -8542
        Level2Koordinat(2, 45).z = -4856

        Level2Koordinat(2, 46).x = -8593
        Level2Koordinat(2, 46).z = -4670

        Level2Koordinat(2, 47).x = -8647
        Level2Koordinat(2, 47).z = -4477

        Level2Koordinat(2, 48).x = -8696
        Level2Koordinat(2, 48).z = -4288

        Level2Koordinat(2, 49).x = -8744
        Level2Koordinat(2, 49).z = -4089

        Level2Koordinat(2, 50).x = -8786
        Level2Koordinat(2, 50).z = -3901

        Level2Koordinat(2, 51).x = -8823
        Level2Koordinat(2, 51).z = -3709

        Level2Koordinat(2, 52).x = -8853
        Level2Koordinat(2, 52).z = -3512

        ' Points 53 and 54 share x -8872, so 53 to 54 (dz 192) runs exactly along +z and ends that
        ' drift. The step into point 53 is dx -19, dz 209, about 209.9 units. After point 54, x
        ' rises at every step for twelve points to -8181 at point 66.
        Level2Koordinat(2, 53).x = -8872
        Level2Koordinat(2, 53).z = -3303

        Level2Koordinat(2, 54).x = -8872
        Level2Koordinat(2, 54).z = -3111

        Level2Koordinat(2, 55).x = -8844
        Level2Koordinat(2, 55).z = -2905

        Level2Koordinat(2, 56).x = -8787
        Level2Koordinat(2, 56).z = -2713

        Level2Koordinat(2, 57).x = -8719
        Level2Koordinat(2, 57).z = -2526

        Level2Koordinat(2, 58).x = -8644
        Level2Koordinat(2, 58).z = -2339

        Level2Koordinat(2, 59).x = -8570
        Level2Koordinat(2, 59).z = -2161

        Level2Koordinat(2, 60).x = -8496
        Level2Koordinat(2, 60).z = -1982

        Level2Koordinat(2, 61).x = -8420
        Level2Koordinat(2, 61).z = -1794

        Level2Koordinat(2, 62).x = -8352
        Level2Koordinat(2, 62).z = -1618

        Level2Koordinat(2, 63).x = -8289
        Level2Koordinat(2, 63).z = -1425

        Level2Koordinat(2, 64).x = -8239
        Level2Koordinat(2, 64).z = -1248

        Level2Koordinat(2, 65).x = -8200
        Level2Koordinat(2, 65).z = -1060

        Level2Koordinat(2, 66).x = -8181
        Level2Koordinat(2, 66).z = -879

        ' Point 66 is where that rise stops. 65 to 66 is dx 19, dz 181, and from 66 to 67 (dx -66,
        ' dz 173) the steps lean ever more toward -x. They reach dx -183 with dz only 87 on 71 to
        ' 72, a step of about 202.6 units.
        Level2Koordinat(2, 67).x = -8247
        Level2Koordinat(2, 67).z = -706

        Level2Koordinat(2, 68).x = -8360
        Level2Koordinat(2, 68).z = -551

        Level2Koordinat(2, 69).x = -8500
        Level2Koordinat(2, 69).z = -421

        Level2Koordinat(2, 70).x = -8649
        Level2Koordinat(2, 70).z = -307

        Level2Koordinat(2, 71).x = -8815
        Level2Koordinat(2, 71).z = -211

        Level2Koordinat(2, 72).x = -8998
        Level2Koordinat(2, 72).z = -124

        ' z crosses from negative to positive between points 72 and 73 (-124 to 50) while x keeps
        ' falling.
        Level2Koordinat(2, 73).x = -9130
        Level2Koordinat(2, 73).z = 50

        Level2Koordinat(2, 74).x = -9219
        Level2Koordinat(2, 74).z = 234

        Level2Koordinat(2, 75).x = -9274
        Level2Koordinat(2, 75).z = 434

        ' Point 76 holds a local minimum of x, -9292, between 75 to 76 (dx -18, dz 208) and 76 to
        ' 77 (dx 17, dz 195). It ends the fall in x that began at point 66, and the line heads
        ' back toward +x while still going +z.
        Level2Koordinat(2, 76).x = -9292
        Level2Koordinat(2, 76).z = 642

        Level2Koordinat(2, 77).x = -9275
        Level2Koordinat(2, 77).z = 837

        Level2Koordinat(2, 78).x = -9214
        Level2Koordinat(2, 78).z = 1057

        ' Spacing is uneven around point 78. 77 to 78 is dx 61, dz 220, about 228.3 units, and 78
        ' to 79 is dx 67, dz 155, about 168.9. 79 to 80 is back to about 196.7 (dx 77, dz 181).
        Level2Koordinat(2, 79).x = -9147
        Level2Koordinat(2, 79).z = 1212

        Level2Koordinat(2, 80).x = -9070
        Level2Koordinat(2, 80).z = 1393

        Level2Koordinat(2, 81).x = -8994
        Level2Koordinat(2, 81).z = 1576

        Level2Koordinat(2, 82).x = -8925
        Level2Koordinat(2, 82).z = 1762

        Level2Koordinat(2, 83).x = -8866
        Level2Koordinat(2, 83).z = 1947

        Level2Koordinat(2, 84).x = -8817
        Level2Koordinat(2, 84).z = 2132

        Level2Koordinat(2, 85).x = -8782
        Level2Koordinat(2, 85).z = 2322

        Level2Koordinat(2, 86).x = -8769
        Level2Koordinat(2, 86).z = 2514

        ' Point 87 holds a local maximum of x, -8768, only 1 above point 86. 86 to 87 is dx 1, dz
        ' 191, so this step runs almost exactly along +z. From here x falls at every step until
        ' point 93.
        Level2Koordinat(2, 87).x = -8768
        Level2Koordinat(2, 87).z = 2705

        Level2Koordinat(2, 88).x = -8779
        Level2Koordinat(2, 88).z = 2905

        Level2Koordinat(2, 89).x = -8802
        Level2Koordinat(2, 89).z = 3095

        Level2Koordinat(2, 90).x = -8823
        Level2Koordinat(2, 90).z = 3284

        Level2Koordinat(2, 91).x = -8858
        Level2Koordinat(2, 91).z = 3476

        Level2Koordinat(2, 92).x = -8892
        Level2Koordinat(2, 92).z = 3677

        Level2Koordinat(2, 93).x = -8907
        Level2Koordinat(2, 93).z = 3877

        ' Point 93 to 94 is dx 50, dz 233, about 238 units. The heading then swings toward +x over
        ' the next few points.
        Level2Koordinat(2, 94).x = -8857
        Level2Koordinat(2, 94).z = 4110

        Level2Koordinat(2, 95).x = -8744
        Level2Koordinat(2, 95).z = 4259

        Level2Koordinat(2, 96).x = -8587
        Level2Koordinat(2, 96).z = 4396

        Level2Koordinat(2, 97).x = -8436
        Level2Koordinat(2, 97).z = 4520

        Level2Koordinat(2, 98).x = -8301
        Level2Koordinat(2, 98).z = 4650

        Level2Koordinat(2, 99).x = -8182
        Level2Koordinat(2, 99).z = 4793

        ' Point 100 holds a local maximum of x, -8118. 99 to 100 is dx 64, dz 178, about 189.2
        ' units, and 100 to 101 is dx -2, dz 167, about 167, one of the shorter steps in this
        ' stretch.
        Level2Koordinat(2, 100).x = -8118
        Level2Koordinat(2, 100).z = 4971

        Level2Koordinat(2, 101).x = -8120
        Level2Koordinat(2, 101).z = 5138

        Level2Koordinat(2, 102).x = -8151
        Level2Koordinat(2, 102).z = 5338

        Level2Koordinat(2, 103).x = -8193
        Level2Koordinat(2, 103).z = 5531

        Level2Koordinat(2, 104).x = -8220
        Level2Koordinat(2, 104).z = 5726

        ' Point 105 holds a local minimum of x, -8230. The step after it, 105 to 106, is dx 43, dz
        ' 214, about 218.3 units, longer than either neighbour. It leads into a swing toward +x
        ' whose largest x step is 121 (107 to 108).
        Level2Koordinat(2, 105).x = -8230
        Level2Koordinat(2, 105).z = 5925

        Level2Koordinat(2, 106).x = -8187
        Level2Koordinat(2, 106).z = 6139

        Level2Koordinat(2, 107).x = -8097
        Level2Koordinat(2, 107).z = 6322

        Level2Koordinat(2, 108).x = -7976
        Level2Koordinat(2, 108).z = 6486

        Level2Koordinat(2, 109).x = -7867
        Level2Koordinat(2, 109).z = 6640

        Level2Koordinat(2, 110).x = -7764
        Level2Koordinat(2, 110).z = 6803

        Level2Koordinat(2, 111).x = -7690
        Level2Koordinat(2, 111).z = 6977

        Level2Koordinat(2, 112).x = -7641
        Level2Koordinat(2, 112).z = 7159

        Level2Koordinat(2, 113).x = -7605
        Level2Koordinat(2, 113).z = 7347

        Level2Koordinat(2, 114).x = -7588
        Level2Koordinat(2, 114).z = 7541

        ' From point 113 to 121 the line runs close to +z, with x rising by 9 to 28 per step; for
        ' example, 114 to 115 is dx 12, dz 200. Each step in this run is between about 193 and 201
        ' units long.
        Level2Koordinat(2, 115).x = -7576
        Level2Koordinat(2, 115).z = 7741

        Level2Koordinat(2, 116).x = -7567
        Level2Koordinat(2, 116).z = 7938

        Level2Koordinat(2, 117).x = -7553
        Level2Koordinat(2, 117).z = 8131

        Level2Koordinat(2, 118).x = -7542
        Level2Koordinat(2, 118).z = 8328

        Level2Koordinat(2, 119).x = -7527
        Level2Koordinat(2, 119).z = 8525

        Level2Koordinat(2, 120).x = -7506
        Level2Koordinat(2, 120).z = 8723

        Level2Koordinat(2, 121).x = -7478
        Level2Koordinat(2, 121).z = 8920

        Level2Koordinat(2, 122).x = -7441
        Level2Koordinat(2, 122).z = 9115

        Level2Koordinat(2, 123).x = -7395
        Level2Koordinat(2, 123).z = 9309

        Level2Koordinat(2, 124).x = -7337
        Level2Koordinat(2, 124).z = 9500

        Level2Koordinat(2, 125).x = -7268
        Level2Koordinat(2, 125).z = 9688

        Level2Koordinat(2, 126).x = -7186
        Level2Koordinat(2, 126).z = 9870

        Level2Koordinat(2, 127).x = -7088
        Level2Koordinat(2, 127).z = 10051

        Level2Koordinat(2, 128).x = -6986
        Level2Koordinat(2, 128).z = 10217

        Level2Koordinat(2, 129).x = -6876
        Level2Koordinat(2, 129).z = 10380

        Level2Koordinat(2, 130).x = -6767
        Level2Koordinat(2, 130).z = 10543

        Level2Koordinat(2, 131).x = -6666
        Level2Koordinat(2, 131).z = 10712

        Level2Koordinat(2, 132).x = -6571
        Level2Koordinat(2, 132).z = 10878

        Level2Koordinat(2, 133).x = -6481
        Level2Koordinat(2, 133).z = 11025

        ' Spacing jumps around point 133. 132 to 133 is dx 90, dz 147, about 172.4 units, then 133
        ' to 134 is dx 87, dz 196, about 214.4. Points 127 to 132 keep a steadier step of dx 95 to
        ' 110 with dz 163 to 169.
        Level2Koordinat(2, 134).x = -6394
        Level2Koordinat(2, 134).z = 11221

        Level2Koordinat(2, 135).x = -6335
        Level2Koordinat(2, 135).z = 11402

        ' Point 136 holds a local maximum of x, -6321. 135 to 136 is dx 14, dz 184, and 136 to 137
        ' is dx -37, dz 184, so the line turns from +x back toward -x with the same z advance on
        ' both sides.
        Level2Koordinat(2, 136).x = -6321
        Level2Koordinat(2, 136).z = 11586

        Level2Koordinat(2, 137).x = -6358
        Level2Koordinat(2, 137).z = 11770

        Level2Koordinat(2, 138).x = -6428
        Level2Koordinat(2, 138).z = 11944

        Level2Koordinat(2, 139).x = -6508
        Level2Koordinat(2, 139).z = 12118

        Level2Koordinat(2, 140).x = -6598
        Level2Koordinat(2, 140).z = 12289

        Level2Koordinat(2, 141).x = -6689
        Level2Koordinat(2, 141).z = 12471

        Level2Koordinat(2, 142).x = -6769
        Level2Koordinat(2, 142).z = 12654

        Level2Koordinat(2, 143).x = -6835
        Level2Koordinat(2, 143).z = 12845

        Level2Koordinat(2, 144).x = -6878
        Level2Koordinat(2, 144).z = 13046

        ' Point 145 holds a local minimum of x, -6887, where that -x swing ends. 144 to 145 is dx
        ' -9, dz 205, and 145 to 146 is dx 41, dz 207, about 211.0 units.
        Level2Koordinat(2, 145).x = -6887
        Level2Koordinat(2, 145).z = 13251

        Level2Koordinat(2, 146).x = -6846
        Level2Koordinat(2, 146).z = 13458

        Level2Koordinat(2, 147).x = -6769
        Level2Koordinat(2, 147).z = 13644

        Level2Koordinat(2, 148).x = -6671
        Level2Koordinat(2, 148).z = 13820

        Level2Koordinat(2, 149).x = -6557
        Level2Koordinat(2, 149).z = 13985

        Level2Koordinat(2, 150).x = -6442
        Level2Koordinat(2, 150).z = 14147

        Level2Koordinat(2, 151).x = -6317
        Level2Koordinat(2, 151).z = 14294

        Level2Koordinat(2, 152).x = -6196
        Level2Koordinat(2, 152).z = 14448

        Level2Koordinat(2, 153).x = -6108
        Level2Koordinat(2, 153).z = 14611

        Level2Koordinat(2, 154).x = -6041
        Level2Koordinat(2, 154).z = 14792

        Level2Koordinat(2, 155).x = -5992
        Level2Koordinat(2, 155).z = 14981

        Level2Koordinat(2, 156).x = -5942
        Level2Koordinat(2, 156).z = 15177

        Level2Koordinat(2, 157).x = -5889
        Level2Koordinat(2, 157).z = 15350

        Level2Koordinat(2, 158).x = -5803
        Level2Koordinat(2, 158).z = 15548

        Level2Koordinat(2, 159).x = -5698
        Level2Koordinat(2, 159).z = 15719

        ' Points 159 to 163 turn the heading from +z to +x. 159 to 160 is dx 135, dz 156; 160 to
        ' 161 is dx 187, dz 110; 161 to 162 is dx 192, dz 67; 162 to 163 is dx 207, dz 41, about
        ' 211.0 units.
        Level2Koordinat(2, 160).x = -5563
        Level2Koordinat(2, 160).z = 15875

        Level2Koordinat(2, 161).x = -5376
        Level2Koordinat(2, 161).z = 15985

        Level2Koordinat(2, 162).x = -5184
        Level2Koordinat(2, 162).z = 16052

        ' Points 163 to 165 hold z at 16093, 16092 and 16090 while x rises by about 197 per step,
        ' a short run almost exactly along +x.
        Level2Koordinat(2, 163).x = -4977
        Level2Koordinat(2, 163).z = 16093

        Level2Koordinat(2, 164).x = -4780
        Level2Koordinat(2, 164).z = 16092

        Level2Koordinat(2, 165).x = -4581
        Level2Koordinat(2, 165).z = 16090

        Level2Koordinat(2, 166).x = -4380
        Level2Koordinat(2, 166).z = 16069

        Level2Koordinat(2, 167).x = -4183
        Level2Koordinat(2, 167).z = 16026

        ' Point 168 holds a local minimum of z, 15996. The steps on either side nearly mirror each
        ' other: 167 to 168 is dx 180, dz -30, about 182.5 units, and 168 to 169 is dx 175, dz 29,
        ' about 177.4.
        Level2Koordinat(2, 168).x = -4003
        Level2Koordinat(2, 168).z = 15996

        Level2Koordinat(2, 169).x = -3828
        Level2Koordinat(2, 169).z = 16025

        Level2Koordinat(2, 170).x = -3643
        Level2Koordinat(2, 170).z = 16090

        Level2Koordinat(2, 171).x = -3465
        Level2Koordinat(2, 171).z = 16171

        ' Points 172 to 181 form a straight run. Each step is close to dx +181, dz +77 (172 to 173
        ' gives sqrt(181² + 78²), about 197). Keeping these increments equal keeps the run
        ' straight.
        Level2Koordinat(2, 172).x = -3283
        Level2Koordinat(2, 172).z = 16247

        Level2Koordinat(2, 173).x = -3102
        Level2Koordinat(2, 173).z = 16325

        Level2Koordinat(2, 174).x = -2921
        Level2Koordinat(2, 174).z = 16402

        Level2Koordinat(2, 175).x = -2740
        Level2Koordinat(2, 175).z = 16479

        Level2Koordinat(2, 176).x = -2560
        Level2Koordinat(2, 176).z = 16560

        Level2Koordinat(2, 177).x = -2379
        Level2Koordinat(2, 177).z = 16637

        Level2Koordinat(2, 178).x = -2198
        Level2Koordinat(2, 178).z = 16715

        Level2Koordinat(2, 179).x = -2017
        Level2Koordinat(2, 179).z = 16792

        Level2Koordinat(2, 180).x = -1836
        Level2Koordinat(2, 180).z = 16869

        Level2Koordinat(2, 181).x = -1649
        Level2Koordinat(2, 181).z = 16945

        ' The straight run ends at point 181. 180 to 181 is dx 187, dz 76, about 201.9 units, and
        ' 181 to 182 is dx 116, dz 123, about 169.1, which turns the heading to roughly halfway
        ' between +x and +z. The steps from 181 to 188 keep that mixed heading, with dx 113 to 131
        ' and dz 123 to 164.
        Level2Koordinat(2, 182).x = -1533
        Level2Koordinat(2, 182).z = 17068

        Level2Koordinat(2, 183).x = -1402
        Level2Koordinat(2, 183).z = 17213

        Level2Koordinat(2, 184).x = -1276
        Level2Koordinat(2, 184).z = 17362

        Level2Koordinat(2, 185).x = -1154
        Level2Koordinat(2, 185).z = 17515

        Level2Koordinat(2, 186).x = -1038
        Level2Koordinat(2, 186).z = 17679

        Level2Koordinat(2, 187).x = -925
        Level2Koordinat(2, 187).z = 17839

        Level2Koordinat(2, 188).x = -803
        Level2Koordinat(2, 188).z = 17993

        Level2Koordinat(2, 189).x = -641
        Level2Koordinat(2, 189).z = 18179

        ' Uneven spacing: 188 to 189 is dx 162, dz 186, about 247 units, then 189 to 190 is dx
        ' 131, dz 98, about 164.
        Level2Koordinat(2, 190).x = -510
        Level2Koordinat(2, 190).z = 18277

        Level2Koordinat(2, 191).x = -338
        Level2Koordinat(2, 191).z = 18377

        Level2Koordinat(2, 192).x = -143
        Level2Koordinat(2, 192).z = 18452

        ' x changes sign between points 192 and 193. Point 193 holds the largest z on this line,
        ' 18482, and z falls from here on.
        Level2Koordinat(2, 193).x = 61
        Level2Koordinat(2, 193).z = 18482

        Level2Koordinat(2, 194).x = 265
        Level2Koordinat(2, 194).z = 18475

        Level2Koordinat(2, 195).x = 465
        Level2Koordinat(2, 195).z = 18434

        Level2Koordinat(2, 196).x = 656
        Level2Koordinat(2, 196).z = 18362

        Level2Koordinat(2, 197).x = 834
        Level2Koordinat(2, 197).z = 18264

        Level2Koordinat(2, 198).x = 997
        Level2Koordinat(2, 198).z = 18144

        Level2Koordinat(2, 199).x = 1143
        Level2Koordinat(2, 199).z = 18006

        ' After the top at point 193 the heading turns from +x to -z. 199 to 200 is dx 139, dz
        ' -142, and 200 to 201 is dx 132, dz -149, so the 45-degree direction is crossed between
        ' them. 200 to 201 is about 199.1 units.
        Level2Koordinat(2, 200).x = 1282
        Level2Koordinat(2, 200).z = 17864

        Level2Koordinat(2, 201).x = 1414
        Level2Koordinat(2, 201).z = 17715

        Level2Koordinat(2, 202).x = 1530
        Level2Koordinat(2, 202).z = 17555

        Level2Koordinat(2, 203).x = 1653
        Level2Koordinat(2, 203).z = 17400

        Level2Koordinat(2, 204).x = 1773
        Level2Koordinat(2, 204).z = 17243

        Level2Koordinat(2, 205).x = 1891
        Level2Koordinat(2, 205).z = 17081

        Level2Koordinat(2, 206).x = 2003
        Level2Koordinat(2, 206).z = 16914

        ' The heading jumps back toward +x here. 205 to 206 is dx 112, dz -167, while 206 to 207
        ' is dx 162, dz -107, about 194.1 units. From 208 to 215 the steps settle at dx 179 to 186
        ' and dz -69 to -78.
        Level2Koordinat(2, 207).x = 2165
        Level2Koordinat(2, 207).z = 16807

        Level2Koordinat(2, 208).x = 2331
        Level2Koordinat(2, 208).z = 16699

        Level2Koordinat(2, 209).x = 2511
        Level2Koordinat(2, 209).z = 16627

        Level2Koordinat(2, 210).x = 2690
        Level2Koordinat(2, 210).z = 16549

        Level2Koordinat(2, 211).x = 2873
        Level2Koordinat(2, 211).z = 16474

        Level2Koordinat(2, 212).x = 3058
        Level2Koordinat(2, 212).z = 16403

        Level2Koordinat(2, 213).x = 3240
        Level2Koordinat(2, 213).z = 16334

        Level2Koordinat(2, 214).x = 3426
        Level2Koordinat(2, 214).z = 16265

        Level2Koordinat(2, 215).x = 3608
        Level2Koordinat(2, 215).z = 16196

        ' That run ends with 215 to 216, dx 199, dz -46, about 204.2 units. z keeps falling more
        ' slowly until point 219 (z 16055), a local minimum: 218 to 219 is dx 196, dz -7, and 219
        ' to 220 is dx 197, dz 9.
        Level2Koordinat(2, 216).x = 3807
        Level2Koordinat(2, 216).z = 16150

        Level2Koordinat(2, 217).x = 3988
        Level2Koordinat(2, 217).z = 16104

        Level2Koordinat(2, 218).x = 4186
        Level2Koordinat(2, 218).z = 16062

        Level2Koordinat(2, 219).x = 4382
        Level2Koordinat(2, 219).z = 16055

        Level2Koordinat(2, 220).x = 4579
        Level2Koordinat(2, 220).z = 16064

        Level2Koordinat(2, 221).x = 4777
        Level2Koordinat(2, 221).z = 16111

        Level2Koordinat(2, 222).x = 4957
        Level2Koordinat(2, 222).z = 16172

        Level2Koordinat(2, 223).x = 5138
        Level2Koordinat(2, 223).z = 16251

        Level2Koordinat(2, 224).x = 5317
        Level2Koordinat(2, 224).z = 16337

        Level2Koordinat(2, 225).x = 5494
        Level2Koordinat(2, 225).z = 16416

        Level2Koordinat(2, 226).x = 5684
        Level2Koordinat(2, 226).z = 16470

        Level2Koordinat(2, 227).x = 5878
        Level2Koordinat(2, 227).z = 16485

        ' Point 228 holds a local maximum of z, 16488. 227 to 228 is dx 197, dz 3, almost exactly
        ' along +x. After it z falls again, first slowly and then quickly from point 231 as the
        ' line turns toward -z.
        Level2Koordinat(2, 228).x = 6075
        Level2Koordinat(2, 228).z = 16488

        Level2Koordinat(2, 229).x = 6273
        Level2Koordinat(2, 229).z = 16479

        Level2Koordinat(2, 230).x = 6463
        Level2Koordinat(2, 230).z = 16437

        Level2Koordinat(2, 231).x = 6640
        Level2Koordinat(2, 231).z = 16348

        ' The turn from +x to -z takes three steps. 230 to 231 is dx 177, dz -89; 231 to 232 is dx
        ' 111, dz -159, about 193.9 units; 232 to 233 is dx 71, dz -179. From point 233 the steps
        ' run mainly along -z with small +x parts.
        Level2Koordinat(2, 232).x = 6751
        Level2Koordinat(2, 232).z = 16189

        Level2Koordinat(2, 233).x = 6822
        Level2Koordinat(2, 233).z = 16010

        Level2Koordinat(2, 234).x = 6853
        Level2Koordinat(2, 234).z = 15820

        Level2Koordinat(2, 235).x = 6880
        Level2Koordinat(2, 235).z = 15628

        Level2Koordinat(2, 236).x = 6898
        Level2Koordinat(2, 236).z = 15439

        Level2Koordinat(2, 237).x = 6918
        Level2Koordinat(2, 237).z = 15243

        Level2Koordinat(2, 238).x = 6938
        Level2Koordinat(2, 238).z = 15055

        Level2Koordinat(2, 239).x = 6971
        Level2Koordinat(2, 239).z = 14862

        Level2Koordinat(2, 240).x = 7010
        Level2Koordinat(2, 240).z = 14674

        Level2Koordinat(2, 241).x = 7061
        Level2Koordinat(2, 241).z = 14486

        Level2Koordinat(2, 242).x = 7124
        Level2Koordinat(2, 242).z = 14303

        Level2Koordinat(2, 243).x = 7206
        Level2Koordinat(2, 243).z = 14126

        Level2Koordinat(2, 244).x = 7297
        Level2Koordinat(2, 244).z = 13958

        Level2Koordinat(2, 245).x = 7407
        Level2Koordinat(2, 245).z = 13800

        Level2Koordinat(2, 246).x = 7522
        Level2Koordinat(2, 246).z = 13640

        Level2Koordinat(2, 247).x = 7619
        Level2Koordinat(2, 247).z = 13466

        Level2Koordinat(2, 248).x = 7690
        Level2Koordinat(2, 248).z = 13284

        Level2Koordinat(2, 249).x = 7749
        Level2Koordinat(2, 249).z = 13095

        Level2Koordinat(2, 250).x = 7776
        Level2Koordinat(2, 250).z = 12902

        ' Points 250 to 254 keep x within 7776 to 7793 while z falls 785 units, from 12902 to
        ' 12117. Point 251 holds a local maximum of x and point 253 a local minimum, so this
        ' stretch wobbles slightly about a straight -z run.
        Level2Koordinat(2, 251).x = 7793
        Level2Koordinat(2, 251).z = 12705

        Level2Koordinat(2, 252).x = 7787
        Level2Koordinat(2, 252).z = 12510

        Level2Koordinat(2, 253).x = 7776
        Level2Koordinat(2, 253).z = 12319

        Level2Koordinat(2, 254).x = 7780
        Level2Koordinat(2, 254).z = 12117

        Level2Koordinat(2, 255).x = 7825
        Level2Koordinat(2, 255).z = 11924

        Level2Koordinat(2, 256).x = 7885
        Level2Koordinat(2, 256).z = 11742

        Level2Koordinat(2, 257).x = 7982
        Level2Koordinat(2, 257).z = 11575

        ' A short bend toward +x: 256 to 257 is dx 97, dz -167, and 257 to 258 is dx 130, dz -164,
        ' about 209.3 units. Then 258 to 259 (dx 97, dz -182) turns back toward -z.
        Level2Koordinat(2, 258).x = 8112
        Level2Koordinat(2, 258).z = 11411

        Level2Koordinat(2, 259).x = 8209
        Level2Koordinat(2, 259).z = 11229

        Level2Koordinat(2, 260).x = 8271
        Level2Koordinat(2, 260).z = 11038

        Level2Koordinat(2, 261).x = 8306
        Level2Koordinat(2, 261).z = 10836

        Level2Koordinat(2, 262).x = 8334
        Level2Koordinat(2, 262).z = 10637

        Level2Koordinat(2, 263).x = 8349
        Level2Koordinat(2, 263).z = 10442

        Level2Koordinat(2, 264).x = 8366
        Level2Koordinat(2, 264).z = 10247

        ' From point 262 to 277 every step has dx between 15 and 32 and dz between -188 and -200.
        ' This is a long, near-straight run along -z that drifts slowly toward +x. 264 to 265 is
        ' dx 20, dz -196, about 197.0 units.
        Level2Koordinat(2, 265).x = 8386
        Level2Koordinat(2, 265).z = 10051

        Level2Koordinat(2, 266).x = 8408
        Level2Koordinat(2, 266).z = 9856

        Level2Koordinat(2, 267).x = 8433
        Level2Koordinat(2, 267).z = 9660

        Level2Koordinat(2, 268).x = 8461
        Level2Koordinat(2, 268).z = 9468

        Level2Koordinat(2, 269).x = 8488
        Level2Koordinat(2, 269).z = 9272

        Level2Koordinat(2, 270).x = 8515
        Level2Koordinat(2, 270).z = 9082

        Level2Koordinat(2, 271).x = 8537
        Level2Koordinat(2, 271).z = 8884

        Level2Koordinat(2, 272).x = 8569
        Level2Koordinat(2, 272).z = 8685

        Level2Koordinat(2, 273).x = 8599
        Level2Koordinat(2, 273).z = 8490

        Level2Koordinat(2, 274).x = 8629
        Level2Koordinat(2, 274).z = 8294

        Level2Koordinat(2, 275).x = 8658
        Level2Koordinat(2, 275).z = 8102

        Level2Koordinat(2, 276).x = 8688
        Level2Koordinat(2, 276).z = 7914

        Level2Koordinat(2, 277).x = 8719
        Level2Koordinat(2, 277).z = 7714

        ' Point 278 holds the largest x on this line, 8754. The gap from 277 is about 231 units
        ' (dx 35, dz -228), and the gap to 279 is about 177.
        Level2Koordinat(2, 278).x = 8754
        Level2Koordinat(2, 278).z = 7486

        Level2Koordinat(2, 279).x = 8738
        Level2Koordinat(2, 279).z = 7310

        Level2Koordinat(2, 280).x = 8716
        Level2Koordinat(2, 280).z = 7111

        Level2Koordinat(2, 281).x = 8688
        Level2Koordinat(2, 281).z = 6918

        Level2Koordinat(2, 282).x = 8644
        Level2Koordinat(2, 282).z = 6720

        ' From point 278 the heading turns from -z toward -x. dx grows from -16 (278 to 279)
        ' through -57 (282 to 283) and -88 (283 to 284) to -166 (284 to 285). With dz -178, that
        ' last step is about 243.4 units.
        Level2Koordinat(2, 283).x = 8587
        Level2Koordinat(2, 283).z = 6530

        Level2Koordinat(2, 284).x = 8499
        Level2Koordinat(2, 284).z = 6336

        Level2Koordinat(2, 285).x = 8333
        Level2Koordinat(2, 285).z = 6158

        ' z reaches a local minimum of 6096 at point 286 while x keeps falling, so the line turns
        ' from heading -z to heading -x and then +z. Point 285 to 286 is dx -220, dz -62, about
        ' 229 units.
        Level2Koordinat(2, 286).x = 8113
        Level2Koordinat(2, 286).z = 6096

        Level2Koordinat(2, 287).x = 7929
        Level2Koordinat(2, 287).z = 6118

        Level2Koordinat(2, 288).x = 7741
        Level2Koordinat(2, 288).z = 6160

        Level2Koordinat(2, 289).x = 7546
        Level2Koordinat(2, 289).z = 6223

        Level2Koordinat(2, 290).x = 7359
        Level2Koordinat(2, 290).z = 6293

        Level2Koordinat(2, 291).x = 7179
        Level2Koordinat(2, 291).z = 6367

        Level2Koordinat(2, 292).x = 6992
        Level2Koordinat(2, 292).z = 6447

        Level2Koordinat(2, 293).x = 6814
        Level2Koordinat(2, 293).z = 6514

        ' Point 294 holds a local maximum of z, 6547, between 293 to 294 (dx -167, dz 33) and 294
        ' to 295 (dx -184, dz -31). From 295 the line turns toward -z: 295 to 296 is dx -142, dz
        ' -126, about 189.8 units.
        Level2Koordinat(2, 294).x = 6647
        Level2Koordinat(2, 294).z = 6547

        Level2Koordinat(2, 295).x = 6463
        Level2Koordinat(2, 295).z = 6516

        Level2Koordinat(2, 296).x = 6321
        Level2Koordinat(2, 296).z = 6390

        Level2Koordinat(2, 297).x = 6230
        Level2Koordinat(2, 297).z = 6233

        Level2Koordinat(2, 298).x = 6142
        Level2Koordinat(2, 298).z = 6061

        Level2Koordinat(2, 299).x = 6077
        Level2Koordinat(2, 299).z = 5881

        Level2Koordinat(2, 300).x = 6011
        Level2Koordinat(2, 300).z = 5690

        Level2Koordinat(2, 301).x = 5952
        Level2Koordinat(2, 301).z = 5505

        Level2Koordinat(2, 302).x = 5899
        Level2Koordinat(2, 302).z = 5321

        Level2Koordinat(2, 303).x = 5850
        Level2Koordinat(2, 303).z = 5136

        Level2Koordinat(2, 304).x = 5802
        Level2Koordinat(2, 304).z = 4941

        Level2Koordinat(2, 305).x = 5759
        Level2Koordinat(2, 305).z = 4749

        Level2Koordinat(2, 306).x = 5721
        Level2Koordinat(2, 306).z = 4557

        Level2Koordinat(2, 307).x = 5702
        Level2Koordinat(2, 307).z = 4365

        ' Point 308 holds a local minimum of x, 5693. 308 to 309 is dx 4, dz -201, and 309 to 310
        ' is dx -2, dz -201, so points 308 to 310 lie almost on one line along -z.
        Level2Koordinat(2, 308).x = 5693
        Level2Koordinat(2, 308).z = 4176

        Level2Koordinat(2, 309).x = 5697
        Level2Koordinat(2, 309).z = 3975

        Level2Koordinat(2, 310).x = 5695
        Level2Koordinat(2, 310).z = 3774

        Level2Koordinat(2, 311).x = 5659
        Level2Koordinat(2, 311).z = 3578

        Level2Koordinat(2, 312).x = 5590
        Level2Koordinat(2, 312).z = 3381

        Level2Koordinat(2, 313).x = 5448
        Level2Koordinat(2, 313).z = 3215

        ' The turn from -z to -x is tight and its steps are long. 312 to 313 is dx -142, dz -166,
        ' about 218.4 units, and 313 to 314 is dx -205, dz -91, about 224.3. Point 315 then holds
        ' a local minimum of z, 3102.
        Level2Koordinat(2, 314).x = 5243
        Level2Koordinat(2, 314).z = 3124

        Level2Koordinat(2, 315).x = 5035
        Level2Koordinat(2, 315).z = 3102

        Level2Koordinat(2, 316).x = 4838
        Level2Koordinat(2, 316).z = 3118

        Level2Koordinat(2, 317).x = 4641
        Level2Koordinat(2, 317).z = 3139

        Level2Koordinat(2, 318).x = 4444
        Level2Koordinat(2, 318).z = 3165

        Level2Koordinat(2, 319).x = 4255
        Level2Koordinat(2, 319).z = 3195

        ' From point 315 the line heads -x with z slowly rising. The dz part grows at every step,
        ' from 16 (315 to 316) to 141 (324 to 325), as the heading bends toward +z. For example,
        ' 319 to 320 is dx -202, dz 40, about 205.9 units.
        Level2Koordinat(2, 320).x = 4053
        Level2Koordinat(2, 320).z = 3235

        Level2Koordinat(2, 321).x = 3867
        Level2Koordinat(2, 321).z = 3281

        Level2Koordinat(2, 322).x = 3670
        Level2Koordinat(2, 322).z = 3344

        Level2Koordinat(2, 323).x = 3485
        Level2Koordinat(2, 323).z = 3421

        Level2Koordinat(2, 324).x = 3310
        Level2Koordinat(2, 324).z = 3524

        Level2Koordinat(2, 325).x = 3154
        Level2Koordinat(2, 325).z = 3665

        Level2Koordinat(2, 326).x = 3020
        Level2Koordinat(2, 326).z = 3814

        Level2Koordinat(2, 327).x = 2887
        Level2Koordinat(2, 327).z = 3939

        Level2Koordinat(2, 328).x = 2726
        Level2Koordinat(2, 328).z = 4016

        Level2Koordinat(2, 329).x = 2539
        Level2Koordinat(2, 329).z = 4054

        ' The bend toward +z does not last. After 325 to 326 (dx -134, dz 149) the dz part shrinks
        ' again, down to 20 on 329 to 330 (dx -192). Points 326 to 331 therefore swing back toward
        ' -x until 331 to 332 (dz 92) and 332 to 333 (dz 162) bring the heading round toward +z.
        Level2Koordinat(2, 330).x = 2347
        Level2Koordinat(2, 330).z = 4074

        Level2Koordinat(2, 331).x = 2147
        Level2Koordinat(2, 331).z = 4110

        Level2Koordinat(2, 332).x = 1948
        Level2Koordinat(2, 332).z = 4202

        Level2Koordinat(2, 333).x = 1810
        Level2Koordinat(2, 333).z = 4364

        Level2Koordinat(2, 334).x = 1731
        Level2Koordinat(2, 334).z = 4552

        Level2Koordinat(2, 335).x = 1690
        Level2Koordinat(2, 335).z = 4745

        ' Point 336 holds a local minimum of x, 1676, after 332 to 333 (dx -138, dz 162, about
        ' 212.8 units) has turned the heading to +z. 335 to 336 is dx -14, dz 204, and 336 to 337
        ' is dx 6, dz 187.
        Level2Koordinat(2, 336).x = 1676
        Level2Koordinat(2, 336).z = 4949

        Level2Koordinat(2, 337).x = 1682
        Level2Koordinat(2, 337).z = 5136

        Level2Koordinat(2, 338).x = 1705
        Level2Koordinat(2, 338).z = 5337

        Level2Koordinat(2, 339).x = 1742
        Level2Koordinat(2, 339).z = 5530

        Level2Koordinat(2, 340).x = 1792
        Level2Koordinat(2, 340).z = 5724

        Level2Koordinat(2, 341).x = 1854
        Level2Koordinat(2, 341).z = 5910

        Level2Koordinat(2, 342).x = 1922
        Level2Koordinat(2, 342).z = 6098

        Level2Koordinat(2, 343).x = 1993
        Level2Koordinat(2, 343).z = 6283

        Level2Koordinat(2, 344).x = 2059
        Level2Koordinat(2, 344).z = 6466

        Level2Koordinat(2, 345).x = 2120
        Level2Koordinat(2, 345).z = 6651

        ' Point 346 holds a local maximum of x, 2145. 345 to 346 is dx 25, dz 186, and 346 to 347
        ' is dx -8, dz 190. This is the +z heading that the long turn described at point 359
        ' starts from.
        Level2Koordinat(2, 346).x = 2145
        Level2Koordinat(2, 346).z = 6837

        Level2Koordinat(2, 347).x = 2137
        Level2Koordinat(2, 347).z = 7027

        Level2Koordinat(2, 348).x = 2095
        Level2Koordinat(2, 348).z = 7191

        Level2Koordinat(2, 349).x = 1977
        Level2Koordinat(2, 349).z = 7345

        Level2Koordinat(2, 350).x = 1835
        Level2Koordinat(2, 350).z = 7441

        Level2Koordinat(2, 351).x = 1665
        Level2Koordinat(2, 351).z = 7509

        Level2Koordinat(2, 352).x = 1480
        Level2Koordinat(2, 352).z = 7558

        Level2Koordinat(2, 353).x = 1289
        Level2Koordinat(2, 353).z = 7600

        Level2Koordinat(2, 354).x = 1096
        Level2Koordinat(2, 354).z = 7654

        Level2Koordinat(2, 355).x = 904
        Level2Koordinat(2, 355).z = 7747

        Level2Koordinat(2, 356).x = 733
        Level2Koordinat(2, 356).z = 7851

        Level2Koordinat(2, 357).x = 579
        Level2Koordinat(2, 357).z = 7968

        Level2Koordinat(2, 358).x = 425
        Level2Koordinat(2, 358).z = 8099

        ' z peaks at 8225 here. Between point 346 (heading +z) and point 372 (heading -z with x
        ' rising) the line turns through more than half a circle. The step to point 360 is only
        ' about 131 units (dx -126, dz -37).
        Level2Koordinat(2, 359).x = 246
        Level2Koordinat(2, 359).z = 8225

        Level2Koordinat(2, 360).x = 120
        Level2Koordinat(2, 360).z = 8188

        Level2Koordinat(2, 361).x = -45
        Level2Koordinat(2, 361).z = 8096

        Level2Koordinat(2, 362).x = -203
        Level2Koordinat(2, 362).z = 7978

        Level2Koordinat(2, 363).x = -336
        Level2Koordinat(2, 363).z = 7853

        Level2Koordinat(2, 364).x = -458
        Level2Koordinat(2, 364).z = 7710

        Level2Koordinat(2, 365).x = -554
        Level2Koordinat(2, 365).z = 7548

        Level2Koordinat(2, 366).x = -640
        Level2Koordinat(2, 366).z = 7374

        Level2Koordinat(2, 367).x = -673
        Level2Koordinat(2, 367).z = 7193

        ' Point 368 holds a local minimum of x, -693, inside that turn. 367 to 368 is dx -20, dz
        ' -190, and 368 to 369 is dx 38, dz -188, about 191.8 units, so by here the line is
        ' already heading -z.
        Level2Koordinat(2, 368).x = -693
        Level2Koordinat(2, 368).z = 7003

        Level2Koordinat(2, 369).x = -655
        Level2Koordinat(2, 369).z = 6815

        Level2Koordinat(2, 370).x = -606
        Level2Koordinat(2, 370).z = 6643

        Level2Koordinat(2, 371).x = -536
        Level2Koordinat(2, 371).z = 6455

        Level2Koordinat(2, 372).x = -453
        Level2Koordinat(2, 372).z = 6280

        Level2Koordinat(2, 373).x = -360
        Level2Koordinat(2, 373).z = 6110

        ' Points 372 to 381 step by dx 86 to 106 and dz -164 to -188; for example, 373 to 374 is
        ' dx 100, dz -173, about 199.8 units. x changes sign between points 376 (-60) and 377
        ' (42).
        Level2Koordinat(2, 374).x = -260
        Level2Koordinat(2, 374).z = 5937

        Level2Koordinat(2, 375).x = -161
        Level2Koordinat(2, 375).z = 5768

        Level2Koordinat(2, 376).x = -60
        Level2Koordinat(2, 376).z = 5601

        Level2Koordinat(2, 377).x = 42
        Level2Koordinat(2, 377).z = 5437

        Level2Koordinat(2, 378).x = 141
        Level2Koordinat(2, 378).z = 5266

        Level2Koordinat(2, 379).x = 247
        Level2Koordinat(2, 379).z = 5090

        Level2Koordinat(2, 380).x = 342
        Level2Koordinat(2, 380).z = 4917

        Level2Koordinat(2, 381).x = 428
        Level2Koordinat(2, 381).z = 4729

        Level2Koordinat(2, 382).x = 486
        Level2Koordinat(2, 382).z = 4531

        ' Points 383 to 394 keep x between 429 and 492 while z falls from 4315 to 2130. That is a
        ' near-straight run along -z with steps of about 200.
        Level2Koordinat(2, 383).x = 492
        Level2Koordinat(2, 383).z = 4315

        Level2Koordinat(2, 384).x = 489
        Level2Koordinat(2, 384).z = 4114

        Level2Koordinat(2, 385).x = 478
        Level2Koordinat(2, 385).z = 3916

        Level2Koordinat(2, 386).x = 477
        Level2Koordinat(2, 386).z = 3712

        Level2Koordinat(2, 387).x = 466
        Level2Koordinat(2, 387).z = 3511

        Level2Koordinat(2, 388).x = 462
        Level2Koordinat(2, 388).z = 3318

        Level2Koordinat(2, 389).x = 459
        Level2Koordinat(2, 389).z = 3117

        Level2Koordinat(2, 390).x = 456
        Level2Koordinat(2, 390).z = 2927

        Level2Koordinat(2, 391).x = 445
        Level2Koordinat(2, 391).z = 2719

        Level2Koordinat(2, 392).x = 442
        Level2Koordinat(2, 392).z = 2525

        Level2Koordinat(2, 393).x = 433
        Level2Koordinat(2, 393).z = 2332

        Level2Koordinat(2, 394).x = 429
        Level2Koordinat(2, 394).z = 2130

        Level2Koordinat(2, 395).x = 399
        Level2Koordinat(2, 395).z = 1932

        Level2Koordinat(2, 396).x = 325
        Level2Koordinat(2, 396).z = 1730

        ' After the -z run ends at point 394 the heading turns toward -x. 394 to 395 is dx -30, dz
        ' -198; 396 to 397 is dx -94, dz -180; 398 to 399 is dx -107, dz -170, about 200.9 units.
        ' x crosses zero between points 399 (22) and 400 (-74).
        Level2Koordinat(2, 397).x = 231
        Level2Koordinat(2, 397).z = 1550

        Level2Koordinat(2, 398).x = 129
        Level2Koordinat(2, 398).z = 1386

        Level2Koordinat(2, 399).x = 22
        Level2Koordinat(2, 399).z = 1216

        Level2Koordinat(2, 400).x = -74
        Level2Koordinat(2, 400).z = 1049

        Level2Koordinat(2, 401).x = -158
        Level2Koordinat(2, 401).z = 874

        Level2Koordinat(2, 402).x = -222
        Level2Koordinat(2, 402).z = 696

        Level2Koordinat(2, 403).x = -271
        Level2Koordinat(2, 403).z = 504

        ' Short gaps around here: point 403 to 404 is dx -17, dz -75, about 77 units. Point 404 to
        ' 405 is about 115, and 405 to 406 is back to about 190. Points 404 and 405 sit between
        ' two normal-spaced neighbours.
        Level2Koordinat(2, 404).x = -288
        Level2Koordinat(2, 404).z = 429

        Level2Koordinat(2, 405).x = -309
        Level2Koordinat(2, 405).z = 316

        Level2Koordinat(2, 406).x = -342
        Level2Koordinat(2, 406).z = 129

        Level2Koordinat(2, 407).x = -374
        Level2Koordinat(2, 407).z = -70

        Level2Koordinat(2, 408).x = -401
        Level2Koordinat(2, 408).z = -267

        Level2Koordinat(2, 409).x = -425
        Level2Koordinat(2, 409).z = -461

        Level2Koordinat(2, 410).x = -441
        Level2Koordinat(2, 410).z = -655

        Level2Koordinat(2, 411).x = -459
        Level2Koordinat(2, 411).z = -854

        Level2Koordinat(2, 412).x = -477
        Level2Koordinat(2, 412).z = -1045

        Level2Koordinat(2, 413).x = -484
        Level2Koordinat(2, 413).z = -1244

        ' Point 414 holds a local minimum of x, -489. 413 to 414 is dx -5, dz -197, and 414 to 415
        ' is dx 2, dz -195, nearly straight along -z. z crossed zero a few points back, between
        ' 406 (129) and 407 (-70).
        Level2Koordinat(2, 414).x = -489
        Level2Koordinat(2, 414).z = -1441

        Level2Koordinat(2, 415).x = -487
        Level2Koordinat(2, 415).z = -1636

        Level2Koordinat(2, 416).x = -467
        Level2Koordinat(2, 416).z = -1834

        Level2Koordinat(2, 417).x = -440
        Level2Koordinat(2, 417).z = -2026

        Level2Koordinat(2, 418).x = -366
        Level2Koordinat(2, 418).z = -2201

        ' The heading swings from -z toward +x here: point 418 to 419 is dx 166, dz -122, about
        ' 206 units.
        Level2Koordinat(2, 419).x = -200
        Level2Koordinat(2, 419).z = -2323

        Level2Koordinat(2, 420).x = -48
        Level2Koordinat(2, 420).z = -2441

        Level2Koordinat(2, 421).x = 106
        Level2Koordinat(2, 421).z = -2571

        ' 421 to 422 is dx 138, dz -138, an exact 45-degree step of 138 times the square root of
        ' 2, about 195.2 units. x crossed zero between points 420 (-48) and 421 (106).
        Level2Koordinat(2, 422).x = 244
        Level2Koordinat(2, 422).z = -2709

        Level2Koordinat(2, 423).x = 365
        Level2Koordinat(2, 423).z = -2863

        Level2Koordinat(2, 424).x = 463
        Level2Koordinat(2, 424).z = -3027

        Level2Koordinat(2, 425).x = 514
        Level2Koordinat(2, 425).z = -3217

        ' Point 426 holds a local maximum of x, 530. 425 to 426 is dx 16, dz -207, about 207.6
        ' units, and 426 to 427 is dx -11, dz -181. From here x falls at every step for 62 steps
        ' to point 488, changing sign between points 433 (80) and 434 (-15).
        Level2Koordinat(2, 426).x = 530
        Level2Koordinat(2, 426).z = -3424

        Level2Koordinat(2, 427).x = 519
        Level2Koordinat(2, 427).z = -3605

        Level2Koordinat(2, 428).x = 475
        Level2Koordinat(2, 428).z = -3804

        Level2Koordinat(2, 429).x = 420
        Level2Koordinat(2, 429).z = -3989

        Level2Koordinat(2, 430).x = 349
        Level2Koordinat(2, 430).z = -4180

        Level2Koordinat(2, 431).x = 268
        Level2Koordinat(2, 431).z = -4359

        Level2Koordinat(2, 432).x = 180
        Level2Koordinat(2, 432).z = -4528

        Level2Koordinat(2, 433).x = 80
        Level2Koordinat(2, 433).z = -4703

        Level2Koordinat(2, 434).x = -15
        Level2Koordinat(2, 434).z = -4873

        Level2Koordinat(2, 435).x = -82
        Level2Koordinat(2, 435).z = -5053

        Level2Koordinat(2, 436).x = -127
        Level2Koordinat(2, 436).z = -5245

        Level2Koordinat(2, 437).x = -171
        Level2Koordinat(2, 437).z = -5438

        Level2Koordinat(2, 438).x = -217
        Level2Koordinat(2, 438).z = -5630

        Level2Koordinat(2, 439).x = -267
        Level2Koordinat(2, 439).z = -5825

        Level2Koordinat(2, 440).x = -321
        Level2Koordinat(2, 440).z = -6011

        Level2Koordinat(2, 441).x = -381
        Level2Koordinat(2, 441).z = -6198

        Level2Koordinat(2, 442).x = -455
        Level2Koordinat(2, 442).z = -6383

        Level2Koordinat(2, 443).x = -526
        Level2Koordinat(2, 443).z = -6566

        Level2Koordinat(2, 444).x = -623
        Level2Koordinat(2, 444).z = -6742

        Level2Koordinat(2, 445).x = -743
        Level2Koordinat(2, 445).z = -6901

        Level2Koordinat(2, 446).x = -881
        Level2Koordinat(2, 446).z = -7029

        Level2Koordinat(2, 447).x = -1057
        Level2Koordinat(2, 447).z = -7125

        Level2Koordinat(2, 448).x = -1237
        Level2Koordinat(2, 448).z = -7207

        ' Points 447 to 458 form a straight run toward -x and -z, with each step between dx -177
        ' and -186 and between dz -71 and -82. For example, 448 to 449 is dx -185, dz -79, about
        ' 201.2 units. Moving one point here bends the two segments that meet at it.
        Level2Koordinat(2, 449).x = -1422
        Level2Koordinat(2, 449).z = -7286

        Level2Koordinat(2, 450).x = -1599
        Level2Koordinat(2, 450).z = -7358

        Level2Koordinat(2, 451).x = -1783
        Level2Koordinat(2, 451).z = -7430

        Level2Koordinat(2, 452).x = -1969
        Level2Koordinat(2, 452).z = -7503

        Level2Koordinat(2, 453).x = -2150
        Level2Koordinat(2, 453).z = -7574

        Level2Koordinat(2, 454).x = -2331
        Level2Koordinat(2, 454).z = -7651

        Level2Koordinat(2, 455).x = -2513
        Level2Koordinat(2, 455).z = -7723

        Level2Koordinat(2, 456).x = -2694
        Level2Koordinat(2, 456).z = -7797

        Level2Koordinat(2, 457).x = -2880
        Level2Koordinat(2, 457).z = -7870

        Level2Koordinat(2, 458).x = -3057
        Level2Koordinat(2, 458).z = -7949

        Level2Koordinat(2, 459).x = -3235
        Level2Koordinat(2, 459).z = -8041

        Level2Koordinat(2, 460).x = -3409
        Level2Koordinat(2, 460).z = -8132

        Level2Koordinat(2, 461).x = -3570
        Level2Koordinat(2, 461).z = -8238

        Level2Koordinat(2, 462).x = -3715
        Level2Koordinat(2, 462).z = -8363

        ' The turn from -x to -z: 461 to 462 is dx -145, dz -125, and 462 to 463 is dx -112, dz
        ' -174, about 206.9 units. From 463 to 471 the steps stay close to -z, with dx between -41
        ' and -66.
        Level2Koordinat(2, 463).x = -3827
        Level2Koordinat(2, 463).z = -8537

        Level2Koordinat(2, 464).x = -3893
        Level2Koordinat(2, 464).z = -8716

        Level2Koordinat(2, 465).x = -3951
        Level2Koordinat(2, 465).z = -8905

        Level2Koordinat(2, 466).x = -4002
        Level2Koordinat(2, 466).z = -9093

        Level2Koordinat(2, 467).x = -4043
        Level2Koordinat(2, 467).z = -9281

        Level2Koordinat(2, 468).x = -4086
        Level2Koordinat(2, 468).z = -9481

        Level2Koordinat(2, 469).x = -4130
        Level2Koordinat(2, 469).z = -9671

        Level2Koordinat(2, 470).x = -4181
        Level2Koordinat(2, 470).z = -9867

        Level2Koordinat(2, 471).x = -4241
        Level2Koordinat(2, 471).z = -10054

        Level2Koordinat(2, 472).x = -4324
        Level2Koordinat(2, 472).z = -10241

        Level2Koordinat(2, 473).x = -4424
        Level2Koordinat(2, 473).z = -10415

        Level2Koordinat(2, 474).x = -4545
        Level2Koordinat(2, 474).z = -10582

        Level2Koordinat(2, 475).x = -4694
        Level2Koordinat(2, 475).z = -10713

        Level2Koordinat(2, 476).x = -4848
        Level2Koordinat(2, 476).z = -10839

        Level2Koordinat(2, 477).x = -5015
        Level2Koordinat(2, 477).z = -10953

        Level2Koordinat(2, 478).x = -5180
        Level2Koordinat(2, 478).z = -11054

        Level2Koordinat(2, 479).x = -5345
        Level2Koordinat(2, 479).z = -11158

        ' Points 477 to 482 step by dx -159 to -169 and dz -101 to -108 each. For example, 479 to
        ' 480 is dx -169, dz -105, about 199.0 units.
        Level2Koordinat(2, 480).x = -5514
        Level2Koordinat(2, 480).z = -11263

        Level2Koordinat(2, 481).x = -5682
        Level2Koordinat(2, 481).z = -11369

        Level2Koordinat(2, 482).x = -5841
        Level2Koordinat(2, 482).z = -11477

        Level2Koordinat(2, 483).x = -5994
        Level2Koordinat(2, 483).z = -11593

        Level2Koordinat(2, 484).x = -6143
        Level2Koordinat(2, 484).z = -11725

        Level2Koordinat(2, 485).x = -6263
        Level2Koordinat(2, 485).z = -11878

        Level2Koordinat(2, 486).x = -6361
        Level2Koordinat(2, 486).z = -12028

        Level2Koordinat(2, 487).x = -6431
        Level2Koordinat(2, 487).z = -12211

        ' Point 488 holds a local minimum of x, -6450, ending the fall that began at point 426.
        ' 487 to 488 is dx -19, dz -186, and 488 to 489 is dx 18, dz -182, nearly mirror images,
        ' so the line turns back toward +x while heading -z.
        Level2Koordinat(2, 488).x = -6450
        Level2Koordinat(2, 488).z = -12397

        Level2Koordinat(2, 489).x = -6432
        Level2Koordinat(2, 489).z = -12579

        Level2Koordinat(2, 490).x = -6381
        Level2Koordinat(2, 490).z = -12755

        Level2Koordinat(2, 491).x = -6309
        Level2Koordinat(2, 491).z = -12943

        Level2Koordinat(2, 492).x = -6228
        Level2Koordinat(2, 492).z = -13113

        Level2Koordinat(2, 493).x = -6140
        Level2Koordinat(2, 493).z = -13290

        Level2Koordinat(2, 494).x = -6050
        Level2Koordinat(2, 494).z = -13460

        Level2Koordinat(2, 495).x = -5957
        Level2Koordinat(2, 495).z = -13632

        Level2Koordinat(2, 496).x = -5864
        Level2Koordinat(2, 496).z = -13815

        Level2Koordinat(2, 497).x = -5776
        Level2Koordinat(2, 497).z = -13984

        Level2Koordinat(2, 498).x = -5687
        Level2Koordinat(2, 498).z = -14162

        Level2Koordinat(2, 499).x = -5603
        Level2Koordinat(2, 499).z = -14343

        Level2Koordinat(2, 500).x = -5532
        Level2Koordinat(2, 500).z = -14528

        Level2Koordinat(2, 501).x = -5462
        Level2Koordinat(2, 501).z = -14714

        Level2Koordinat(2, 502).x = -5403
        Level2Koordinat(2, 502).z = -14902

        Level2Koordinat(2, 503).x = -5354
        Level2Koordinat(2, 503).z = -15105

        Level2Koordinat(2, 504).x = -5324
        Level2Koordinat(2, 504).z = -15299

        Level2Koordinat(2, 505).x = -5305
        Level2Koordinat(2, 505).z = -15497

        ' Point 506 holds a local maximum of x, -5301. 505 to 506 is dx 4, dz -204, about 204.0
        ' units. After it x falls again as the line bends toward -x.
        Level2Koordinat(2, 506).x = -5301
        Level2Koordinat(2, 506).z = -15701

        Level2Koordinat(2, 507).x = -5320
        Level2Koordinat(2, 507).z = -15903

        Level2Koordinat(2, 508).x = -5347
        Level2Koordinat(2, 508).z = -16092

        Level2Koordinat(2, 509).x = -5392
        Level2Koordinat(2, 509).z = -16311

        ' 508 to 509 is dx -45, dz -219, about 223.6 units, one of the longer steps, and 509 to
        ' 510 is dx -101, dz -173, about 200.3. The heading swings from -z to -x over points 509
        ' to 515.
        Level2Koordinat(2, 510).x = -5493
        Level2Koordinat(2, 510).z = -16484

        Level2Koordinat(2, 511).x = -5634
        Level2Koordinat(2, 511).z = -16642

        Level2Koordinat(2, 512).x = -5794
        Level2Koordinat(2, 512).z = -16758

        Level2Koordinat(2, 513).x = -5975
        Level2Koordinat(2, 513).z = -16850

        Level2Koordinat(2, 514).x = -6163
        Level2Koordinat(2, 514).z = -16923

        Level2Koordinat(2, 515).x = -6356
        Level2Koordinat(2, 515).z = -16971

        Level2Koordinat(2, 516).x = -6550
        Level2Koordinat(2, 516).z = -17015

        ' Point 516 to 517 is dx -246, dz -49, about 251 units; 517 to 518 drops back to about
        ' 184.
        Level2Koordinat(2, 517).x = -6796
        Level2Koordinat(2, 517).z = -17064

        Level2Koordinat(2, 518).x = -6980
        Level2Koordinat(2, 518).z = -17069

        ' Point 519 holds the smallest z on the line, -17074, the value quoted in the range above.
        ' The step into it, 518 to 519, is dx -166, dz -5, about 166.1 units.
        Level2Koordinat(2, 519).x = -7146
        Level2Koordinat(2, 519).z = -17074

        Level2Koordinat(2, 520).x = -7342
        Level2Koordinat(2, 520).z = -17049

        Level2Koordinat(2, 521).x = -7544
        Level2Koordinat(2, 521).z = -17025

        Level2Koordinat(2, 522).x = -7738
        Level2Koordinat(2, 522).z = -16952

        Level2Koordinat(2, 523).x = -7922
        Level2Koordinat(2, 523).z = -16868

        Level2Koordinat(2, 524).x = -8088
        Level2Koordinat(2, 524).z = -16765

        Level2Koordinat(2, 525).x = -8255
        Level2Koordinat(2, 525).z = -16659

        Level2Koordinat(2, 526).x = -8415
        Level2Koordinat(2, 526).z = -16541

        Level2Koordinat(2, 527).x = -8565
        Level2Koordinat(2, 527).z = -16403

        ' From point 519 the heading turns from -x toward +z. 526 to 527 is dx -150, dz 138, and
        ' 527 to 528 is dx -123, dz 168, about 208.2 units.
        Level2Koordinat(2, 528).x = -8688
        Level2Koordinat(2, 528).z = -16235

        Level2Koordinat(2, 529).x = -8788
        Level2Koordinat(2, 529).z = -16072

        ' Point 529 to 530 is dx -91, dz 230, about 247 units, one of the longer steps on this
        ' line.
        Level2Koordinat(2, 530).x = -8879
        Level2Koordinat(2, 530).z = -15842

        Level2Koordinat(2, 531).x = -8896
        Level2Koordinat(2, 531).z = -15664

        Level2Koordinat(2, 532).x = -8895
        Level2Koordinat(2, 532).z = -15476

        Level2Koordinat(2, 533).x = -8879
        Level2Koordinat(2, 533).z = -15272

        Level2Koordinat(2, 534).x = -8862
        Level2Koordinat(2, 534).z = -15080

        ' Points 531 to 535 keep x within -8896 to -8860 while z rises 778 units. Point 535 holds
        ' a local maximum of x, -8860, reached by dx 2, dz 194 from point 534. 535 to 536 is dx
        ' -52, dz 185.
        Level2Koordinat(2, 535).x = -8860
        Level2Koordinat(2, 535).z = -14886

        Level2Koordinat(2, 536).x = -8912
        Level2Koordinat(2, 536).z = -14701

        ' 536 to 537 is dx -108, dz 136, about 173.7 units. This step sets the heading for the
        ' straight approach of points 538 to 543.
        Level2Koordinat(2, 537).x = -9020
        Level2Koordinat(2, 537).z = -14565

        Level2Koordinat(2, 538).x = -9149
        Level2Koordinat(2, 538).z = -14412

        Level2Koordinat(2, 539).x = -9275
        Level2Koordinat(2, 539).z = -14266

        Level2Koordinat(2, 540).x = -9406
        Level2Koordinat(2, 540).z = -14115

        ' Points 538 to 543 step by about dx -131, dz +150 each (540 to 541 is about 198 units), a
        ' straight approach back toward point 1.
        Level2Koordinat(2, 541).x = -9537
        Level2Koordinat(2, 541).z = -13967

        Level2Koordinat(2, 542).x = -9668
        Level2Koordinat(2, 542).z = -13819

        Level2Koordinat(2, 543).x = -9804
        Level2Koordinat(2, 543).z = -13665

        ' This step is longer than usual: (-9804, -13665) to (-9950, -13410) is dx -146, dz 255,
        ' about 294 units. The next step to point 545 is about 210.
        Level2Koordinat(2, 544).x = -9950
        Level2Koordinat(2, 544).z = -13410

        ' Last index. Anything that counts this line's points has to stop at 545. Writing a point
        ' 546 would need the array's upper bound raised to match.
        Level2Koordinat(2, 545).x = -9962
        Level2Koordinat(2, 545).z = -13200

    End Sub

End Module
