Partial Module modLevel1Koordinat

#Region "Line 3"

    ''' <summary>
    ''' Fills row 3 of Level1Koordinat with 271 points at second indices 1 to 271, setting x and
    ''' then z for each. The sub takes no arguments, reads no values and makes no decisions, so a
    ''' second call writes the same numbers again. It does not touch index 0 of the second dimension
    ''' or any other row. The array must already have room for index (3, 271) before the call, or
    ''' the first assignment past its bound fails and leaves every later point unset. Neighbouring
    ''' indices are neighbouring points, so the index order is the travel order.
    ''' </summary>
    Public Sub Level1_Line3_Koordinat()

        ' On curves, points are about 80 units apart. From point 1 to point 2 the step is 27 in x
        ' and 79 in z, roughly 83 units. Every value is a whole number far below 2^24, so each one
        ' is stored exactly in the Single fields.
        Level1Koordinat(3, 1).x = -1817
        Level1Koordinat(3, 1).z = 723

        Level1Koordinat(3, 2).x = -1790
        Level1Koordinat(3, 2).z = 802

        Level1Koordinat(3, 3).x = -1741
        Level1Koordinat(3, 3).z = 877

        Level1Koordinat(3, 4).x = -1688
        Level1Koordinat(3, 4).z = 947

        Level1Koordinat(3, 5).x = -1643
        Level1Koordinat(3, 5).z = 1018

        Level1Koordinat(3, 6).x = -1596
        Level1Koordinat(3, 6).z = 1092

        ' Spacing here is tighter than the usual 80. Point 6 to point 7 is 19 in x and 69 in z,
        ' about 72 units, and point 7 to point 8 is 15 and 53, about 55 units.
        Level1Koordinat(3, 7).x = -1577
        Level1Koordinat(3, 7).z = 1161

        Level1Koordinat(3, 8).x = -1562
        Level1Koordinat(3, 8).z = 1214

        ' The x values rise up to point 8 and fall from here on, while z keeps rising. This marks
        ' a bend where the line stops moving toward positive x.
        Level1Koordinat(3, 9).x = -1563
        Level1Koordinat(3, 9).z = 1296

        Level1Koordinat(3, 10).x = -1603
        Level1Koordinat(3, 10).z = 1377

        Level1Koordinat(3, 11).x = -1630
        Level1Koordinat(3, 11).z = 1458

        Level1Koordinat(3, 12).x = -1643
        Level1Koordinat(3, 12).z = 1542

        Level1Koordinat(3, 13).x = -1641
        Level1Koordinat(3, 13).z = 1622

        Level1Koordinat(3, 14).x = -1630
        Level1Koordinat(3, 14).z = 1686

        Level1Koordinat(3, 15).x = -1597
        Level1Koordinat(3, 15).z = 1753

        Level1Koordinat(3, 16).x = -1568
        Level1Koordinat(3, 16).z = 1801

        Level1Koordinat(3, 17).x = -1519
        Level1Koordinat(3, 17).z = 1874

        Level1Koordinat(3, 18).x = -1449
        Level1Koordinat(3, 18).z = 1919

        Level1Koordinat(3, 19).x = -1378
        Level1Koordinat(3, 19).z = 1955

        Level1Koordinat(3, 20).x = -1298
        Level1Koordinat(3, 20).z = 1979

        Level1Koordinat(3, 21).x = -1216
        Level1Koordinat(3, 21).z = 1993

        Level1Koordinat(3, 22).x = -1136
        Level1Koordinat(3, 22).z = 1996

        ' Point 22 to point 23 jumps 239 units in x while z changes by only 4. This is a straight
        ' with no points between, so spacing along the line is not uniform.
        Level1Koordinat(3, 23).x = -897
        Level1Koordinat(3, 23).z = 1992

        Level1Koordinat(3, 24).x = -817
        Level1Koordinat(3, 24).z = 1979

        Level1Koordinat(3, 25).x = -737
        Level1Koordinat(3, 25).z = 1963

        Level1Koordinat(3, 26).x = -656
        Level1Koordinat(3, 26).z = 1948

        Level1Koordinat(3, 27).x = -574
        Level1Koordinat(3, 27).z = 1927

        Level1Koordinat(3, 28).x = -496
        Level1Koordinat(3, 28).z = 1906

        Level1Koordinat(3, 29).x = -416
        Level1Koordinat(3, 29).z = 1881

        Level1Koordinat(3, 30).x = -334
        Level1Koordinat(3, 30).z = 1852

        Level1Koordinat(3, 31).x = -252
        Level1Koordinat(3, 31).z = 1816

        Level1Koordinat(3, 32).x = -171
        Level1Koordinat(3, 32).z = 1778

        ' From point 32 the step is 119 in x and -58 in z, about 132 units. That is well above the
        ' common spacing, with no point between.
        Level1Koordinat(3, 33).x = -52
        Level1Koordinat(3, 33).z = 1720

        Level1Koordinat(3, 34).x = 51
        Level1Koordinat(3, 34).z = 1697

        Level1Koordinat(3, 35).x = 150
        Level1Koordinat(3, 35).z = 1684

        Level1Koordinat(3, 36).x = 232
        Level1Koordinat(3, 36).z = 1676

        Level1Koordinat(3, 37).x = 313
        Level1Koordinat(3, 37).z = 1689

        Level1Koordinat(3, 38).x = 392
        Level1Koordinat(3, 38).z = 1699

        Level1Koordinat(3, 39).x = 473
        Level1Koordinat(3, 39).z = 1701

        Level1Koordinat(3, 40).x = 553
        Level1Koordinat(3, 40).z = 1715

        Level1Koordinat(3, 41).x = 635
        Level1Koordinat(3, 41).z = 1732

        Level1Koordinat(3, 42).x = 714
        Level1Koordinat(3, 42).z = 1749

        Level1Koordinat(3, 43).x = 793
        Level1Koordinat(3, 43).z = 1774

        Level1Koordinat(3, 44).x = 875
        Level1Koordinat(3, 44).z = 1800

        Level1Koordinat(3, 45).x = 956
        Level1Koordinat(3, 45).z = 1828

        Level1Koordinat(3, 46).x = 1036
        Level1Koordinat(3, 46).z = 1862

        Level1Koordinat(3, 47).x = 1117
        Level1Koordinat(3, 47).z = 1886

        Level1Koordinat(3, 48).x = 1197
        Level1Koordinat(3, 48).z = 1908

        Level1Koordinat(3, 49).x = 1278
        Level1Koordinat(3, 49).z = 1911

        Level1Koordinat(3, 50).x = 1358
        Level1Koordinat(3, 50).z = 1909

        Level1Koordinat(3, 51).x = 1443
        Level1Koordinat(3, 51).z = 1879

        ' From point 51 the step is 108 in x and -47 in z, about 118 units. Nearby steps such as
        ' 52 to 53 are only about 63.
        Level1Koordinat(3, 52).x = 1551
        Level1Koordinat(3, 52).z = 1832

        Level1Koordinat(3, 53).x = 1601
        Level1Koordinat(3, 53).z = 1794

        Level1Koordinat(3, 54).x = 1651
        Level1Koordinat(3, 54).z = 1751

        ' From point 54 the step is 71 in x and -130 in z, about 148 units. Here the line turns
        ' from mostly +x to mostly -z.
        Level1Koordinat(3, 55).x = 1722
        Level1Koordinat(3, 55).z = 1621

        Level1Koordinat(3, 56).x = 1754
        Level1Koordinat(3, 56).z = 1540

        Level1Koordinat(3, 57).x = 1783
        Level1Koordinat(3, 57).z = 1457

        Level1Koordinat(3, 58).x = 1804
        Level1Koordinat(3, 58).z = 1375

        Level1Koordinat(3, 59).x = 1809
        Level1Koordinat(3, 59).z = 1294

        ' This is the longest gap in the line. From point 59 to point 60, z falls from 1294 to
        ' -585, a drop of 1879 units, while x moves only 4. Adding points inside this straight
        ' means renumbering every point after it.
        Level1Koordinat(3, 60).x = 1813
        Level1Koordinat(3, 60).z = -585

        ' After the long straight, spacing returns to normal. Point 60 to point 61 is -29 in x and
        ' -72 in z, about 78 units.
        Level1Koordinat(3, 61).x = 1784
        Level1Koordinat(3, 61).z = -657

        Level1Koordinat(3, 62).x = 1741
        Level1Koordinat(3, 62).z = -729

        Level1Koordinat(3, 63).x = 1683
        Level1Koordinat(3, 63).z = -790

        Level1Koordinat(3, 64).x = 1606
        Level1Koordinat(3, 64).z = -865

        Level1Koordinat(3, 65).x = 1564
        Level1Koordinat(3, 65).z = -912

        Level1Koordinat(3, 66).x = 1520
        Level1Koordinat(3, 66).z = -993

        Level1Koordinat(3, 67).x = 1505
        Level1Koordinat(3, 67).z = -1075

        ' Point 67 is the low point in x on this bend, at 1505. Point 68 starts rising in x again
        ' while z keeps falling.
        Level1Koordinat(3, 68).x = 1511
        Level1Koordinat(3, 68).z = -1157

        Level1Koordinat(3, 69).x = 1538
        Level1Koordinat(3, 69).z = -1242

        Level1Koordinat(3, 70).x = 1565
        Level1Koordinat(3, 70).z = -1320

        Level1Koordinat(3, 71).x = 1591
        Level1Koordinat(3, 71).z = -1402

        Level1Koordinat(3, 72).x = 1617
        Level1Koordinat(3, 72).z = -1483

        ' Points 72 and 73 share x 1617, so this 82-unit step runs exactly along z.
        Level1Koordinat(3, 73).x = 1617
        Level1Koordinat(3, 73).z = -1565

        Level1Koordinat(3, 74).x = 1596
        Level1Koordinat(3, 74).z = -1637

        ' From point 74 the step is -85 in x and -83 in z, about 119 units, a diagonal through the
        ' turn.
        Level1Koordinat(3, 75).x = 1511
        Level1Koordinat(3, 75).z = -1720

        Level1Koordinat(3, 76).x = 1446
        Level1Koordinat(3, 76).z = -1764

        Level1Koordinat(3, 77).x = 1365
        Level1Koordinat(3, 77).z = -1795

        Level1Koordinat(3, 78).x = 1284
        Level1Koordinat(3, 78).z = -1806

        Level1Koordinat(3, 79).x = 1205
        Level1Koordinat(3, 79).z = -1803

        Level1Koordinat(3, 80).x = 1123
        Level1Koordinat(3, 80).z = -1799

        Level1Koordinat(3, 81).x = 1043
        Level1Koordinat(3, 81).z = -1790

        Level1Koordinat(3, 82).x = 962
        Level1Koordinat(3, 82).z = -1774

        Level1Koordinat(3, 83).x = 882
        Level1Koordinat(3, 83).z = -1758

        Level1Koordinat(3, 84).x = 801
        Level1Koordinat(3, 84).z = -1738

        Level1Koordinat(3, 85).x = 719
        Level1Koordinat(3, 85).z = -1714

        Level1Koordinat(3, 86).x = 640
        Level1Koordinat(3, 86).z = -1693

        Level1Koordinat(3, 87).x = 559
        Level1Koordinat(3, 87).z = -1667

        Level1Koordinat(3, 88).x = 478
        Level1Koordinat(3, 88).z = -1640

        Level1Koordinat(3, 89).x = 398
        Level1Koordinat(3, 89).z = -1615

        ' From point 89 the step is -242 in x and 65 in z, about 251 units. That is close to three
        ' common steps with no points between.
        Level1Koordinat(3, 90).x = 156
        Level1Koordinat(3, 90).z = -1550

        Level1Koordinat(3, 91).x = 76
        Level1Koordinat(3, 91).z = -1530

        Level1Koordinat(3, 92).x = -5
        Level1Koordinat(3, 92).z = -1506

        Level1Koordinat(3, 93).x = -85
        Level1Koordinat(3, 93).z = -1487

        ' Points 93 and 94 share z -1487, so this 403-unit step runs exactly along x.
        Level1Koordinat(3, 94).x = -488
        Level1Koordinat(3, 94).z = -1487

        Level1Koordinat(3, 95).x = -569
        Level1Koordinat(3, 95).z = -1489

        ' From point 95 to 96, 96 to 97 and 97 to 98, x falls by 161 each time, about twice the
        ' usual spacing. The z changes of -14, -14 and -12 keep each step near 161 units.
        Level1Koordinat(3, 96).x = -730
        Level1Koordinat(3, 96).z = -1503

        Level1Koordinat(3, 97).x = -891
        Level1Koordinat(3, 97).z = -1517

        Level1Koordinat(3, 98).x = -1052
        Level1Koordinat(3, 98).z = -1529

        Level1Koordinat(3, 99).x = -1132
        Level1Koordinat(3, 99).z = -1522

        Level1Koordinat(3, 100).x = -1213
        Level1Koordinat(3, 100).z = -1508

        Level1Koordinat(3, 101).x = -1293
        Level1Koordinat(3, 101).z = -1479

        Level1Koordinat(3, 102).x = -1352
        Level1Koordinat(3, 102).z = -1446

        Level1Koordinat(3, 103).x = -1433
        Level1Koordinat(3, 103).z = -1384

        Level1Koordinat(3, 104).x = -1468
        Level1Koordinat(3, 104).z = -1315

        Level1Koordinat(3, 105).x = -1489
        Level1Koordinat(3, 105).z = -1236

        ' This is another long straight. Over 1797 units, z runs from -1236 at point 105 to 561
        ' here, while x shifts only 3.
        Level1Koordinat(3, 106).x = -1492
        Level1Koordinat(3, 106).z = 561

        Level1Koordinat(3, 107).x = -1469
        Level1Koordinat(3, 107).z = 653

        Level1Koordinat(3, 108).x = -1399
        Level1Koordinat(3, 108).z = 769

        Level1Koordinat(3, 109).x = -1314
        Level1Koordinat(3, 109).z = 902

        ' From point 109 the step is 194 in x and 301 in z, about 358 units. That is the largest
        ' gap in this stretch apart from the marked straights.
        Level1Koordinat(3, 110).x = -1120
        Level1Koordinat(3, 110).z = 1203

        Level1Koordinat(3, 111).x = -1050
        Level1Koordinat(3, 111).z = 1303

        Level1Koordinat(3, 112).x = -943
        Level1Koordinat(3, 112).z = 1389

        Level1Koordinat(3, 113).x = -801
        Level1Koordinat(3, 113).z = 1452

        Level1Koordinat(3, 114).x = -654
        Level1Koordinat(3, 114).z = 1489

        Level1Koordinat(3, 115).x = -573
        Level1Koordinat(3, 115).z = 1503

        ' From point 115 the step is 242 in x and 39 in z, about 245 units, roughly three common
        ' steps long.
        Level1Koordinat(3, 116).x = -331
        Level1Koordinat(3, 116).z = 1542

        Level1Koordinat(3, 117).x = -251
        Level1Koordinat(3, 117).z = 1515

        Level1Koordinat(3, 118).x = -169
        Level1Koordinat(3, 118).z = 1469

        Level1Koordinat(3, 119).x = -90
        Level1Koordinat(3, 119).z = 1422

        Level1Koordinat(3, 120).x = -10
        Level1Koordinat(3, 120).z = 1399

        Level1Koordinat(3, 121).x = 72
        Level1Koordinat(3, 121).z = 1384

        Level1Koordinat(3, 122).x = 152
        Level1Koordinat(3, 122).z = 1383

        ' Points 122 and 123 share z 1383, so this 161-unit step runs exactly along x.
        Level1Koordinat(3, 123).x = 313
        Level1Koordinat(3, 123).z = 1383

        Level1Koordinat(3, 124).x = 474
        Level1Koordinat(3, 124).z = 1396

        Level1Koordinat(3, 125).x = 635
        Level1Koordinat(3, 125).z = 1438

        Level1Koordinat(3, 126).x = 797
        Level1Koordinat(3, 126).z = 1491

        Level1Koordinat(3, 127).x = 957
        Level1Koordinat(3, 127).z = 1545

        Level1Koordinat(3, 128).x = 1038
        Level1Koordinat(3, 128).z = 1556

        ' Points 128 and 129 share z 1556, an 80-unit step purely along x, which matches the usual
        ' spacing.
        Level1Koordinat(3, 129).x = 1118
        Level1Koordinat(3, 129).z = 1556

        Level1Koordinat(3, 130).x = 1191
        Level1Koordinat(3, 130).z = 1547

        Level1Koordinat(3, 131).x = 1315
        Level1Koordinat(3, 131).z = 1490

        Level1Koordinat(3, 132).x = 1355
        Level1Koordinat(3, 132).z = 1456

        ' From point 132 the step is 123 in x and -162 in z, about 203 units, across the corner
        ' between the x run and the z straight.
        Level1Koordinat(3, 133).x = 1478
        Level1Koordinat(3, 133).z = 1294

        Level1Koordinat(3, 134).x = 1505
        Level1Koordinat(3, 134).z = 1212

        Level1Koordinat(3, 135).x = 1517
        Level1Koordinat(3, 135).z = 1130

        Level1Koordinat(3, 136).x = 1531
        Level1Koordinat(3, 136).z = 968

        ' Point 136 to point 137 is a 1390-unit straight, running from z 968 down to -422 with x
        ' near 1532.
        Level1Koordinat(3, 137).x = 1533
        Level1Koordinat(3, 137).z = -422

        Level1Koordinat(3, 138).x = 1523
        Level1Koordinat(3, 138).z = -503

        Level1Koordinat(3, 139).x = 1502
        Level1Koordinat(3, 139).z = -584

        Level1Koordinat(3, 140).x = 1469
        Level1Koordinat(3, 140).z = -667

        Level1Koordinat(3, 141).x = 1389
        Level1Koordinat(3, 141).z = -820

        ' From point 141 the step is -171 in x and -272 in z, about 321 units, one of the longest
        ' diagonal gaps.
        Level1Koordinat(3, 142).x = 1218
        Level1Koordinat(3, 142).z = -1092

        Level1Koordinat(3, 143).x = 1081
        Level1Koordinat(3, 143).z = -1285

        Level1Koordinat(3, 144).x = 953
        Level1Koordinat(3, 144).z = -1431

        Level1Koordinat(3, 145).x = 882
        Level1Koordinat(3, 145).z = -1479

        Level1Koordinat(3, 146).x = 803
        Level1Koordinat(3, 146).z = -1489

        Level1Koordinat(3, 147).x = 640
        Level1Koordinat(3, 147).z = -1446

        Level1Koordinat(3, 148).x = 398
        Level1Koordinat(3, 148).z = -1376

        ' From point 148 the step is -403 in x and 120 in z, about 420 units. Points 148 to 151
        ' share x values with points 89, 92, 93 and 94, at 398, -5, -85 and -488. Their z values
        ' are 237 to 250 units greater, so these two passes run alongside each other and do not
        ' overlap.
        Level1Koordinat(3, 149).x = -5
        Level1Koordinat(3, 149).z = -1256

        Level1Koordinat(3, 150).x = -85
        Level1Koordinat(3, 150).z = -1248

        ' Points 150 and 151 are 403 units apart in x and differ by only 2 in z. This step runs
        ' almost exactly along x.
        Level1Koordinat(3, 151).x = -488
        Level1Koordinat(3, 151).z = -1250

        Level1Koordinat(3, 152).x = -649
        Level1Koordinat(3, 152).z = -1267

        Level1Koordinat(3, 153).x = -810
        Level1Koordinat(3, 153).z = -1285

        ' From point 153 the step is -239 in x and -5 in z, about three common steps with no
        ' points between.
        Level1Koordinat(3, 154).x = -1049
        Level1Koordinat(3, 154).z = -1290

        Level1Koordinat(3, 155).x = -1120
        Level1Koordinat(3, 155).z = -1257

        Level1Koordinat(3, 156).x = -1178
        Level1Koordinat(3, 156).z = -1198

        Level1Koordinat(3, 157).x = -1200
        Level1Koordinat(3, 157).z = -1146

        Level1Koordinat(3, 158).x = -1204
        Level1Koordinat(3, 158).z = -1065

        Level1Koordinat(3, 159).x = -1212
        Level1Koordinat(3, 159).z = -960

        Level1Koordinat(3, 160).x = -1208
        Level1Koordinat(3, 160).z = -828

        Level1Koordinat(3, 161).x = -1183
        Level1Koordinat(3, 161).z = -664

        Level1Koordinat(3, 162).x = -1155
        Level1Koordinat(3, 162).z = -501

        Level1Koordinat(3, 163).x = -1132
        Level1Koordinat(3, 163).z = -338

        Level1Koordinat(3, 164).x = -1105
        Level1Koordinat(3, 164).z = -173

        ' From point 164 the step is 38 in x and 244 in z, about 247 units. Steps 161 to 164 and
        ' 165 to 167 are about 165 units each.
        Level1Koordinat(3, 165).x = -1067
        Level1Koordinat(3, 165).z = 71

        Level1Koordinat(3, 166).x = -1041
        Level1Koordinat(3, 166).z = 234

        Level1Koordinat(3, 167).x = -1015
        Level1Koordinat(3, 167).z = 397

        Level1Koordinat(3, 168).x = -1001
        Level1Koordinat(3, 168).z = 476

        Level1Koordinat(3, 169).x = -984
        Level1Koordinat(3, 169).z = 560

        Level1Koordinat(3, 170).x = -950
        Level1Koordinat(3, 170).z = 643

        ' From point 170 the step is 140 in both x and z, about 198 units, at exactly 45 degrees
        ' to both axes.
        Level1Koordinat(3, 171).x = -810
        Level1Koordinat(3, 171).z = 783

        Level1Koordinat(3, 172).x = -803
        Level1Koordinat(3, 172).z = 848

        Level1Koordinat(3, 173).x = -797
        Level1Koordinat(3, 173).z = 888

        Level1Koordinat(3, 174).x = -815
        Level1Koordinat(3, 174).z = 971

        Level1Koordinat(3, 175).x = -817
        Level1Koordinat(3, 175).z = 1047

        Level1Koordinat(3, 176).x = -801
        Level1Koordinat(3, 176).z = 1116

        Level1Koordinat(3, 177).x = -747
        Level1Koordinat(3, 177).z = 1184

        Level1Koordinat(3, 178).x = -641
        Level1Koordinat(3, 178).z = 1250

        Level1Koordinat(3, 179).x = -574
        Level1Koordinat(3, 179).z = 1251

        Level1Koordinat(3, 180).x = -412
        Level1Koordinat(3, 180).z = 1248

        ' From point 180 the step is 242 in x and -82 in z, about 256 units.
        Level1Koordinat(3, 181).x = -170
        Level1Koordinat(3, 181).z = 1166

        Level1Koordinat(3, 182).x = -8
        Level1Koordinat(3, 182).z = 1092

        Level1Koordinat(3, 183).x = 150
        Level1Koordinat(3, 183).z = 988

        Level1Koordinat(3, 184).x = 231
        Level1Koordinat(3, 184).z = 958

        Level1Koordinat(3, 185).x = 393
        Level1Koordinat(3, 185).z = 931

        Level1Koordinat(3, 186).x = 556
        Level1Koordinat(3, 186).z = 931

        ' From point 186 the step is 240 in x and 46 in z, about 244 units. Points 185 and 186
        ' share z 931, so the step before that runs only along x.
        Level1Koordinat(3, 187).x = 796
        Level1Koordinat(3, 187).z = 977

        Level1Koordinat(3, 188).x = 958
        Level1Koordinat(3, 188).z = 970

        Level1Koordinat(3, 189).x = 1040
        Level1Koordinat(3, 189).z = 939

        Level1Koordinat(3, 190).x = 1145
        Level1Koordinat(3, 190).z = 853

        Level1Koordinat(3, 191).x = 1179
        Level1Koordinat(3, 191).z = 776

        Level1Koordinat(3, 192).x = 1194
        Level1Koordinat(3, 192).z = 712

        Level1Koordinat(3, 193).x = 1206
        Level1Koordinat(3, 193).z = 641

        Level1Koordinat(3, 194).x = 1201
        Level1Koordinat(3, 194).z = 559

        Level1Koordinat(3, 195).x = 1173
        Level1Koordinat(3, 195).z = 395

        Level1Koordinat(3, 196).x = 1145
        Level1Koordinat(3, 196).z = 150

        Level1Koordinat(3, 197).x = 1094
        ' From point 196 the step is -51 in x and -333 in z, about 337 units. It is the longest
        ' gap among points 190 to 214.
        Level1Koordinat(3, 197).z = -183

        Level1Koordinat(3, 198).x = 1054
        Level1Koordinat(3, 198).z = -423

        Level1Koordinat(3, 199).x = 1044
        Level1Koordinat(3, 199).z = -503

        Level1Koordinat(3, 200).x = 1024
        Level1Koordinat(3, 200).z = -577

        Level1Koordinat(3, 201).x = 983
        Level1Koordinat(3, 201).z = -629

        Level1Koordinat(3, 202).x = 862
        Level1Koordinat(3, 202).z = -731

        Level1Koordinat(3, 203).x = 821
        Level1Koordinat(3, 203).z = -786

        Level1Koordinat(3, 204).x = 810
        Level1Koordinat(3, 204).z = -829

        Level1Koordinat(3, 205).x = 830
        Level1Koordinat(3, 205).z = -993

        Level1Koordinat(3, 206).x = 825
        Level1Koordinat(3, 206).z = -1075

        Level1Koordinat(3, 207).x = 778
        Level1Koordinat(3, 207).z = -1164

        Level1Koordinat(3, 208).x = 716
        Level1Koordinat(3, 208).z = -1210

        Level1Koordinat(3, 209).x = 641
        Level1Koordinat(3, 209).z = -1222

        Level1Koordinat(3, 210).x = 559
        Level1Koordinat(3, 210).z = -1221

        Level1Koordinat(3, 211).x = 399
        Level1Koordinat(3, 211).z = -1171

        Level1Koordinat(3, 212).x = 236
        Level1Koordinat(3, 212).z = -1103

        Level1Koordinat(3, 213).x = 75
        Level1Koordinat(3, 213).z = -1025

        ' From point 213 the step is -241 in x and 113 in z, about 266 units. The line enters the
        ' stretch it passes twice just after this.
        Level1Koordinat(3, 214).x = -166
        Level1Koordinat(3, 214).z = -912

        ' Points 215 to 221 lie within about 10 units of points 258 to 264. For example, 218 is at
        ' (-773, -584) and 261 is at (-773, -589). The line passes this stretch twice, so position
        ' alone cannot tell which pass a car is on. Only the index order separates them.
        Level1Koordinat(3, 215).x = -327
        Level1Koordinat(3, 215).z = -876

        Level1Koordinat(3, 216).x = -489
        Level1Koordinat(3, 216).z = -854

        Level1Koordinat(3, 217).x = -627
        Level1Koordinat(3, 217).z = -782

        Level1Koordinat(3, 218).x = -773
        Level1Koordinat(3, 218).z = -584

        Level1Koordinat(3, 219).x = -791
        Level1Koordinat(3, 219).z = -501

        Level1Koordinat(3, 220).x = -790
        Level1Koordinat(3, 220).z = -422

        Level1Koordinat(3, 221).x = -723
        Level1Koordinat(3, 221).z = -12

        ' Point 221 at (-723, -12) lies about 9 units from point 264 at (-724, -21). After this
        ' pair the passes part. The first goes on in +z to 315 here, and the second turns west
        ' after point 265.
        Level1Koordinat(3, 222).x = -671
        Level1Koordinat(3, 222).z = 315

        Level1Koordinat(3, 223).x = -648
        Level1Koordinat(3, 223).z = 397

        Level1Koordinat(3, 224).x = -603
        Level1Koordinat(3, 224).z = 477

        Level1Koordinat(3, 225).x = -536
        Level1Koordinat(3, 225).z = 559

        ' The x value moves back by 5 units from point 225 while z rises 158, about 158 units in
        ' all. The line stops moving toward +x here.
        Level1Koordinat(3, 226).x = -541
        Level1Koordinat(3, 226).z = 717

        Level1Koordinat(3, 227).x = -469
        Level1Koordinat(3, 227).z = 843

        Level1Koordinat(3, 228).x = -329
        Level1Koordinat(3, 228).z = 841

        Level1Koordinat(3, 229).x = -251
        Level1Koordinat(3, 229).z = 827

        Level1Koordinat(3, 230).x = -55
        Level1Koordinat(3, 230).z = 762

        Level1Koordinat(3, 231).x = 72
        Level1Koordinat(3, 231).z = 683

        Level1Koordinat(3, 232).x = 153
        Level1Koordinat(3, 232).z = 649

        Level1Koordinat(3, 233).x = 234
        Level1Koordinat(3, 233).z = 631

        Level1Koordinat(3, 234).x = 395
        Level1Koordinat(3, 234).z = 630

        Level1Koordinat(3, 235).x = 476
        Level1Koordinat(3, 235).z = 654

        ' From point 235 the step is 144 in x and -1 in z, almost exactly along x.
        Level1Koordinat(3, 236).x = 620
        Level1Koordinat(3, 236).z = 653

        Level1Koordinat(3, 237).x = 699
        Level1Koordinat(3, 237).z = 630

        Level1Koordinat(3, 238).x = 787
        Level1Koordinat(3, 238).z = 536

        Level1Koordinat(3, 239).x = 801
        Level1Koordinat(3, 239).z = 439

        ' Points 239 and 240 share x 801, a 125-unit step purely along z.
        Level1Koordinat(3, 240).x = 801
        Level1Koordinat(3, 240).z = 314

        Level1Koordinat(3, 241).x = 768
        Level1Koordinat(3, 241).z = 89

        Level1Koordinat(3, 242).x = 758
        Level1Koordinat(3, 242).z = -13

        Level1Koordinat(3, 243).x = 695
        Level1Koordinat(3, 243).z = -340

        Level1Koordinat(3, 244).x = 652
        Level1Koordinat(3, 244).z = -421

        Level1Koordinat(3, 245).x = 581
        Level1Koordinat(3, 245).z = -502

        Level1Koordinat(3, 246).x = 573
        Level1Koordinat(3, 246).z = -559

        Level1Koordinat(3, 247).x = 569
        Level1Koordinat(3, 247).z = -666

        Level1Koordinat(3, 248).x = 515
        Level1Koordinat(3, 248).z = -789

        Level1Koordinat(3, 249).x = 385
        Level1Koordinat(3, 249).z = -807

        Level1Koordinat(3, 250).x = 317
        Level1Koordinat(3, 250).z = -802

        Level1Koordinat(3, 251).x = 237
        Level1Koordinat(3, 251).z = -772

        Level1Koordinat(3, 252).x = 87
        Level1Koordinat(3, 252).z = -697

        ' z rises from -772 at point 251 to -697 at point 252, then falls to -732 here and to -961
        ' by point 255. The line doubles back in z within two steps.
        Level1Koordinat(3, 253).x = 27
        Level1Koordinat(3, 253).z = -732

        Level1Koordinat(3, 254).x = 25
        Level1Koordinat(3, 254).z = -837

        Level1Koordinat(3, 255).x = 17
        Level1Koordinat(3, 255).z = -961

        Level1Koordinat(3, 256).x = -79
        Level1Koordinat(3, 256).z = -945

        Level1Koordinat(3, 257).x = -157
        Level1Koordinat(3, 257).z = -915

        ' This is the second pass over the stretch first laid out at points 215 to 221. Moving
        ' points in one pass does not move the other, so the two runs can drift apart.
        Level1Koordinat(3, 258).x = -319
        Level1Koordinat(3, 258).z = -877

        Level1Koordinat(3, 259).x = -480
        Level1Koordinat(3, 259).z = -855

        Level1Koordinat(3, 260).x = -619
        Level1Koordinat(3, 260).z = -785

        Level1Koordinat(3, 261).x = -773
        Level1Koordinat(3, 261).z = -589

        Level1Koordinat(3, 262).x = -789
        Level1Koordinat(3, 262).z = -509

        Level1Koordinat(3, 263).x = -791
        Level1Koordinat(3, 263).z = -426

        Level1Koordinat(3, 264).x = -724
        Level1Koordinat(3, 264).z = -21

        ' From point 264 the step is 14 in x and 114 in z. Point 221 instead leads to point 222 at
        ' z 315. These points set where the second pass leaves the shared stretch.
        Level1Koordinat(3, 265).x = -710
        Level1Koordinat(3, 265).z = 93

        Level1Koordinat(3, 266).x = -751
        Level1Koordinat(3, 266).z = 119

        ' From point 266 the step is -859 in x and 3 in z, the longest run along x in the line. No
        ' points lie between.
        Level1Koordinat(3, 267).x = -1610
        Level1Koordinat(3, 267).z = 122

        ' Points 267 and 268 share z 122, so this 88-unit step runs exactly along x.
        Level1Koordinat(3, 268).x = -1698
        Level1Koordinat(3, 268).z = 122

        Level1Koordinat(3, 269).x = -1807
        Level1Koordinat(3, 269).z = 141

        ' From point 269 the step is -10 in x and 93 in z. Point 270 shares x -1817 with point 1.
        Level1Koordinat(3, 270).x = -1817
        Level1Koordinat(3, 270).z = 234

        ' This is the last point. It sits 423 units from point 1 in z, with x differing by only 1,
        ' so the line ends short of where it starts. No point here bridges that gap. A point 272
        ' would need the second bound raised wherever the array is sized.
        Level1Koordinat(3, 271).x = -1818
        ' The last step, from point 270, is 66 in z and -1 in x. It is shorter than most steps in
        ' the line.
        Level1Koordinat(3, 271).z = 300

    End Sub

#End Region

End Module
