Partial Module modLevel1Koordinat
    ''' <summary>
    ''' Fills row 3 of Level2Koordinat with 545 waypoints, indices 1 to 545, in the order a car
    ''' follows them. Only .x and .z are written. Any other field, and index 0 of the row, keep
    ''' whatever they held before. The array must already take index (3, 545) before this runs,
    ''' because the sub never resizes it. Every value is a fixed literal, so calling it again writes
    ''' the same line.
    ''' </summary>
    Public Sub Level2_Line3_Koordinat()
        ' Point 1 starts the line. The first few points hold x near -9950 while z rises, so the
        ' line leaves point 1 heading toward positive z.
        Level2Koordinat(3, 1).x = -9950
        Level2Koordinat(3, 1).z = -13002

        ' Neighbouring points are usually close to 200 units apart. From point 1 to point 2, dx =
        ' -2 and dz = 197, which gives about 197. The spacing is not fixed, so the index count is
        ' only a rough measure of distance along the line.
        Level2Koordinat(3, 2).x = -9952
        Level2Koordinat(3, 2).z = -12805

        ' Each point is set by two separate assignments, and nothing in the sub reads the array,
        ' so only the index matters: writing the same index twice would keep just the later
        ' values. Points 2 to 5 keep x between -9955 and -9952 while z climbs 197 or 198 per step,
        ' so the opening run is close to a straight line along +z.
        Level2Koordinat(3, 3).x = -9954
        Level2Koordinat(3, 3).z = -12608

        ' Point 4 has x = -9955, the smallest x anywhere in the row. Any bounding box built from
        ' these waypoints takes its -x edge from this point, not from point 1 or point 545.
        Level2Koordinat(3, 4).x = -9955
        Level2Koordinat(3, 4).z = -12410

        Level2Koordinat(3, 5).x = -9953
        Level2Koordinat(3, 5).z = -12213

        ' From point 5 the heading eases toward +x while dz stays at 197: dx is 6 from 5 to 6, 9
        ' from 6 to 7, 15 from 7 to 8 and 22 from 8 to 9, so each step puts a little more of its
        ' length into x.
        Level2Koordinat(3, 6).x = -9947
        Level2Koordinat(3, 6).z = -12016

        Level2Koordinat(3, 7).x = -9938
        Level2Koordinat(3, 7).z = -11819

        Level2Koordinat(3, 8).x = -9923
        Level2Koordinat(3, 8).z = -11622

        Level2Koordinat(3, 9).x = -9901
        Level2Koordinat(3, 9).z = -11425

        ' The turn toward +x keeps tightening. From 9 to 10, dx = 31 and dz = 195, about 197. From
        ' 10 to 11, dx = 42 and dz = 194, about 199. The step length barely changes while more of
        ' it goes into x.
        Level2Koordinat(3, 10).x = -9870
        Level2Koordinat(3, 10).z = -11230

        Level2Koordinat(3, 11).x = -9828
        Level2Koordinat(3, 11).z = -11036

        Level2Koordinat(3, 12).x = -9779
        Level2Koordinat(3, 12).z = -10845

        Level2Koordinat(3, 13).x = -9734
        Level2Koordinat(3, 13).z = -10655

        ' Points 13 to 17 bend back. The dx per step falls from 28 (13 to 14) through 13 and 3 to
        ' -9 (16 to 17), so x peaks near -9690 at point 16 before the line swings toward -x again.
        Level2Koordinat(3, 14).x = -9706
        Level2Koordinat(3, 14).z = -10460

        Level2Koordinat(3, 15).x = -9693
        Level2Koordinat(3, 15).z = -10265

        Level2Koordinat(3, 16).x = -9690
        Level2Koordinat(3, 16).z = -10069

        Level2Koordinat(3, 17).x = -9699
        Level2Koordinat(3, 17).z = -9871

        Level2Koordinat(3, 18).x = -9730
        Level2Koordinat(3, 18).z = -9683

        Level2Koordinat(3, 19).x = -9770
        Level2Koordinat(3, 19).z = -9499

        ' Point 20 at (-9800, -9296) is the far side of a small S-bend: x falls from -9699 at
        ' point 17 to -9800 here and rises to -9704 by point 22. From 19 to 20, dx = -30 and dz =
        ' 203, about 205. From 20 to 21, dx = 27 and dz = 201, about 203.
        Level2Koordinat(3, 20).x = -9800
        Level2Koordinat(3, 20).z = -9296

        Level2Koordinat(3, 21).x = -9773
        Level2Koordinat(3, 21).z = -9095

        Level2Koordinat(3, 22).x = -9704
        Level2Koordinat(3, 22).z = -8900

        ' From about point 22 to point 27 the line runs diagonally, with x and z growing together.
        ' From 24 to 25, dx = 141 and dz = 140, so sqrt(39481) is about 199, close to the usual
        ' spacing even though neither axis alone moves 200.
        Level2Koordinat(3, 23).x = -9599
        Level2Koordinat(3, 23).z = -8730

        Level2Koordinat(3, 24).x = -9471
        Level2Koordinat(3, 24).z = -8576

        Level2Koordinat(3, 25).x = -9330
        Level2Koordinat(3, 25).z = -8436

        Level2Koordinat(3, 26).x = -9182
        Level2Koordinat(3, 26).z = -8304

        Level2Koordinat(3, 27).x = -9068
        Level2Koordinat(3, 27).z = -8155

        Level2Koordinat(3, 28).x = -9000
        Level2Koordinat(3, 28).z = -7986

        Level2Koordinat(3, 29).x = -8972
        Level2Koordinat(3, 29).z = -7804

        Level2Koordinat(3, 30).x = -8970
        Level2Koordinat(3, 30).z = -7601

        Level2Koordinat(3, 31).x = -8990
        Level2Koordinat(3, 31).z = -7408

        Level2Koordinat(3, 32).x = -9004
        Level2Koordinat(3, 32).z = -7205

        ' Point 32 at x = -9004 is a small dip. From 32 to 33 the line moves dx = 54 with dz =
        ' 188, about 196, and the next two steps keep dx at 66 and 67, so the line leaves this
        ' stretch leaning toward +x.
        Level2Koordinat(3, 33).x = -8950
        Level2Koordinat(3, 33).z = -7017

        Level2Koordinat(3, 34).x = -8884
        Level2Koordinat(3, 34).z = -6826

        Level2Koordinat(3, 35).x = -8817
        Level2Koordinat(3, 35).z = -6636

        ' Around point 36 the steps split almost evenly between the axes. From 35 to 36, dx = 125
        ' and dz = 161, about 204. From 36 to 37, dx = 131 and dz = 147, about 197.
        Level2Koordinat(3, 36).x = -8692
        Level2Koordinat(3, 36).z = -6475

        Level2Koordinat(3, 37).x = -8561
        Level2Koordinat(3, 37).z = -6328

        Level2Koordinat(3, 38).x = -8455
        Level2Koordinat(3, 38).z = -6174

        Level2Koordinat(3, 39).x = -8383
        Level2Koordinat(3, 39).z = -5988

        Level2Koordinat(3, 40).x = -8350
        Level2Koordinat(3, 40).z = -5801

        ' Point 41 at x = -8348 is a high point in x. After it dx turns negative and reaches about
        ' -50 per step (from 44 to 45, dx = -57 and dz = 186), so the line drifts toward -x until
        ' points 53 and 54.
        Level2Koordinat(3, 41).x = -8348
        Level2Koordinat(3, 41).z = -5609

        Level2Koordinat(3, 42).x = -8369
        Level2Koordinat(3, 42).z = -5417

        Level2Koordinat(3, 43).x = -8413
        Level2Koordinat(3, 43).z = -5215

        Level2Koordinat(3, 44).x = -8463
        Level2Koordinat(3, 44).z = -5036

        Level2Koordinat(3, 45).x = -8520
        Level2Koordinat(3, 45).z = -4850

        Level2Koordinat(3, 46).x = -8571
        Level2Koordinat(3, 46).z = -4664

        Level2Koordinat(3, 47).x = -8625
        Level2Koordinat(3, 47).z = -4471

        Level2Koordinat(3, 48).x = -8674
        Level2Koordinat(3, 48).z = -4282

        Level2Koordinat(3, 49).x = -8721
        Level2Koordinat(3, 49).z = -4084

        Level2Koordinat(3, 50).x = -8764
        Level2Koordinat(3, 50).z = -3896

        Level2Koordinat(3, 51).x = -8801
        Level2Koordinat(3, 51).z = -3705

        Level2Koordinat(3, 52).x = -8831
        Level2Koordinat(3, 52).z = -3509

        Level2Koordinat(3, 53).x = -8849
        Level2Koordinat(3, 53).z = -3302

        ' Points 53 and 54 share x = -8849, so the step between them runs purely along +z: dz =
        ' -3113 - (-3302) = 189. The sign of dx flips here, from -18 on the step before to +28 on
        ' the step after.
        Level2Koordinat(3, 54).x = -8849
        Level2Koordinat(3, 54).z = -3113

        Level2Koordinat(3, 55).x = -8821
        Level2Koordinat(3, 55).z = -2910

        Level2Koordinat(3, 56).x = -8766
        Level2Koordinat(3, 56).z = -2720

        Level2Koordinat(3, 57).x = -8698
        Level2Koordinat(3, 57).z = -2534

        Level2Koordinat(3, 58).x = -8623
        Level2Koordinat(3, 58).z = -2348

        Level2Koordinat(3, 59).x = -8549
        Level2Koordinat(3, 59).z = -2170

        Level2Koordinat(3, 60).x = -8475
        Level2Koordinat(3, 60).z = -1991

        Level2Koordinat(3, 61).x = -8398
        Level2Koordinat(3, 61).z = -1802

        Level2Koordinat(3, 62).x = -8331
        Level2Koordinat(3, 62).z = -1626

        Level2Koordinat(3, 63).x = -8267
        Level2Koordinat(3, 63).z = -1432

        Level2Koordinat(3, 64).x = -8217
        Level2Koordinat(3, 64).z = -1254

        Level2Koordinat(3, 65).x = -8178
        Level2Koordinat(3, 65).z = -1064

        ' Point 66 at (-8158, -876) has the largest x between points 41 and 93 and starts a turn
        ' toward -x. From 66 to 67, dx = -69 and dz = 181. By 71 to 72 the step is dx = -181 and
        ' dz = 86, so most of the motion is now along -x.
        Level2Koordinat(3, 66).x = -8158
        Level2Koordinat(3, 66).z = -876

        Level2Koordinat(3, 67).x = -8227
        Level2Koordinat(3, 67).z = -695

        Level2Koordinat(3, 68).x = -8343
        Level2Koordinat(3, 68).z = -536

        Level2Koordinat(3, 69).x = -8485
        Level2Koordinat(3, 69).z = -403

        Level2Koordinat(3, 70).x = -8637
        Level2Koordinat(3, 70).z = -288

        Level2Koordinat(3, 71).x = -8804
        Level2Koordinat(3, 71).z = -191

        Level2Koordinat(3, 72).x = -8985
        Level2Koordinat(3, 72).z = -105

        ' z changes sign between point 72 (z = -105) and point 73 (z = 62). From 72 to 73, dx =
        ' -125 and dz = 167, giving sqrt(43514), about 209, and the heading swings back toward +z.
        Level2Koordinat(3, 73).x = -9110
        Level2Koordinat(3, 73).z = 62

        Level2Koordinat(3, 74).x = -9197
        Level2Koordinat(3, 74).z = 242

        Level2Koordinat(3, 75).x = -9252
        Level2Koordinat(3, 75).z = 438

        ' Point 76 at x = -9270 has the lowest x between points 66 and 93. From 75 to 76, dx = -18
        ' and dz = 204. From 76 to 77, dx = 18 and dz = 191. The line passes through +z here while
        ' x turns from falling to rising.
        Level2Koordinat(3, 76).x = -9270
        Level2Koordinat(3, 76).z = 642

        Level2Koordinat(3, 77).x = -9252
        Level2Koordinat(3, 77).z = 833

        ' The spacing is uneven here. From 77 to 78, dx = 59 and dz = 215, about 223. From 78 to
        ' 79, dx = 66 and dz = 155, about 168. Any code that assumes equal gaps per index would
        ' see speed or timing change across this pair.
        Level2Koordinat(3, 78).x = -9193
        Level2Koordinat(3, 78).z = 1048

        Level2Koordinat(3, 79).x = -9127
        Level2Koordinat(3, 79).z = 1203

        Level2Koordinat(3, 80).x = -9049
        Level2Koordinat(3, 80).z = 1384

        Level2Koordinat(3, 81).x = -8973
        Level2Koordinat(3, 81).z = 1568

        Level2Koordinat(3, 82).x = -8903
        Level2Koordinat(3, 82).z = 1754

        Level2Koordinat(3, 83).x = -8844
        Level2Koordinat(3, 83).z = 1940

        Level2Koordinat(3, 84).x = -8795
        Level2Koordinat(3, 84).z = 2127

        Level2Koordinat(3, 85).x = -8760
        Level2Koordinat(3, 85).z = 2319

        Level2Koordinat(3, 86).x = -8746
        Level2Koordinat(3, 86).z = 2513

        ' Point 87 at x = -8745 is a high point in x: from 86 to 87, dx = 1 and dz = 192. After
        ' it, x falls back to -8884 at point 93.
        Level2Koordinat(3, 87).x = -8745
        Level2Koordinat(3, 87).z = 2705

        Level2Koordinat(3, 88).x = -8756
        Level2Koordinat(3, 88).z = 2906

        Level2Koordinat(3, 89).x = -8779
        Level2Koordinat(3, 89).z = 3098

        Level2Koordinat(3, 90).x = -8800
        Level2Koordinat(3, 90).z = 3288

        Level2Koordinat(3, 91).x = -8835
        Level2Koordinat(3, 91).z = 3480

        Level2Koordinat(3, 92).x = -8869
        Level2Koordinat(3, 92).z = 3680

        Level2Koordinat(3, 93).x = -8884
        Level2Koordinat(3, 93).z = 3877

        ' The line turns sharply toward +x at point 94. From 93 to 94, dx = 47 and dz = 221,
        ' giving sqrt(51050), about 226. From 94 to 95, dx = 109 and dz = 145, about 181.
        Level2Koordinat(3, 94).x = -8837
        Level2Koordinat(3, 94).z = 4098

        Level2Koordinat(3, 95).x = -8728
        Level2Koordinat(3, 95).z = 4243

        Level2Koordinat(3, 96).x = -8573
        Level2Koordinat(3, 96).z = 4379

        Level2Koordinat(3, 97).x = -8421
        Level2Koordinat(3, 97).z = 4503

        Level2Koordinat(3, 98).x = -8285
        Level2Koordinat(3, 98).z = 4634

        Level2Koordinat(3, 99).x = -8163
        Level2Koordinat(3, 99).z = 4781

        Level2Koordinat(3, 100).x = -8096
        Level2Koordinat(3, 100).z = 4965

        ' x peaks at -8096 at point 100 and stays within one unit of that at point 101. From 100
        ' to 101, dx = -1 and dz = 176, so the line runs straight along +z between the two.
        Level2Koordinat(3, 101).x = -8097
        Level2Koordinat(3, 101).z = 5141

        Level2Koordinat(3, 102).x = -8129
        Level2Koordinat(3, 102).z = 5343

        Level2Koordinat(3, 103).x = -8170
        Level2Koordinat(3, 103).z = 5535

        Level2Koordinat(3, 104).x = -8197
        Level2Koordinat(3, 104).z = 5728

        Level2Koordinat(3, 105).x = -8207
        Level2Koordinat(3, 105).z = 5924

        ' Point 105 at x = -8207 is a low point in x. From 105 to 106, dx = 42 and dz = 209, about
        ' 213, one of the longer steps in this stretch.
        Level2Koordinat(3, 106).x = -8165
        Level2Koordinat(3, 106).z = 6133

        Level2Koordinat(3, 107).x = -8078
        Level2Koordinat(3, 107).z = 6309

        Level2Koordinat(3, 108).x = -7958
        Level2Koordinat(3, 108).z = 6473

        Level2Koordinat(3, 109).x = -7848
        Level2Koordinat(3, 109).z = 6628

        Level2Koordinat(3, 110).x = -7744
        Level2Koordinat(3, 110).z = 6792

        Level2Koordinat(3, 111).x = -7669
        Level2Koordinat(3, 111).z = 6968

        Level2Koordinat(3, 112).x = -7619
        Level2Koordinat(3, 112).z = 7154

        Level2Koordinat(3, 113).x = -7583
        Level2Koordinat(3, 113).z = 7344

        Level2Koordinat(3, 114).x = -7565
        Level2Koordinat(3, 114).z = 7539

        Level2Koordinat(3, 115).x = -7553
        Level2Koordinat(3, 115).z = 7740

        ' Points 113 to 122 form a long, nearly straight +z run. dx per step stays between 9 and
        ' 36, and dz stays between 193 and 201.
        Level2Koordinat(3, 116).x = -7544
        Level2Koordinat(3, 116).z = 7937

        Level2Koordinat(3, 117).x = -7531
        Level2Koordinat(3, 117).z = 8130

        Level2Koordinat(3, 118).x = -7520
        Level2Koordinat(3, 118).z = 8327

        Level2Koordinat(3, 119).x = -7504
        Level2Koordinat(3, 119).z = 8523

        Level2Koordinat(3, 120).x = -7483
        Level2Koordinat(3, 120).z = 8720

        Level2Koordinat(3, 121).x = -7455
        Level2Koordinat(3, 121).z = 8916

        Level2Koordinat(3, 122).x = -7419
        Level2Koordinat(3, 122).z = 9110

        Level2Koordinat(3, 123).x = -7372
        Level2Koordinat(3, 123).z = 9303

        Level2Koordinat(3, 124).x = -7316
        Level2Koordinat(3, 124).z = 9493

        Level2Koordinat(3, 125).x = -7247
        Level2Koordinat(3, 125).z = 9679

        Level2Koordinat(3, 126).x = -7166
        Level2Koordinat(3, 126).z = 9860

        Level2Koordinat(3, 127).x = -7069
        Level2Koordinat(3, 127).z = 10039

        Level2Koordinat(3, 128).x = -6967
        Level2Koordinat(3, 128).z = 10204

        Level2Koordinat(3, 129).x = -6857
        Level2Koordinat(3, 129).z = 10367

        Level2Koordinat(3, 130).x = -6748
        Level2Koordinat(3, 130).z = 10531

        Level2Koordinat(3, 131).x = -6647
        Level2Koordinat(3, 131).z = 10699

        Level2Koordinat(3, 132).x = -6551
        Level2Koordinat(3, 132).z = 10867

        ' The gaps around point 133 differ by more than 40. From 132 to 133, dx = 90 and dz = 148,
        ' giving sqrt(30004), about 173. From 133 to 134, dx = 89 and dz = 198, giving
        ' sqrt(47125), about 217.
        Level2Koordinat(3, 133).x = -6461
        Level2Koordinat(3, 133).z = 11015

        Level2Koordinat(3, 134).x = -6372
        Level2Koordinat(3, 134).z = 11213

        Level2Koordinat(3, 135).x = -6313
        Level2Koordinat(3, 135).z = 11398

        ' Point 136 at x = -6299 is a high point in x. From 135 to 136, dx = 14 and dz = 189. From
        ' 136 to 137, dx = -37 and dz = 189, so x turns to falling while z keeps the same rate.
        Level2Koordinat(3, 136).x = -6299
        Level2Koordinat(3, 136).z = 11587

        Level2Koordinat(3, 137).x = -6336
        Level2Koordinat(3, 137).z = 11776

        Level2Koordinat(3, 138).x = -6408
        Level2Koordinat(3, 138).z = 11954

        Level2Koordinat(3, 139).x = -6488
        Level2Koordinat(3, 139).z = 12129

        Level2Koordinat(3, 140).x = -6578
        Level2Koordinat(3, 140).z = 12299

        Level2Koordinat(3, 141).x = -6668
        Level2Koordinat(3, 141).z = 12481

        Level2Koordinat(3, 142).x = -6748
        Level2Koordinat(3, 142).z = 12663

        Level2Koordinat(3, 143).x = -6813
        Level2Koordinat(3, 143).z = 12851

        Level2Koordinat(3, 144).x = -6856
        Level2Koordinat(3, 144).z = 13049

        ' Point 145 at x = -6864 is a low point in x. From 144 to 145, dx = -8 and dz = 201. From
        ' 145 to 146, dx = 40 and dz = 200.
        Level2Koordinat(3, 145).x = -6864
        Level2Koordinat(3, 145).z = 13250

        Level2Koordinat(3, 146).x = -6824
        Level2Koordinat(3, 146).z = 13450

        Level2Koordinat(3, 147).x = -6749
        Level2Koordinat(3, 147).z = 13634

        Level2Koordinat(3, 148).x = -6652
        Level2Koordinat(3, 148).z = 13808

        Level2Koordinat(3, 149).x = -6538
        Level2Koordinat(3, 149).z = 13971

        Level2Koordinat(3, 150).x = -6424
        Level2Koordinat(3, 150).z = 14133

        Level2Koordinat(3, 151).x = -6300
        Level2Koordinat(3, 151).z = 14279

        Level2Koordinat(3, 152).x = -6177
        Level2Koordinat(3, 152).z = 14435

        Level2Koordinat(3, 153).x = -6087
        Level2Koordinat(3, 153).z = 14601

        Level2Koordinat(3, 154).x = -6020
        Level2Koordinat(3, 154).z = 14784

        Level2Koordinat(3, 155).x = -5970
        Level2Koordinat(3, 155).z = 14975

        Level2Koordinat(3, 156).x = -5920
        Level2Koordinat(3, 156).z = 15172

        ' From 156 to 157, dx = 53 and dz = 171, about 179. From 157 to 158, dx = 85 and dz = 196,
        ' about 214. The two neighbouring gaps differ by about 35.
        Level2Koordinat(3, 157).x = -5867
        Level2Koordinat(3, 157).z = 15343

        Level2Koordinat(3, 158).x = -5782
        Level2Koordinat(3, 158).z = 15539

        Level2Koordinat(3, 159).x = -5678
        Level2Koordinat(3, 159).z = 15707

        Level2Koordinat(3, 160).x = -5548
        Level2Koordinat(3, 160).z = 15858

        ' From 160 to 161, dx = 182 and dz = 106, so the line now heads mainly toward +x after the
        ' long stretch toward +z.
        Level2Koordinat(3, 161).x = -5366
        Level2Koordinat(3, 161).z = 15964

        Level2Koordinat(3, 162).x = -5178
        Level2Koordinat(3, 162).z = 16030

        Level2Koordinat(3, 163).x = -4976
        Level2Koordinat(3, 163).z = 16070

        ' Points 163 and 164 share z = 16070, so the step between them runs purely along +x, with
        ' dx = 196.
        Level2Koordinat(3, 164).x = -4780
        Level2Koordinat(3, 164).z = 16070

        Level2Koordinat(3, 165).x = -4582
        Level2Koordinat(3, 165).z = 16067

        Level2Koordinat(3, 166).x = -4384
        Level2Koordinat(3, 166).z = 16047

        Level2Koordinat(3, 167).x = -4189
        Level2Koordinat(3, 167).z = 16004

        ' Point 168 at z = 15973 is a low point in z. From 167 to 168, dx = 186 and dz = -31. From
        ' 168 to 169, dx = 183 and dz = 30.
        Level2Koordinat(3, 168).x = -4003
        Level2Koordinat(3, 168).z = 15973

        Level2Koordinat(3, 169).x = -3820
        Level2Koordinat(3, 169).z = 16003

        Level2Koordinat(3, 170).x = -3634
        Level2Koordinat(3, 170).z = 16069

        Level2Koordinat(3, 171).x = -3456
        Level2Koordinat(3, 171).z = 16150

        ' From point 171 to point 180 the steps are almost identical: dx between 180 and 182 and
        ' dz between 76 and 81. For dx = 181 and dz = 77 the gap is sqrt(38690), about 197, so
        ' this stretch is close to a straight line.
        Level2Koordinat(3, 172).x = -3274
        Level2Koordinat(3, 172).z = 16226

        Level2Koordinat(3, 173).x = -3093
        Level2Koordinat(3, 173).z = 16304

        Level2Koordinat(3, 174).x = -2912
        Level2Koordinat(3, 174).z = 16381

        Level2Koordinat(3, 175).x = -2731
        Level2Koordinat(3, 175).z = 16458

        Level2Koordinat(3, 176).x = -2551
        Level2Koordinat(3, 176).z = 16539

        Level2Koordinat(3, 177).x = -2370
        Level2Koordinat(3, 177).z = 16616

        Level2Koordinat(3, 178).x = -2189
        Level2Koordinat(3, 178).z = 16694

        Level2Koordinat(3, 179).x = -2008
        Level2Koordinat(3, 179).z = 16771

        Level2Koordinat(3, 180).x = -1827
        Level2Koordinat(3, 180).z = 16848

        ' The straight run ends here. From 180 to 181, dx = 191 and dz = 77, about 206. From 181
        ' to 182, dx = 120 and dz = 128, giving sqrt(30784), about 176, so the heading bends
        ' toward +z.
        Level2Koordinat(3, 181).x = -1636
        Level2Koordinat(3, 181).z = 16925

        Level2Koordinat(3, 182).x = -1516
        Level2Koordinat(3, 182).z = 17053

        Level2Koordinat(3, 183).x = -1385
        Level2Koordinat(3, 183).z = 17198

        Level2Koordinat(3, 184).x = -1258
        Level2Koordinat(3, 184).z = 17348

        Level2Koordinat(3, 185).x = -1136
        Level2Koordinat(3, 185).z = 17501

        Level2Koordinat(3, 186).x = -1019
        Level2Koordinat(3, 186).z = 17666

        Level2Koordinat(3, 187).x = -906
        Level2Koordinat(3, 187).z = 17826

        Level2Koordinat(3, 188).x = -785
        Level2Koordinat(3, 188).z = 17979

        ' From 188 to 189, dx = 159 and dz = 182, giving sqrt(58405), about 242, one of the long
        ' steps. From 189 to 190, dx = 128 and dz = 96, which gives exactly sqrt(25600) = 160.
        Level2Koordinat(3, 189).x = -626
        Level2Koordinat(3, 189).z = 18161

        Level2Koordinat(3, 190).x = -498
        Level2Koordinat(3, 190).z = 18257

        Level2Koordinat(3, 191).x = -329
        Level2Koordinat(3, 191).z = 18356

        Level2Koordinat(3, 192).x = -137
        Level2Koordinat(3, 192).z = 18430

        ' z peaks here: 18459 at point 193 is the largest z in the row, with 18430 at point 192
        ' and 18452 at point 194. x also changes sign between point 192 (-137) and point 193 (62),
        ' so the line passes its top heading toward +x.
        Level2Koordinat(3, 193).x = 62
        Level2Koordinat(3, 193).z = 18459

        Level2Koordinat(3, 194).x = 262
        Level2Koordinat(3, 194).z = 18452

        Level2Koordinat(3, 195).x = 459
        Level2Koordinat(3, 195).z = 18412

        Level2Koordinat(3, 196).x = 646
        Level2Koordinat(3, 196).z = 18341

        Level2Koordinat(3, 197).x = 821
        Level2Koordinat(3, 197).z = 18244

        Level2Koordinat(3, 198).x = 982
        Level2Koordinat(3, 198).z = 18126

        Level2Koordinat(3, 199).x = 1127
        Level2Koordinat(3, 199).z = 17990

        Level2Koordinat(3, 200).x = 1265
        Level2Koordinat(3, 200).z = 17848

        Level2Koordinat(3, 201).x = 1397
        Level2Koordinat(3, 201).z = 17700

        Level2Koordinat(3, 202).x = 1512
        Level2Koordinat(3, 202).z = 17540

        Level2Koordinat(3, 203).x = 1635
        Level2Koordinat(3, 203).z = 17386

        Level2Koordinat(3, 204).x = 1754
        Level2Koordinat(3, 204).z = 17230

        Level2Koordinat(3, 205).x = 1871
        Level2Koordinat(3, 205).z = 17069

        Level2Koordinat(3, 206).x = 1982
        Level2Koordinat(3, 206).z = 16904

        ' From 206 to 207, dx = 169 and dz = -116, giving sqrt(42017), about 205. The line now
        ' runs toward +x and -z.
        Level2Koordinat(3, 207).x = 2151
        Level2Koordinat(3, 207).z = 16788

        Level2Koordinat(3, 208).x = 2315
        Level2Koordinat(3, 208).z = 16683

        Level2Koordinat(3, 209).x = 2501
        Level2Koordinat(3, 209).z = 16606

        Level2Koordinat(3, 210).x = 2680
        Level2Koordinat(3, 210).z = 16530

        Level2Koordinat(3, 211).x = 2863
        Level2Koordinat(3, 211).z = 16454

        Level2Koordinat(3, 212).x = 3045
        Level2Koordinat(3, 212).z = 16380

        Level2Koordinat(3, 213).x = 3232
        Level2Koordinat(3, 213).z = 16309

        Level2Koordinat(3, 214).x = 3417
        Level2Koordinat(3, 214).z = 16242

        Level2Koordinat(3, 215).x = 3602
        Level2Koordinat(3, 215).z = 16172

        ' From 215 to 216, dx = 200 and dz = -47, giving sqrt(42209), about 205. Most of this step
        ' is along +x.
        Level2Koordinat(3, 216).x = 3802
        Level2Koordinat(3, 216).z = 16125

        Level2Koordinat(3, 217).x = 3987
        Level2Koordinat(3, 217).z = 16080

        Level2Koordinat(3, 218).x = 4182
        Level2Koordinat(3, 218).z = 16035

        ' Points 218 to 220 hold z within 5 units (16035, 16032, 16037) while x grows by 201 and
        ' then 200, so this short stretch is close to a straight line along +x.
        Level2Koordinat(3, 219).x = 4383
        Level2Koordinat(3, 219).z = 16032

        Level2Koordinat(3, 220).x = 4583
        Level2Koordinat(3, 220).z = 16037

        Level2Koordinat(3, 221).x = 4774
        Level2Koordinat(3, 221).z = 16087

        Level2Koordinat(3, 222).x = 4967
        Level2Koordinat(3, 222).z = 16152

        Level2Koordinat(3, 223).x = 5147
        Level2Koordinat(3, 223).z = 16225

        Level2Koordinat(3, 224).x = 5326
        Level2Koordinat(3, 224).z = 16310

        Level2Koordinat(3, 225).x = 5508
        Level2Koordinat(3, 225).z = 16392

        Level2Koordinat(3, 226).x = 5689
        Level2Koordinat(3, 226).z = 16444

        Level2Koordinat(3, 227).x = 5880
        Level2Koordinat(3, 227).z = 16462

        ' Point 228 at z = 16463 is a high point in z. From 227 to 228, dx = 195 and dz = 1. From
        ' 228 to 229, dx = 193 and dz = -13.
        Level2Koordinat(3, 228).x = 6075
        Level2Koordinat(3, 228).z = 16463

        Level2Koordinat(3, 229).x = 6268
        Level2Koordinat(3, 229).z = 16450

        Level2Koordinat(3, 230).x = 6459
        Level2Koordinat(3, 230).z = 16412

        ' The line turns from +x toward -z across these points: the step is dx = 161, dz = -83
        ' from 230 to 231, then dx = 105, dz = -151 from 231 to 232, then dx = 72, dz = -173 from
        ' 232 to 233.
        Level2Koordinat(3, 231).x = 6620
        Level2Koordinat(3, 231).z = 16329

        Level2Koordinat(3, 232).x = 6725
        Level2Koordinat(3, 232).z = 16178

        Level2Koordinat(3, 233).x = 6797
        Level2Koordinat(3, 233).z = 16005

        Level2Koordinat(3, 234).x = 6828
        Level2Koordinat(3, 234).z = 15817

        Level2Koordinat(3, 235).x = 6856
        Level2Koordinat(3, 235).z = 15624

        Level2Koordinat(3, 236).x = 6870
        Level2Koordinat(3, 236).z = 15439

        Level2Koordinat(3, 237).x = 6890
        Level2Koordinat(3, 237).z = 15244

        Level2Koordinat(3, 238).x = 6911
        Level2Koordinat(3, 238).z = 15053

        Level2Koordinat(3, 239).x = 6942
        Level2Koordinat(3, 239).z = 14859

        Level2Koordinat(3, 240).x = 6983
        Level2Koordinat(3, 240).z = 14668

        Level2Koordinat(3, 241).x = 7036
        Level2Koordinat(3, 241).z = 14481

        Level2Koordinat(3, 242).x = 7099
        Level2Koordinat(3, 242).z = 14295

        Level2Koordinat(3, 243).x = 7180
        Level2Koordinat(3, 243).z = 14120

        Level2Koordinat(3, 244).x = 7277
        Level2Koordinat(3, 244).z = 13944

        Level2Koordinat(3, 245).x = 7386
        Level2Koordinat(3, 245).z = 13783

        Level2Koordinat(3, 246).x = 7499
        Level2Koordinat(3, 246).z = 13626

        Level2Koordinat(3, 247).x = 7594
        Level2Koordinat(3, 247).z = 13455

        Level2Koordinat(3, 248).x = 7665
        Level2Koordinat(3, 248).z = 13276

        Level2Koordinat(3, 249).x = 7720
        Level2Koordinat(3, 249).z = 13090

        Level2Koordinat(3, 250).x = 7750
        Level2Koordinat(3, 250).z = 12897

        Level2Koordinat(3, 251).x = 7766
        Level2Koordinat(3, 251).z = 12708

        ' x wavers here: 7766 at point 251, 7763 at 252, 7747 at 253 and 7755 at 254. From 253 to
        ' 254, dx = 8 and dz = -206, so the line still runs mainly along -z.
        Level2Koordinat(3, 252).x = 7763
        Level2Koordinat(3, 252).z = 12511

        Level2Koordinat(3, 253).x = 7747
        Level2Koordinat(3, 253).z = 12319

        Level2Koordinat(3, 254).x = 7755
        Level2Koordinat(3, 254).z = 12113

        Level2Koordinat(3, 255).x = 7794
        Level2Koordinat(3, 255).z = 11919

        Level2Koordinat(3, 256).x = 7865
        Level2Koordinat(3, 256).z = 11723

        Level2Koordinat(3, 257).x = 7966
        Level2Koordinat(3, 257).z = 11559

        ' From 257 to 258, dx = 127 and dz = -160, giving sqrt(41729), about 204, a diagonal step
        ' before the line turns back toward -z.
        Level2Koordinat(3, 258).x = 8093
        Level2Koordinat(3, 258).z = 11399

        Level2Koordinat(3, 259).x = 8188
        Level2Koordinat(3, 259).z = 11220

        Level2Koordinat(3, 260).x = 8249
        Level2Koordinat(3, 260).z = 11032

        Level2Koordinat(3, 261).x = 8284
        Level2Koordinat(3, 261).z = 10833

        Level2Koordinat(3, 262).x = 8311
        Level2Koordinat(3, 262).z = 10636

        Level2Koordinat(3, 263).x = 8326
        Level2Koordinat(3, 263).z = 10440

        Level2Koordinat(3, 264).x = 8343
        Level2Koordinat(3, 264).z = 10245

        ' From point 261 to point 277, dx per step stays between 15 and 31 and dz between -189 and
        ' -199, a long, nearly straight run toward -z.
        Level2Koordinat(3, 265).x = 8363
        Level2Koordinat(3, 265).z = 10048

        Level2Koordinat(3, 266).x = 8385
        Level2Koordinat(3, 266).z = 9854

        Level2Koordinat(3, 267).x = 8410
        Level2Koordinat(3, 267).z = 9657

        Level2Koordinat(3, 268).x = 8438
        Level2Koordinat(3, 268).z = 9465

        Level2Koordinat(3, 269).x = 8466
        Level2Koordinat(3, 269).z = 9269

        Level2Koordinat(3, 270).x = 8492
        Level2Koordinat(3, 270).z = 9079

        Level2Koordinat(3, 271).x = 8515
        Level2Koordinat(3, 271).z = 8881

        Level2Koordinat(3, 272).x = 8546
        Level2Koordinat(3, 272).z = 8682

        Level2Koordinat(3, 273).x = 8576
        Level2Koordinat(3, 273).z = 8486

        Level2Koordinat(3, 274).x = 8607
        Level2Koordinat(3, 274).z = 8290

        Level2Koordinat(3, 275).x = 8636
        Level2Koordinat(3, 275).z = 8099

        Level2Koordinat(3, 276).x = 8666
        Level2Koordinat(3, 276).z = 7910

        Level2Koordinat(3, 277).x = 8697
        Level2Koordinat(3, 277).z = 7711

        ' Point 278 has x = 8731, the largest x in the row. Together with x = -9955 at point 4,
        ' the row spans 18686 units in x. From 277 to 278, dx = 34 and dz = -226, giving
        ' sqrt(52232), about 229.
        Level2Koordinat(3, 278).x = 8731
        Level2Koordinat(3, 278).z = 7485

        ' From 278 to 279, dx = -16 and dz = -173, about 174, so the step after the longest one in
        ' this stretch is one of the shorter ones.
        Level2Koordinat(3, 279).x = 8715
        Level2Koordinat(3, 279).z = 7312

        Level2Koordinat(3, 280).x = 8694
        Level2Koordinat(3, 280).z = 7114

        Level2Koordinat(3, 281).x = 8666
        Level2Koordinat(3, 281).z = 6922

        Level2Koordinat(3, 282).x = 8622
        Level2Koordinat(3, 282).z = 6725

        Level2Koordinat(3, 283).x = 8565
        Level2Koordinat(3, 283).z = 6538

        Level2Koordinat(3, 284).x = 8479
        Level2Koordinat(3, 284).z = 6349

        ' From 284 to 285, dx = -160 and dz = -172, giving sqrt(55184), about 235. From 285 to
        ' 286, dx = -210 and dz = -58, giving sqrt(47464), about 218. These long steps carry the
        ' turn from -z to -x.
        Level2Koordinat(3, 285).x = 8319
        Level2Koordinat(3, 285).z = 6177

        ' Point 286 at z = 6119 is a low point in z. From 286 to 287, dx = -176 and dz = 22, so
        ' the line now heads toward -x with z slowly rising.
        Level2Koordinat(3, 286).x = 8109
        Level2Koordinat(3, 286).z = 6119

        Level2Koordinat(3, 287).x = 7933
        Level2Koordinat(3, 287).z = 6141

        Level2Koordinat(3, 288).x = 7748
        Level2Koordinat(3, 288).z = 6182

        Level2Koordinat(3, 289).x = 7553
        Level2Koordinat(3, 289).z = 6244

        Level2Koordinat(3, 290).x = 7367
        Level2Koordinat(3, 290).z = 6314

        Level2Koordinat(3, 291).x = 7188
        Level2Koordinat(3, 291).z = 6388

        Level2Koordinat(3, 292).x = 7001
        Level2Koordinat(3, 292).z = 6468

        Level2Koordinat(3, 293).x = 6821
        Level2Koordinat(3, 293).z = 6536

        ' Point 294 at z = 6570 is the apex of a tight turn. From 293 to 294, dx = -172 and dz =
        ' 34. From 294 to 295, dx = -196 and dz = -34. From 295 to 296, dx = -145 and dz = -127.
        ' Over three steps the heading swings from -x to mostly -z.
        Level2Koordinat(3, 294).x = 6649
        Level2Koordinat(3, 294).z = 6570

        Level2Koordinat(3, 295).x = 6453
        Level2Koordinat(3, 295).z = 6536

        Level2Koordinat(3, 296).x = 6308
        Level2Koordinat(3, 296).z = 6409

        Level2Koordinat(3, 297).x = 6210
        Level2Koordinat(3, 297).z = 6245

        Level2Koordinat(3, 298).x = 6122
        Level2Koordinat(3, 298).z = 6070

        Level2Koordinat(3, 299).x = 6056
        Level2Koordinat(3, 299).z = 5889

        Level2Koordinat(3, 300).x = 5989
        Level2Koordinat(3, 300).z = 5698

        Level2Koordinat(3, 301).x = 5930
        Level2Koordinat(3, 301).z = 5511

        Level2Koordinat(3, 302).x = 5877
        Level2Koordinat(3, 302).z = 5328

        Level2Koordinat(3, 303).x = 5828
        Level2Koordinat(3, 303).z = 5142

        Level2Koordinat(3, 304).x = 5780
        Level2Koordinat(3, 304).z = 4946

        Level2Koordinat(3, 305).x = 5737
        Level2Koordinat(3, 305).z = 4753

        Level2Koordinat(3, 306).x = 5699
        Level2Koordinat(3, 306).z = 4561

        Level2Koordinat(3, 307).x = 5679
        Level2Koordinat(3, 307).z = 4369

        Level2Koordinat(3, 308).x = 5670
        Level2Koordinat(3, 308).z = 4176

        ' Points 307 to 310 hold x between 5670 and 5679 while z drops about 200 per step, and x =
        ' 5670 at point 308 is the low point of this stretch.
        Level2Koordinat(3, 309).x = 5674
        Level2Koordinat(3, 309).z = 3974

        Level2Koordinat(3, 310).x = 5672
        Level2Koordinat(3, 310).z = 3775

        Level2Koordinat(3, 311).x = 5636
        Level2Koordinat(3, 311).z = 3582

        Level2Koordinat(3, 312).x = 5570
        Level2Koordinat(3, 312).z = 3390

        ' From 312 to 313, dx = -136 and dz = -158. From 313 to 314, dx = -196 and dz = -86. From
        ' 314 to 315, dx = -201 and dz = -22. The line turns from -z to -x, and point 315 at z =
        ' 3124 is a low point in z.
        Level2Koordinat(3, 313).x = 5434
        Level2Koordinat(3, 313).z = 3232

        Level2Koordinat(3, 314).x = 5238
        Level2Koordinat(3, 314).z = 3146

        Level2Koordinat(3, 315).x = 5037
        Level2Koordinat(3, 315).z = 3124

        ' From 315 to 316, dx = -197 and dz = 17, so z has started rising again while the line
        ' still runs mainly toward -x.
        Level2Koordinat(3, 316).x = 4840
        Level2Koordinat(3, 316).z = 3141

        Level2Koordinat(3, 317).x = 4644
        Level2Koordinat(3, 317).z = 3161

        Level2Koordinat(3, 318).x = 4447
        Level2Koordinat(3, 318).z = 3187

        Level2Koordinat(3, 319).x = 4259
        Level2Koordinat(3, 319).z = 3218

        Level2Koordinat(3, 320).x = 4058
        Level2Koordinat(3, 320).z = 3258

        Level2Koordinat(3, 321).x = 3873
        Level2Koordinat(3, 321).z = 3303

        Level2Koordinat(3, 322).x = 3678
        Level2Koordinat(3, 322).z = 3365

        Level2Koordinat(3, 323).x = 3495
        Level2Koordinat(3, 323).z = 3442

        Level2Koordinat(3, 324).x = 3323
        Level2Koordinat(3, 324).z = 3543

        Level2Koordinat(3, 325).x = 3171
        Level2Koordinat(3, 325).z = 3680

        Level2Koordinat(3, 326).x = 3037
        Level2Koordinat(3, 326).z = 3829

        Level2Koordinat(3, 327).x = 2901
        Level2Koordinat(3, 327).z = 3958

        Level2Koordinat(3, 328).x = 2733
        Level2Koordinat(3, 328).z = 4037

        Level2Koordinat(3, 329).x = 2542
        Level2Koordinat(3, 329).z = 4077

        Level2Koordinat(3, 330).x = 2349
        Level2Koordinat(3, 330).z = 4097

        Level2Koordinat(3, 331).x = 2151
        Level2Koordinat(3, 331).z = 4133

        Level2Koordinat(3, 332).x = 1962
        Level2Koordinat(3, 332).z = 4220

        ' From 332 to 333, dx = -132 and dz = 156, giving sqrt(41760), about 204. The line turns
        ' from -x toward +z.
        Level2Koordinat(3, 333).x = 1830
        Level2Koordinat(3, 333).z = 4376

        Level2Koordinat(3, 334).x = 1753
        Level2Koordinat(3, 334).z = 4558

        Level2Koordinat(3, 335).x = 1713
        Level2Koordinat(3, 335).z = 4749

        ' Point 336 at x = 1698 is a low point in x. From 335 to 336, dx = -15 and dz = 201. From
        ' 336 to 337, dx = 6 and dz = 185.
        Level2Koordinat(3, 336).x = 1698
        Level2Koordinat(3, 336).z = 4950

        Level2Koordinat(3, 337).x = 1704
        Level2Koordinat(3, 337).z = 5135

        Level2Koordinat(3, 338).x = 1728
        Level2Koordinat(3, 338).z = 5333

        Level2Koordinat(3, 339).x = 1764
        Level2Koordinat(3, 339).z = 5525

        Level2Koordinat(3, 340).x = 1814
        Level2Koordinat(3, 340).z = 5718

        Level2Koordinat(3, 341).x = 1876
        Level2Koordinat(3, 341).z = 5903

        Level2Koordinat(3, 342).x = 1943
        Level2Koordinat(3, 342).z = 6089

        Level2Koordinat(3, 343).x = 2014
        Level2Koordinat(3, 343).z = 6274

        Level2Koordinat(3, 344).x = 2080
        Level2Koordinat(3, 344).z = 6458

        Level2Koordinat(3, 345).x = 2142
        Level2Koordinat(3, 345).z = 6645

        ' Point 346 at x = 2168 is a high point in x. From 345 to 346, dx = 26 and dz = 189. From
        ' 346 to 347, dx = -8 and dz = 195.
        Level2Koordinat(3, 346).x = 2168
        Level2Koordinat(3, 346).z = 6834

        Level2Koordinat(3, 347).x = 2160
        Level2Koordinat(3, 347).z = 7029

        Level2Koordinat(3, 348).x = 2116
        Level2Koordinat(3, 348).z = 7201

        ' From 348 to 349, dx = -124 and dz = 161, giving sqrt(41297), about 203. This starts a
        ' run toward -x that continues past point 358.
        Level2Koordinat(3, 349).x = 1992
        Level2Koordinat(3, 349).z = 7362

        Level2Koordinat(3, 350).x = 1845
        Level2Koordinat(3, 350).z = 7461

        Level2Koordinat(3, 351).x = 1672
        Level2Koordinat(3, 351).z = 7531

        Level2Koordinat(3, 352).x = 1485
        Level2Koordinat(3, 352).z = 7580

        Level2Koordinat(3, 353).x = 1293
        Level2Koordinat(3, 353).z = 7622

        Level2Koordinat(3, 354).x = 1103
        Level2Koordinat(3, 354).z = 7675

        Level2Koordinat(3, 355).x = 915
        Level2Koordinat(3, 355).z = 7767

        Level2Koordinat(3, 356).x = 746
        Level2Koordinat(3, 356).z = 7870

        Level2Koordinat(3, 357).x = 593
        Level2Koordinat(3, 357).z = 7985

        Level2Koordinat(3, 358).x = 440
        Level2Koordinat(3, 358).z = 8116

        ' Point 359 at z = 8247 is a high point in z. From 358 to 359, dx = -188 and dz = 131,
        ' giving sqrt(52505), about 229. From 359 to 360, dx = -142 and dz = -38, giving
        ' sqrt(21608), about 147. The two gaps differ by more than 80.
        Level2Koordinat(3, 359).x = 252
        Level2Koordinat(3, 359).z = 8247

        Level2Koordinat(3, 360).x = 110
        Level2Koordinat(3, 360).z = 8209

        ' x changes sign between point 360 (110) and point 361 (-57). From 360 to 361, dx = -167
        ' and dz = -94, about 192, as the line heads back toward -z.
        Level2Koordinat(3, 361).x = -57
        Level2Koordinat(3, 361).z = 8115

        Level2Koordinat(3, 362).x = -218
        Level2Koordinat(3, 362).z = 7995

        Level2Koordinat(3, 363).x = -353
        Level2Koordinat(3, 363).z = 7868

        Level2Koordinat(3, 364).x = -476
        Level2Koordinat(3, 364).z = 7724

        Level2Koordinat(3, 365).x = -574
        Level2Koordinat(3, 365).z = 7559

        Level2Koordinat(3, 366).x = -661
        Level2Koordinat(3, 366).z = 7382

        Level2Koordinat(3, 367).x = -695
        Level2Koordinat(3, 367).z = 7196

        ' Point 368 at x = -716 is a low point in x. From 367 to 368, dx = -21 and dz = -193. From
        ' 368 to 369, dx = 38 and dz = -192.
        Level2Koordinat(3, 368).x = -716
        Level2Koordinat(3, 368).z = 7003

        Level2Koordinat(3, 369).x = -678
        Level2Koordinat(3, 369).z = 6811

        Level2Koordinat(3, 370).x = -627
        Level2Koordinat(3, 370).z = 6635

        Level2Koordinat(3, 371).x = -557
        Level2Koordinat(3, 371).z = 6446

        Level2Koordinat(3, 372).x = -473
        Level2Koordinat(3, 372).z = 6270

        Level2Koordinat(3, 373).x = -380
        Level2Koordinat(3, 373).z = 6100

        Level2Koordinat(3, 374).x = -280
        Level2Koordinat(3, 374).z = 5926

        Level2Koordinat(3, 375).x = -181
        Level2Koordinat(3, 375).z = 5756

        Level2Koordinat(3, 376).x = -79
        Level2Koordinat(3, 376).z = 5589

        ' x changes sign again between point 376 (-79) and point 377 (23). From 376 to 377, dx =
        ' 102 and dz = -164, giving sqrt(37300), about 193.
        Level2Koordinat(3, 377).x = 23
        Level2Koordinat(3, 377).z = 5425

        Level2Koordinat(3, 378).x = 122
        Level2Koordinat(3, 378).z = 5254

        Level2Koordinat(3, 379).x = 227
        Level2Koordinat(3, 379).z = 5079

        Level2Koordinat(3, 380).x = 322
        Level2Koordinat(3, 380).z = 4907

        Level2Koordinat(3, 381).x = 407
        Level2Koordinat(3, 381).z = 4720

        Level2Koordinat(3, 382).x = 464
        Level2Koordinat(3, 382).z = 4527

        ' From 382 to 383, dx = 5 and dz = -209, about 209. Point 383 at x = 469 is a high point
        ' in x, and from here to point 394 x only falls to 406 while z drops about 200 per step.
        Level2Koordinat(3, 383).x = 469
        Level2Koordinat(3, 383).z = 4318

        Level2Koordinat(3, 384).x = 466
        Level2Koordinat(3, 384).z = 4116

        Level2Koordinat(3, 385).x = 455
        Level2Koordinat(3, 385).z = 3917

        ' Points 385 and 386 share x = 455, so the step between them runs purely along -z, with dz
        ' = -204.
        Level2Koordinat(3, 386).x = 455
        Level2Koordinat(3, 386).z = 3713

        Level2Koordinat(3, 387).x = 443
        Level2Koordinat(3, 387).z = 3512

        Level2Koordinat(3, 388).x = 439
        Level2Koordinat(3, 388).z = 3319

        Level2Koordinat(3, 389).x = 436
        Level2Koordinat(3, 389).z = 3117

        Level2Koordinat(3, 390).x = 434
        Level2Koordinat(3, 390).z = 2928

        Level2Koordinat(3, 391).x = 422
        Level2Koordinat(3, 391).z = 2719

        Level2Koordinat(3, 392).x = 419
        Level2Koordinat(3, 392).z = 2525

        Level2Koordinat(3, 393).x = 410
        Level2Koordinat(3, 393).z = 2332

        Level2Koordinat(3, 394).x = 406
        Level2Koordinat(3, 394).z = 2131

        Level2Koordinat(3, 395).x = 377
        Level2Koordinat(3, 395).z = 1935

        Level2Koordinat(3, 396).x = 304
        Level2Koordinat(3, 396).z = 1739

        Level2Koordinat(3, 397).x = 211
        Level2Koordinat(3, 397).z = 1562

        Level2Koordinat(3, 398).x = 110
        Level2Koordinat(3, 398).z = 1398

        ' From 398 to 399, dx = -107 and dz = -170, giving sqrt(40349), about 201. x changes sign
        ' between point 399 (3) and point 400 (-94).
        Level2Koordinat(3, 399).x = 3
        Level2Koordinat(3, 399).z = 1228

        Level2Koordinat(3, 400).x = -94
        Level2Koordinat(3, 400).z = 1060

        Level2Koordinat(3, 401).x = -179
        Level2Koordinat(3, 401).z = 883

        Level2Koordinat(3, 402).x = -244
        Level2Koordinat(3, 402).z = 703

        Level2Koordinat(3, 403).x = -293
        Level2Koordinat(3, 403).z = 509

        ' This is one of the short steps. From point 403 at (-293, 509) to point 404 at (-310,
        ' 433), dx = -17 and dz = -76, so the gap is sqrt(6065), about 78.
        Level2Koordinat(3, 404).x = -310
        Level2Koordinat(3, 404).z = 433

        ' From 404 to 405, dx = -21 and dz = -113, giving sqrt(13210), about 115, a second short
        ' step right after the one at 404. From 405 to 406, dx = -34 and dz = -187, giving
        ' sqrt(36125), about 190.
        Level2Koordinat(3, 405).x = -331
        Level2Koordinat(3, 405).z = 320

        Level2Koordinat(3, 406).x = -365
        Level2Koordinat(3, 406).z = 133

        ' z changes sign between point 406 (133) and point 407 (-67). From 406 to 407, dx = -31
        ' and dz = -200, giving sqrt(40961), about 202.
        Level2Koordinat(3, 407).x = -396
        Level2Koordinat(3, 407).z = -67

        Level2Koordinat(3, 408).x = -424
        Level2Koordinat(3, 408).z = -264

        Level2Koordinat(3, 409).x = -448
        Level2Koordinat(3, 409).z = -458

        Level2Koordinat(3, 410).x = -464
        Level2Koordinat(3, 410).z = -653

        Level2Koordinat(3, 411).x = -482
        Level2Koordinat(3, 411).z = -852

        Level2Koordinat(3, 412).x = -500
        Level2Koordinat(3, 412).z = -1044

        Level2Koordinat(3, 413).x = -507
        Level2Koordinat(3, 413).z = -1244

        ' Point 414 at x = -512 is a low point in x. From 413 to 414, dx = -5 and dz = -197. From
        ' 414 to 415, dx = 2 and dz = -196.
        Level2Koordinat(3, 414).x = -512
        Level2Koordinat(3, 414).z = -1441

        Level2Koordinat(3, 415).x = -510
        Level2Koordinat(3, 415).z = -1637

        Level2Koordinat(3, 416).x = -490
        Level2Koordinat(3, 416).z = -1836

        Level2Koordinat(3, 417).x = -462
        Level2Koordinat(3, 417).z = -2031

        Level2Koordinat(3, 418).x = -381
        Level2Koordinat(3, 418).z = -2218

        ' From 418 to 419, dx = 168 and dz = -124, giving sqrt(43600), about 209. The line turns
        ' from -z toward +x.
        Level2Koordinat(3, 419).x = -213
        Level2Koordinat(3, 419).z = -2342

        Level2Koordinat(3, 420).x = -63
        Level2Koordinat(3, 420).z = -2459

        Level2Koordinat(3, 421).x = 90
        Level2Koordinat(3, 421).z = -2587

        Level2Koordinat(3, 422).x = 226
        Level2Koordinat(3, 422).z = -2724

        Level2Koordinat(3, 423).x = 345
        Level2Koordinat(3, 423).z = -2875

        Level2Koordinat(3, 424).x = 442
        Level2Koordinat(3, 424).z = -3036

        Level2Koordinat(3, 425).x = 492
        Level2Koordinat(3, 425).z = -3222

        ' Point 426 at x = 507 has the largest x between points 396 and 545. From 425 to 426, dx =
        ' 15 and dz = -202. From 426 to 427, dx = -10 and dz = -177, giving sqrt(31429), about
        ' 177.
        Level2Koordinat(3, 426).x = 507
        Level2Koordinat(3, 426).z = -3424

        Level2Koordinat(3, 427).x = 497
        Level2Koordinat(3, 427).z = -3601

        Level2Koordinat(3, 428).x = 453
        Level2Koordinat(3, 428).z = -3798

        Level2Koordinat(3, 429).x = 399
        Level2Koordinat(3, 429).z = -3982

        Level2Koordinat(3, 430).x = 328
        Level2Koordinat(3, 430).z = -4171

        Level2Koordinat(3, 431).x = 247
        Level2Koordinat(3, 431).z = -4349

        Level2Koordinat(3, 432).x = 160
        Level2Koordinat(3, 432).z = -4517

        Level2Koordinat(3, 433).x = 61
        Level2Koordinat(3, 433).z = -4691

        ' x changes sign between point 433 (61) and point 434 (-35). From 433 to 434, dx = -96 and
        ' dz = -172.
        Level2Koordinat(3, 434).x = -35
        Level2Koordinat(3, 434).z = -4863

        Level2Koordinat(3, 435).x = -104
        Level2Koordinat(3, 435).z = -5047

        Level2Koordinat(3, 436).x = -149
        Level2Koordinat(3, 436).z = -5240

        Level2Koordinat(3, 437).x = -193
        Level2Koordinat(3, 437).z = -5433

        Level2Koordinat(3, 438).x = -239
        Level2Koordinat(3, 438).z = -5625

        Level2Koordinat(3, 439).x = -289
        Level2Koordinat(3, 439).z = -5819

        Level2Koordinat(3, 440).x = -343
        Level2Koordinat(3, 440).z = -6005

        Level2Koordinat(3, 441).x = -402
        Level2Koordinat(3, 441).z = -6191

        Level2Koordinat(3, 442).x = -477
        Level2Koordinat(3, 442).z = -6375

        Level2Koordinat(3, 443).x = -547
        Level2Koordinat(3, 443).z = -6556

        Level2Koordinat(3, 444).x = -643
        Level2Koordinat(3, 444).z = -6730

        Level2Koordinat(3, 445).x = -760
        Level2Koordinat(3, 445).z = -6886

        Level2Koordinat(3, 446).x = -893
        Level2Koordinat(3, 446).z = -7010

        Level2Koordinat(3, 447).x = -1067
        Level2Koordinat(3, 447).z = -7105

        Level2Koordinat(3, 448).x = -1247
        Level2Koordinat(3, 448).z = -7186

        Level2Koordinat(3, 449).x = -1431
        Level2Koordinat(3, 449).z = -7265

        ' From point 447 to point 458 the steps stay close to one direction: dx between -177 and
        ' -187 and dz between -71 and -81. For 449 to 450, dx = -177 and dz = -71 give
        ' sqrt(36370), about 191.
        Level2Koordinat(3, 450).x = -1608
        Level2Koordinat(3, 450).z = -7336

        Level2Koordinat(3, 451).x = -1791
        Level2Koordinat(3, 451).z = -7409

        Level2Koordinat(3, 452).x = -1977
        Level2Koordinat(3, 452).z = -7481

        Level2Koordinat(3, 453).x = -2159
        Level2Koordinat(3, 453).z = -7552

        Level2Koordinat(3, 454).x = -2339
        Level2Koordinat(3, 454).z = -7629

        Level2Koordinat(3, 455).x = -2522
        Level2Koordinat(3, 455).z = -7702

        Level2Koordinat(3, 456).x = -2702
        Level2Koordinat(3, 456).z = -7776

        Level2Koordinat(3, 457).x = -2889
        Level2Koordinat(3, 457).z = -7849

        Level2Koordinat(3, 458).x = -3067
        Level2Koordinat(3, 458).z = -7928

        Level2Koordinat(3, 459).x = -3245
        Level2Koordinat(3, 459).z = -8020

        Level2Koordinat(3, 460).x = -3421
        Level2Koordinat(3, 460).z = -8113

        Level2Koordinat(3, 461).x = -3583
        Level2Koordinat(3, 461).z = -8220

        Level2Koordinat(3, 462).x = -3731
        Level2Koordinat(3, 462).z = -8347

        ' From 462 to 463, dx = -117 and dz = -180, giving sqrt(46089), about 215. The heading
        ' bends from -x toward -z.
        Level2Koordinat(3, 463).x = -3848
        Level2Koordinat(3, 463).z = -8527

        Level2Koordinat(3, 464).x = -3914
        Level2Koordinat(3, 464).z = -8709

        Level2Koordinat(3, 465).x = -3973
        Level2Koordinat(3, 465).z = -8899

        Level2Koordinat(3, 466).x = -4024
        Level2Koordinat(3, 466).z = -9088

        Level2Koordinat(3, 467).x = -4065
        Level2Koordinat(3, 467).z = -9276

        Level2Koordinat(3, 468).x = -4108
        Level2Koordinat(3, 468).z = -9476

        Level2Koordinat(3, 469).x = -4152
        Level2Koordinat(3, 469).z = -9666

        Level2Koordinat(3, 470).x = -4203
        Level2Koordinat(3, 470).z = -9860

        Level2Koordinat(3, 471).x = -4262
        Level2Koordinat(3, 471).z = -10047

        Level2Koordinat(3, 472).x = -4344
        Level2Koordinat(3, 472).z = -10232

        Level2Koordinat(3, 473).x = -4443
        Level2Koordinat(3, 473).z = -10402

        Level2Koordinat(3, 474).x = -4561
        Level2Koordinat(3, 474).z = -10565

        Level2Koordinat(3, 475).x = -4709
        Level2Koordinat(3, 475).z = -10695

        Level2Koordinat(3, 476).x = -4861
        Level2Koordinat(3, 476).z = -10821

        Level2Koordinat(3, 477).x = -5028
        Level2Koordinat(3, 477).z = -10934

        Level2Koordinat(3, 478).x = -5192
        Level2Koordinat(3, 478).z = -11034

        Level2Koordinat(3, 479).x = -5357
        Level2Koordinat(3, 479).z = -11139

        Level2Koordinat(3, 480).x = -5526
        Level2Koordinat(3, 480).z = -11243

        Level2Koordinat(3, 481).x = -5694
        Level2Koordinat(3, 481).z = -11350

        Level2Koordinat(3, 482).x = -5854
        Level2Koordinat(3, 482).z = -11459

        Level2Koordinat(3, 483).x = -6009
        Level2Koordinat(3, 483).z = -11575

        Level2Koordinat(3, 484).x = -6159
        Level2Koordinat(3, 484).z = -11709

        Level2Koordinat(3, 485).x = -6281
        Level2Koordinat(3, 485).z = -11864

        Level2Koordinat(3, 486).x = -6381
        Level2Koordinat(3, 486).z = -12018

        Level2Koordinat(3, 487).x = -6453
        Level2Koordinat(3, 487).z = -12204

        ' Point 488 at x = -6473 is a low point in x. From 487 to 488, dx = -20 and dz = -192.
        ' From 488 to 489, dx = 19 and dz = -187.
        Level2Koordinat(3, 488).x = -6473
        Level2Koordinat(3, 488).z = -12396

        Level2Koordinat(3, 489).x = -6454
        Level2Koordinat(3, 489).z = -12583

        Level2Koordinat(3, 490).x = -6403
        Level2Koordinat(3, 490).z = -12763

        Level2Koordinat(3, 491).x = -6330
        Level2Koordinat(3, 491).z = -12952

        Level2Koordinat(3, 492).x = -6249
        Level2Koordinat(3, 492).z = -13123

        Level2Koordinat(3, 493).x = -6160
        Level2Koordinat(3, 493).z = -13301

        Level2Koordinat(3, 494).x = -6070
        Level2Koordinat(3, 494).z = -13470

        Level2Koordinat(3, 495).x = -5977
        Level2Koordinat(3, 495).z = -13643

        Level2Koordinat(3, 496).x = -5884
        Level2Koordinat(3, 496).z = -13826

        Level2Koordinat(3, 497).x = -5796
        Level2Koordinat(3, 497).z = -13995

        Level2Koordinat(3, 498).x = -5708
        Level2Koordinat(3, 498).z = -14172

        Level2Koordinat(3, 499).x = -5624
        Level2Koordinat(3, 499).z = -14352

        Level2Koordinat(3, 500).x = -5553
        Level2Koordinat(3, 500).z = -14537

        Level2Koordinat(3, 501).x = -5483
        Level2Koordinat(3, 501).z = -14721

        Level2Koordinat(3, 502).x = -5425
        Level2Koordinat(3, 502).z = -14908

        ' From 502 to 503, dx = 49 and dz = -201, giving sqrt(42802), about 207.
        Level2Koordinat(3, 503).x = -5376
        Level2Koordinat(3, 503).z = -15109

        Level2Koordinat(3, 504).x = -5347
        Level2Koordinat(3, 504).z = -15302

        Level2Koordinat(3, 505).x = -5328
        Level2Koordinat(3, 505).z = -15498

        ' Point 506 at x = -5324 is a high point in x. From 505 to 506, dx = 4 and dz = -203. From
        ' 506 to 507, dx = -18 and dz = -200. Later, from 508 to 509, dx = -44 and dz = -218 give
        ' sqrt(49460), about 222.
        Level2Koordinat(3, 506).x = -5324
        Level2Koordinat(3, 506).z = -15701

        Level2Koordinat(3, 507).x = -5342
        Level2Koordinat(3, 507).z = -15901

        Level2Koordinat(3, 508).x = -5370
        Level2Koordinat(3, 508).z = -16088

        Level2Koordinat(3, 509).x = -5414
        Level2Koordinat(3, 509).z = -16306

        Level2Koordinat(3, 510).x = -5510
        Level2Koordinat(3, 510).z = -16470

        Level2Koordinat(3, 511).x = -5649
        Level2Koordinat(3, 511).z = -16624

        Level2Koordinat(3, 512).x = -5805
        Level2Koordinat(3, 512).z = -16738

        Level2Koordinat(3, 513).x = -5984
        Level2Koordinat(3, 513).z = -16829

        Level2Koordinat(3, 514).x = -6171
        Level2Koordinat(3, 514).z = -16901

        Level2Koordinat(3, 515).x = -6362
        Level2Koordinat(3, 515).z = -16949

        Level2Koordinat(3, 516).x = -6555
        Level2Koordinat(3, 516).z = -16993

        ' From 516 to 517, dx = -244 and dz = -48, giving sqrt(61840), about 249. From 517 to 518,
        ' dx = -183 and dz = -6, giving sqrt(33525), about 183. A long step sits directly beside a
        ' shorter one.
        Level2Koordinat(3, 517).x = -6799
        Level2Koordinat(3, 517).z = -17041

        Level2Koordinat(3, 518).x = -6982
        Level2Koordinat(3, 518).z = -17047

        ' Point 519 has z = -17051, the smallest z in the row. Together with z = 18459 at point
        ' 193, the row spans 35510 units in z. From 518 to 519, dx = -163 and dz = -4, about 163.
        Level2Koordinat(3, 519).x = -7145
        Level2Koordinat(3, 519).z = -17051

        Level2Koordinat(3, 520).x = -7339
        Level2Koordinat(3, 520).z = -17027

        Level2Koordinat(3, 521).x = -7540
        Level2Koordinat(3, 521).z = -17003

        Level2Koordinat(3, 522).x = -7729
        Level2Koordinat(3, 522).z = -16931

        Level2Koordinat(3, 523).x = -7910
        Level2Koordinat(3, 523).z = -16849

        Level2Koordinat(3, 524).x = -8076
        Level2Koordinat(3, 524).z = -16746

        Level2Koordinat(3, 525).x = -8242
        Level2Koordinat(3, 525).z = -16640

        Level2Koordinat(3, 526).x = -8401
        Level2Koordinat(3, 526).z = -16523

        Level2Koordinat(3, 527).x = -8548
        Level2Koordinat(3, 527).z = -16388

        Level2Koordinat(3, 528).x = -8669
        Level2Koordinat(3, 528).z = -16223

        Level2Koordinat(3, 529).x = -8768
        Level2Koordinat(3, 529).z = -16060

        ' From 529 to 530, dx = -89 and dz = 223, giving sqrt(57650), about 240. From 530 to 531,
        ' dx = -17 and dz = 174, about 175.
        Level2Koordinat(3, 530).x = -8857
        Level2Koordinat(3, 530).z = -15837

        ' Point 531 at x = -8874 is a low point in x. x then rises a little, through -8872, -8856
        ' and -8839 to -8837 at point 535, while z climbs toward the start of the line.
        Level2Koordinat(3, 531).x = -8874
        Level2Koordinat(3, 531).z = -15663

        Level2Koordinat(3, 532).x = -8872
        Level2Koordinat(3, 532).z = -15477

        Level2Koordinat(3, 533).x = -8856
        Level2Koordinat(3, 533).z = -15274

        Level2Koordinat(3, 534).x = -8839
        Level2Koordinat(3, 534).z = -15082

        Level2Koordinat(3, 535).x = -8837
        Level2Koordinat(3, 535).z = -14884

        ' From 535 to 536, dx = -53 and dz = 189, giving sqrt(38530), about 196. From 536 to 537,
        ' dx = -113 and dz = 145, so the line bends back toward -x.
        Level2Koordinat(3, 536).x = -8890
        Level2Koordinat(3, 536).z = -14695

        Level2Koordinat(3, 537).x = -9003
        Level2Koordinat(3, 537).z = -14550

        Level2Koordinat(3, 538).x = -9132
        Level2Koordinat(3, 538).z = -14398

        Level2Koordinat(3, 539).x = -9258
        Level2Koordinat(3, 539).z = -14251

        ' From point 537 to point 543, dx stays between -126 and -136 and dz between 147 and 154.
        ' For 540 to 541, dx = -131 and dz = 148 give sqrt(39065), about 198, a steady diagonal
        ' toward -x and +z.
        Level2Koordinat(3, 540).x = -9389
        Level2Koordinat(3, 540).z = -14100

        Level2Koordinat(3, 541).x = -9520
        Level2Koordinat(3, 541).z = -13952

        Level2Koordinat(3, 542).x = -9651
        Level2Koordinat(3, 542).z = -13804

        Level2Koordinat(3, 543).x = -9787
        Level2Koordinat(3, 543).z = -13650

        ' This is one of the long steps. From point 543 at (-9787, -13650) to point 544 at (-9928,
        ' -13404), dx = -141 and dz = 246, so the gap is sqrt(80397), about 283.
        Level2Koordinat(3, 544).x = -9928
        Level2Koordinat(3, 544).z = -13404

        ' Point 545 is the last waypoint, and it lies one normal step short of point 1. From
        ' (-9939, -13199) to (-9950, -13002), dx = -11 and dz = 197, so the gap is sqrt(38930),
        ' about 197. Moving either end point away from the other opens a gap where the lap wraps
        ' from 545 back to 1.
        Level2Koordinat(3, 545).x = -9939
        Level2Koordinat(3, 545).z = -13199

    End Sub

End Module
