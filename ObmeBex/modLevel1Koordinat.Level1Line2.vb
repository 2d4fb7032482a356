Imports DxVBLibA

Partial Module modLevel1Koordinat

    ''' <summary>
    ''' Writes a fixed route of 271 points into row 2 of the shared Level1Koordinat table, setting
    ''' only the x and z members of entries 1 through 271 in index order. Every value is a literal
    ''' and nothing is read, computed or looped over, so calling the routine again rewrites the same
    ''' numbers and leaves row 2 exactly as it was. The table must already be dimensioned so that a
    ''' first index of 2 and a second index of 271 are valid. Otherwise the first out-of-range
    ''' assignment raises an error, and the points after it stay unset. Entry 0 of the row, the
    ''' other rows, and any member besides x and z are left untouched.
    ''' </summary>
    Sub Level1_Line2_Koordinat()
        ' Point 1 is at (-1791, 725). Point 271 ends at (-1792, 301), about 424 units short of it
        ' along z. Wrapping from the last index back to the first crosses that gap in one step.
        Level1Koordinat(2, 1).x = -1791 : Level1Koordinat(2, 1).z = 725
        ' Points 1 to 9 head toward +z while x rises from -1791 to -1545. The steps here run
        ' between about 61 and 89 units; for example, 1 to 2 is dx 27, dz 75, about 80.
        Level1Koordinat(2, 2).x = -1764 : Level1Koordinat(2, 2).z = 800
        Level1Koordinat(2, 3).x = -1718 : Level1Koordinat(2, 3).z = 876
        Level1Koordinat(2, 4).x = -1670 : Level1Koordinat(2, 4).z = 940
        Level1Koordinat(2, 5).x = -1625 : Level1Koordinat(2, 5).z = 1009
        Level1Koordinat(2, 6).x = -1577 : Level1Koordinat(2, 6).z = 1084
        Level1Koordinat(2, 7).x = -1559 : Level1Koordinat(2, 7).z = 1155
        ' Points 8 and 9 share x = -1545, so that step is a pure 82-unit move along z. After it, x
        ' swings back down to -1624 at point 12 while z keeps climbing.
        Level1Koordinat(2, 8).x = -1545 : Level1Koordinat(2, 8).z = 1214
        Level1Koordinat(2, 9).x = -1545 : Level1Koordinat(2, 9).z = 1296
        Level1Koordinat(2, 10).x = -1583 : Level1Koordinat(2, 10).z = 1377
        Level1Koordinat(2, 11).x = -1612 : Level1Koordinat(2, 11).z = 1459
        Level1Koordinat(2, 12).x = -1624 : Level1Koordinat(2, 12).z = 1540
        Level1Koordinat(2, 13).x = -1623 : Level1Koordinat(2, 13).z = 1620
        ' From point 14 the path bends from +z toward +x. By point 22, z has levelled at 1977, and
        ' the step from 21 to 22 is dx 79 against dz 6.
        Level1Koordinat(2, 14).x = -1611 : Level1Koordinat(2, 14).z = 1673
        Level1Koordinat(2, 15).x = -1579 : Level1Koordinat(2, 15).z = 1739
        Level1Koordinat(2, 16).x = -1552 : Level1Koordinat(2, 16).z = 1792
        Level1Koordinat(2, 17).x = -1506 : Level1Koordinat(2, 17).z = 1860
        Level1Koordinat(2, 18).x = -1440 : Level1Koordinat(2, 18).z = 1901
        Level1Koordinat(2, 19).x = -1376 : Level1Koordinat(2, 19).z = 1937
        Level1Koordinat(2, 20).x = -1293 : Level1Koordinat(2, 20).z = 1957
        Level1Koordinat(2, 21).x = -1215 : Level1Koordinat(2, 21).z = 1971
        Level1Koordinat(2, 22).x = -1136 : Level1Koordinat(2, 22).z = 1977
        ' Points are mostly about 80 units apart, but the spacing is not uniform. From point 22 to
        ' 23, x jumps 240 units (-1136 to -896) while z barely changes. Several later steps are
        ' about 161 or 242 units, so no fixed step length holds across the row.
        Level1Koordinat(2, 23).x = -896 : Level1Koordinat(2, 23).z = 1972
        Level1Koordinat(2, 24).x = -816 : Level1Koordinat(2, 24).z = 1960
        Level1Koordinat(2, 25).x = -736 : Level1Koordinat(2, 25).z = 1941
        Level1Koordinat(2, 26).x = -657 : Level1Koordinat(2, 26).z = 1925
        Level1Koordinat(2, 27).x = -576 : Level1Koordinat(2, 27).z = 1906
        Level1Koordinat(2, 28).x = -499 : Level1Koordinat(2, 28).z = 1886
        Level1Koordinat(2, 29).x = -416 : Level1Koordinat(2, 29).z = 1858
        Level1Koordinat(2, 30).x = -333 : Level1Koordinat(2, 30).z = 1827
        Level1Koordinat(2, 31).x = -254 : Level1Koordinat(2, 31).z = 1792
        Level1Koordinat(2, 32).x = -174 : Level1Koordinat(2, 32).z = 1753
        ' Point 32 to 33 is dx 121, dz -58, about 134 units, and 33 to 34 is about 105 units (dx
        ' 104, dz -17). The spacing widens here before settling back to about 80.
        Level1Koordinat(2, 33).x = -53 : Level1Koordinat(2, 33).z = 1695
        Level1Koordinat(2, 34).x = 51 : Level1Koordinat(2, 34).z = 1678
        Level1Koordinat(2, 35).x = 149 : Level1Koordinat(2, 35).z = 1668
        ' z bottoms out at 1661 here. From point 36 to 49, z climbs back to 1892 while x keeps
        ' gaining about 80 per step.
        Level1Koordinat(2, 36).x = 230 : Level1Koordinat(2, 36).z = 1661
        Level1Koordinat(2, 37).x = 313 : Level1Koordinat(2, 37).z = 1670
        Level1Koordinat(2, 38).x = 392 : Level1Koordinat(2, 38).z = 1677
        Level1Koordinat(2, 39).x = 474 : Level1Koordinat(2, 39).z = 1681
        Level1Koordinat(2, 40).x = 554 : Level1Koordinat(2, 40).z = 1693
        Level1Koordinat(2, 41).x = 635 : Level1Koordinat(2, 41).z = 1712
        Level1Koordinat(2, 42).x = 715 : Level1Koordinat(2, 42).z = 1729
        Level1Koordinat(2, 43).x = 793 : Level1Koordinat(2, 43).z = 1755
        Level1Koordinat(2, 44).x = 875 : Level1Koordinat(2, 44).z = 1780
        Level1Koordinat(2, 45).x = 956 : Level1Koordinat(2, 45).z = 1806
        Level1Koordinat(2, 46).x = 1036 : Level1Koordinat(2, 46).z = 1841
        Level1Koordinat(2, 47).x = 1117 : Level1Koordinat(2, 47).z = 1865
        Level1Koordinat(2, 48).x = 1197 : Level1Koordinat(2, 48).z = 1888
        ' Points 49 and 50 are the z peak of this side, at 1892 and 1890. From here the path turns
        ' toward -z and reaches x 1792, z 1294 by point 59.
        Level1Koordinat(2, 49).x = 1278 : Level1Koordinat(2, 49).z = 1892
        Level1Koordinat(2, 50).x = 1358 : Level1Koordinat(2, 50).z = 1890
        Level1Koordinat(2, 51).x = 1444 : Level1Koordinat(2, 51).z = 1861
        Level1Koordinat(2, 52).x = 1539 : Level1Koordinat(2, 52).z = 1815
        Level1Koordinat(2, 53).x = 1590 : Level1Koordinat(2, 53).z = 1776
        Level1Koordinat(2, 54).x = 1637 : Level1Koordinat(2, 54).z = 1734
        ' Point 54 to 55 is dx 65, dz -113, about 130 units, one of the wider steps on this curve.
        Level1Koordinat(2, 55).x = 1702 : Level1Koordinat(2, 55).z = 1621
        Level1Koordinat(2, 56).x = 1737 : Level1Koordinat(2, 56).z = 1540
        Level1Koordinat(2, 57).x = 1766 : Level1Koordinat(2, 57).z = 1457
        Level1Koordinat(2, 58).x = 1785 : Level1Koordinat(2, 58).z = 1375
        Level1Koordinat(2, 59).x = 1792 : Level1Koordinat(2, 59).z = 1294
        ' Point 59 to 60 is the longest leg of the line. x stays near 1794 while z drops from 1294
        ' to -585, about 1879 units in one step. The straight is defined only by its two ends,
        ' with no points between them.
        Level1Koordinat(2, 60).x = 1796 : Level1Koordinat(2, 60).z = -585
        ' After the straight, points 61 to 67 swing x back from 1796 to 1488 while z keeps
        ' falling. Points 68 to 72 then carry x back up to 1599.
        Level1Koordinat(2, 61).x = 1769 : Level1Koordinat(2, 61).z = -652
        Level1Koordinat(2, 62).x = 1729 : Level1Koordinat(2, 62).z = -720
        Level1Koordinat(2, 63).x = 1671 : Level1Koordinat(2, 63).z = -781
        Level1Koordinat(2, 64).x = 1591 : Level1Koordinat(2, 64).z = -857
        Level1Koordinat(2, 65).x = 1543 : Level1Koordinat(2, 65).z = -912
        Level1Koordinat(2, 66).x = 1499 : Level1Koordinat(2, 66).z = -993
        Level1Koordinat(2, 67).x = 1488 : Level1Koordinat(2, 67).z = -1075
        Level1Koordinat(2, 68).x = 1492 : Level1Koordinat(2, 68).z = -1157
        Level1Koordinat(2, 69).x = 1518 : Level1Koordinat(2, 69).z = -1244
        Level1Koordinat(2, 70).x = 1545 : Level1Koordinat(2, 70).z = -1320
        Level1Koordinat(2, 71).x = 1572 : Level1Koordinat(2, 71).z = -1402
        Level1Koordinat(2, 72).x = 1599 : Level1Koordinat(2, 72).z = -1483
        ' Points 72 and 73 share x = 1599, so this step is a pure 82-unit move along -z.
        Level1Koordinat(2, 73).x = 1599 : Level1Koordinat(2, 73).z = -1565
        Level1Koordinat(2, 74).x = 1576 : Level1Koordinat(2, 74).z = -1631
        Level1Koordinat(2, 75).x = 1502 : Level1Koordinat(2, 75).z = -1697
        Level1Koordinat(2, 76).x = 1446 : Level1Koordinat(2, 76).z = -1740
        Level1Koordinat(2, 77).x = 1365 : Level1Koordinat(2, 77).z = -1777
        ' Points 78 and 79 share z = -1787, the lowest z in the row, so that step is a pure
        ' 81-unit move along -x.
        Level1Koordinat(2, 78).x = 1284 : Level1Koordinat(2, 78).z = -1787
        Level1Koordinat(2, 79).x = 1203 : Level1Koordinat(2, 79).z = -1787
        Level1Koordinat(2, 80).x = 1123 : Level1Koordinat(2, 80).z = -1782
        Level1Koordinat(2, 81).x = 1043 : Level1Koordinat(2, 81).z = -1774
        Level1Koordinat(2, 82).x = 962 : Level1Koordinat(2, 82).z = -1756
        Level1Koordinat(2, 83).x = 881 : Level1Koordinat(2, 83).z = -1738
        Level1Koordinat(2, 84).x = 801 : Level1Koordinat(2, 84).z = -1720
        Level1Koordinat(2, 85).x = 719 : Level1Koordinat(2, 85).z = -1696
        Level1Koordinat(2, 86).x = 640 : Level1Koordinat(2, 86).z = -1675
        Level1Koordinat(2, 87).x = 559 : Level1Koordinat(2, 87).z = -1650
        Level1Koordinat(2, 88).x = 478 : Level1Koordinat(2, 88).z = -1622
        Level1Koordinat(2, 89).x = 398 : Level1Koordinat(2, 89).z = -1599
        ' Point 89 to 90 is dx -242, dz 66, about 251 units, roughly three of the usual steps in
        ' one.
        Level1Koordinat(2, 90).x = 156 : Level1Koordinat(2, 90).z = -1533
        Level1Koordinat(2, 91).x = 76 : Level1Koordinat(2, 91).z = -1513
        Level1Koordinat(2, 92).x = -5 : Level1Koordinat(2, 92).z = -1490
        Level1Koordinat(2, 93).x = -85 : Level1Koordinat(2, 93).z = -1469
        ' Point 93 to 94 runs 403 units along x, from -85 to -488, at a constant z of -1469.
        Level1Koordinat(2, 94).x = -488 : Level1Koordinat(2, 94).z = -1469
        Level1Koordinat(2, 95).x = -569 : Level1Koordinat(2, 95).z = -1470
        ' Points 95 to 98 step x by exactly -161 three times, with z moving only 11 to 17 units
        ' each time, so each leg is about 162 units.
        Level1Koordinat(2, 96).x = -730 : Level1Koordinat(2, 96).z = -1484
        Level1Koordinat(2, 97).x = -891 : Level1Koordinat(2, 97).z = -1501
        Level1Koordinat(2, 98).x = -1052 : Level1Koordinat(2, 98).z = -1512
        ' From point 98 the path turns from -x toward +z. By point 105, x has slowed to -1466
        ' while z has risen from -1512 to -1236.
        Level1Koordinat(2, 99).x = -1132 : Level1Koordinat(2, 99).z = -1507
        Level1Koordinat(2, 100).x = -1213 : Level1Koordinat(2, 100).z = -1491
        Level1Koordinat(2, 101).x = -1293 : Level1Koordinat(2, 101).z = -1461
        Level1Koordinat(2, 102).x = -1348 : Level1Koordinat(2, 102).z = -1423
        Level1Koordinat(2, 103).x = -1412 : Level1Koordinat(2, 103).z = -1374
        Level1Koordinat(2, 104).x = -1446 : Level1Koordinat(2, 104).z = -1312
        Level1Koordinat(2, 105).x = -1466 : Level1Koordinat(2, 105).z = -1236
        ' Point 105 to 106 is another long straight. z climbs from -1236 to 561, about 1797 units,
        ' while x stays near -1468.
        Level1Koordinat(2, 106).x = -1469 : Level1Koordinat(2, 106).z = 561
        ' Points 107 to 109 bend away from the straight toward +x, with steps of about 85, 138 and
        ' 151 units.
        Level1Koordinat(2, 107).x = -1444 : Level1Koordinat(2, 107).z = 643
        Level1Koordinat(2, 108).x = -1376 : Level1Koordinat(2, 108).z = 763
        Level1Koordinat(2, 109).x = -1292 : Level1Koordinat(2, 109).z = 889
        ' Point 109 to 110 covers about 357 units diagonally (dx 193, dz 300), several times the
        ' usual spacing.
        Level1Koordinat(2, 110).x = -1099 : Level1Koordinat(2, 110).z = 1189
        Level1Koordinat(2, 111).x = -1031 : Level1Koordinat(2, 111).z = 1286
        Level1Koordinat(2, 112).x = -928 : Level1Koordinat(2, 112).z = 1368
        Level1Koordinat(2, 113).x = -794 : Level1Koordinat(2, 113).z = 1426
        Level1Koordinat(2, 114).x = -654 : Level1Koordinat(2, 114).z = 1463
        Level1Koordinat(2, 115).x = -573 : Level1Koordinat(2, 115).z = 1480
        ' Point 115 to 116 is dx 242, dz 40, about 245 units. From here z falls again, from 1520
        ' to 1366 by point 122.
        Level1Koordinat(2, 116).x = -331 : Level1Koordinat(2, 116).z = 1520
        Level1Koordinat(2, 117).x = -251 : Level1Koordinat(2, 117).z = 1493
        Level1Koordinat(2, 118).x = -167 : Level1Koordinat(2, 118).z = 1443
        Level1Koordinat(2, 119).x = -90 : Level1Koordinat(2, 119).z = 1403
        Level1Koordinat(2, 120).x = -9 : Level1Koordinat(2, 120).z = 1379
        Level1Koordinat(2, 121).x = 72 : Level1Koordinat(2, 121).z = 1367
        Level1Koordinat(2, 122).x = 152 : Level1Koordinat(2, 122).z = 1366
        ' Points 122 to 127 advance x by exactly 161 each step. The first of these is a pure x
        ' move, because 122 and 123 both sit at z = 1366.
        Level1Koordinat(2, 123).x = 313 : Level1Koordinat(2, 123).z = 1366
        Level1Koordinat(2, 124).x = 474 : Level1Koordinat(2, 124).z = 1376
        Level1Koordinat(2, 125).x = 635 : Level1Koordinat(2, 125).z = 1418
        Level1Koordinat(2, 126).x = 796 : Level1Koordinat(2, 126).z = 1468
        Level1Koordinat(2, 127).x = 957 : Level1Koordinat(2, 127).z = 1521
        Level1Koordinat(2, 128).x = 1038 : Level1Koordinat(2, 128).z = 1537
        ' Points 128 and 129 share z = 1537, the top of this curve, so that step is a pure 80-unit
        ' move along x.
        Level1Koordinat(2, 129).x = 1118 : Level1Koordinat(2, 129).z = 1537
        Level1Koordinat(2, 130).x = 1187 : Level1Koordinat(2, 130).z = 1526
        Level1Koordinat(2, 131).x = 1299 : Level1Koordinat(2, 131).z = 1472
        Level1Koordinat(2, 132).x = 1339 : Level1Koordinat(2, 132).z = 1437
        ' Point 132 to 133 is dx 117, dz -142, about 184 units. Point 135 to 136 is about 163
        ' units (dx 20, dz -162), just before the long straight.
        Level1Koordinat(2, 133).x = 1456 : Level1Koordinat(2, 133).z = 1295
        Level1Koordinat(2, 134).x = 1483 : Level1Koordinat(2, 134).z = 1212
        Level1Koordinat(2, 135).x = 1494 : Level1Koordinat(2, 135).z = 1130
        Level1Koordinat(2, 136).x = 1514 : Level1Koordinat(2, 136).z = 968
        ' Point 136 to 137 holds x at 1514 and moves z from 968 to -422, a single step of 1390
        ' units.
        Level1Koordinat(2, 137).x = 1514 : Level1Koordinat(2, 137).z = -422
        Level1Koordinat(2, 138).x = 1498 : Level1Koordinat(2, 138).z = -503
        Level1Koordinat(2, 139).x = 1475 : Level1Koordinat(2, 139).z = -584
        Level1Koordinat(2, 140).x = 1440 : Level1Koordinat(2, 140).z = -667
        Level1Koordinat(2, 141).x = 1360 : Level1Koordinat(2, 141).z = -814
        ' Point 141 to 142 is dx -160, dz -260, about 305 units, and 142 to 143 adds another 238
        ' (dx -139, dz -193).
        Level1Koordinat(2, 142).x = 1200 : Level1Koordinat(2, 142).z = -1074
        Level1Koordinat(2, 143).x = 1061 : Level1Koordinat(2, 143).z = -1267
        Level1Koordinat(2, 144).x = 947 : Level1Koordinat(2, 144).z = -1405
        Level1Koordinat(2, 145).x = 882 : Level1Koordinat(2, 145).z = -1452
        Level1Koordinat(2, 146).x = 802 : Level1Koordinat(2, 146).z = -1466
        Level1Koordinat(2, 147).x = 639 : Level1Koordinat(2, 147).z = -1427
        ' Points 148 to 150 reuse the x values of points 89, 92 and 93 (398, -5, -85) but sit
        ' about 240 to 260 units higher in z. Point 154 likewise reuses x = -1052 from point 98,
        ' 243 units higher.
        Level1Koordinat(2, 148).x = 398 : Level1Koordinat(2, 148).z = -1351
        ' Point 148 to 149 is about 420 units (dx -403, dz 118). Point 150 to 151 is about 401
        ' units along x, with z moving only 2.
        Level1Koordinat(2, 149).x = -5 : Level1Koordinat(2, 149).z = -1233
        Level1Koordinat(2, 150).x = -85 : Level1Koordinat(2, 150).z = -1228
        Level1Koordinat(2, 151).x = -486 : Level1Koordinat(2, 151).z = -1230
        Level1Koordinat(2, 152).x = -650 : Level1Koordinat(2, 152).z = -1246
        Level1Koordinat(2, 153).x = -810 : Level1Koordinat(2, 153).z = -1267
        Level1Koordinat(2, 154).x = -1052 : Level1Koordinat(2, 154).z = -1269
        Level1Koordinat(2, 155).x = -1113 : Level1Koordinat(2, 155).z = -1237
        Level1Koordinat(2, 156).x = -1160 : Level1Koordinat(2, 156).z = -1171
        Level1Koordinat(2, 157).x = -1180 : Level1Koordinat(2, 157).z = -1120
        Level1Koordinat(2, 158).x = -1183 : Level1Koordinat(2, 158).z = -1053
        Level1Koordinat(2, 159).x = -1186 : Level1Koordinat(2, 159).z = -960
        ' Points 159 and 160 share x = -1186. From 160 to 164, z rises by 163 to 166 units per
        ' step, and 164 to 165 stretches to about 246 (dx 37, dz 243).
        Level1Koordinat(2, 160).x = -1186 : Level1Koordinat(2, 160).z = -828
        Level1Koordinat(2, 161).x = -1160 : Level1Koordinat(2, 161).z = -664
        Level1Koordinat(2, 162).x = -1131 : Level1Koordinat(2, 162).z = -501
        Level1Koordinat(2, 163).x = -1108 : Level1Koordinat(2, 163).z = -338
        Level1Koordinat(2, 164).x = -1082 : Level1Koordinat(2, 164).z = -172
        Level1Koordinat(2, 165).x = -1045 : Level1Koordinat(2, 165).z = 71
        Level1Koordinat(2, 166).x = -1020 : Level1Koordinat(2, 166).z = 234
        Level1Koordinat(2, 167).x = -993 : Level1Koordinat(2, 167).z = 398
        Level1Koordinat(2, 168).x = -979 : Level1Koordinat(2, 168).z = 479
        Level1Koordinat(2, 169).x = -960 : Level1Koordinat(2, 169).z = 560
        Level1Koordinat(2, 170).x = -916 : Level1Koordinat(2, 170).z = 642
        ' Point 170 to 171 is dx 126, dz 129, about 180 units. Points 171 to 176 then hold x
        ' between -791 and -771 while z climbs to 1104.
        Level1Koordinat(2, 171).x = -790 : Level1Koordinat(2, 171).z = 771
        Level1Koordinat(2, 172).x = -777 : Level1Koordinat(2, 172).z = 845
        Level1Koordinat(2, 173).x = -771 : Level1Koordinat(2, 173).z = 889
        Level1Koordinat(2, 174).x = -789 : Level1Koordinat(2, 174).z = 974
        Level1Koordinat(2, 175).x = -791 : Level1Koordinat(2, 175).z = 1045
        Level1Koordinat(2, 176).x = -777 : Level1Koordinat(2, 176).z = 1104
        Level1Koordinat(2, 177).x = -730 : Level1Koordinat(2, 177).z = 1164
        Level1Koordinat(2, 178).x = -632 : Level1Koordinat(2, 178).z = 1222
        Level1Koordinat(2, 179).x = -574 : Level1Koordinat(2, 179).z = 1228
        Level1Koordinat(2, 180).x = -411 : Level1Koordinat(2, 180).z = 1224
        ' Point 180 to 181 is about 255 units (dx 241, dz -82), and 186 to 187 is about 244 (dx
        ' 240, dz 42).
        Level1Koordinat(2, 181).x = -170 : Level1Koordinat(2, 181).z = 1142
        Level1Koordinat(2, 182).x = -7 : Level1Koordinat(2, 182).z = 1061
        Level1Koordinat(2, 183).x = 150 : Level1Koordinat(2, 183).z = 957
        Level1Koordinat(2, 184).x = 230 : Level1Koordinat(2, 184).z = 932
        Level1Koordinat(2, 185).x = 394 : Level1Koordinat(2, 185).z = 914
        Level1Koordinat(2, 186).x = 556 : Level1Koordinat(2, 186).z = 911
        Level1Koordinat(2, 187).x = 796 : Level1Koordinat(2, 187).z = 953
        Level1Koordinat(2, 188).x = 958 : Level1Koordinat(2, 188).z = 947
        Level1Koordinat(2, 189).x = 1041 : Level1Koordinat(2, 189).z = 910
        Level1Koordinat(2, 190).x = 1129 : Level1Koordinat(2, 190).z = 834
        Level1Koordinat(2, 191).x = 1156 : Level1Koordinat(2, 191).z = 771
        Level1Koordinat(2, 192).x = 1169 : Level1Koordinat(2, 192).z = 709
        Level1Koordinat(2, 193).x = 1182 : Level1Koordinat(2, 193).z = 641
        Level1Koordinat(2, 194).x = 1180 : Level1Koordinat(2, 194).z = 558
        Level1Koordinat(2, 195).x = 1151 : Level1Koordinat(2, 195).z = 395
        ' Points 195 to 198 are long steps toward -z, of about 246, 337 and 244 units, while x
        ' drifts only from 1151 to 1031.
        Level1Koordinat(2, 196).x = 1121 : Level1Koordinat(2, 196).z = 151
        Level1Koordinat(2, 197).x = 1073 : Level1Koordinat(2, 197).z = -183
        Level1Koordinat(2, 198).x = 1031 : Level1Koordinat(2, 198).z = -423
        Level1Koordinat(2, 199).x = 1019 : Level1Koordinat(2, 199).z = -504
        Level1Koordinat(2, 200).x = 996 : Level1Koordinat(2, 200).z = -573
        Level1Koordinat(2, 201).x = 955 : Level1Koordinat(2, 201).z = -620
        Level1Koordinat(2, 202).x = 842 : Level1Koordinat(2, 202).z = -717
        Level1Koordinat(2, 203).x = 802 : Level1Koordinat(2, 203).z = -770
        Level1Koordinat(2, 204).x = 788 : Level1Koordinat(2, 204).z = -829
        Level1Koordinat(2, 205).x = 804 : Level1Koordinat(2, 205).z = -993
        Level1Koordinat(2, 206).x = 797 : Level1Koordinat(2, 206).z = -1075
        Level1Koordinat(2, 207).x = 756 : Level1Koordinat(2, 207).z = -1148
        Level1Koordinat(2, 208).x = 704 : Level1Koordinat(2, 208).z = -1183
        Level1Koordinat(2, 209).x = 638 : Level1Koordinat(2, 209).z = -1198
        Level1Koordinat(2, 210).x = 561 : Level1Koordinat(2, 210).z = -1197
        ' Point 210 to 211 is dx -163, dz 51, about 171 units. The next two steps are about 178
        ' and 177, and 213 to 214 is about 267 (dx -241, dz 114).
        Level1Koordinat(2, 211).x = 398 : Level1Koordinat(2, 211).z = -1146
        Level1Koordinat(2, 212).x = 235 : Level1Koordinat(2, 212).z = -1075
        Level1Koordinat(2, 213).x = 75 : Level1Koordinat(2, 213).z = -999
        ' Points 214 to 221 are driven again by points 257 to 264, and each pair lies within about
        ' 11 units of the other. For example, 216 is at (-487, -832) and 259 is at (-479, -832). A
        ' position on this stretch therefore matches two indices, and only the index tells the two
        ' passes apart.
        Level1Koordinat(2, 214).x = -166 : Level1Koordinat(2, 214).z = -885
        Level1Koordinat(2, 215).x = -328 : Level1Koordinat(2, 215).z = -853
        Level1Koordinat(2, 216).x = -487 : Level1Koordinat(2, 216).z = -832
        Level1Koordinat(2, 217).x = -614 : Level1Koordinat(2, 217).z = -759
        Level1Koordinat(2, 218).x = -741 : Level1Koordinat(2, 218).z = -586
        Level1Koordinat(2, 219).x = -758 : Level1Koordinat(2, 219).z = -505
        Level1Koordinat(2, 220).x = -762 : Level1Koordinat(2, 220).z = -422
        ' Point 220 to 221 covers about 419 units (dx 68, dz 413). The matching step from 263 to
        ' 264 on the second pass covers about 412 units.
        Level1Koordinat(2, 221).x = -694 : Level1Koordinat(2, 221).z = -9
        ' Point 221 to 222 is another long climb in z, about 330 units (dx 50, dz 326), continuing
        ' the jump that began at 220.
        Level1Koordinat(2, 222).x = -644 : Level1Koordinat(2, 222).z = 317
        Level1Koordinat(2, 223).x = -616 : Level1Koordinat(2, 223).z = 397
        Level1Koordinat(2, 224).x = -563 : Level1Koordinat(2, 224).z = 476
        Level1Koordinat(2, 225).x = -510 : Level1Koordinat(2, 225).z = 559
        ' Point 225 to 226 moves x back by 6 while z gains 152. The path then swings toward +x
        ' through points 227 and 228.
        Level1Koordinat(2, 226).x = -516 : Level1Koordinat(2, 226).z = 711
        Level1Koordinat(2, 227).x = -455 : Level1Koordinat(2, 227).z = 817
        Level1Koordinat(2, 228).x = -330 : Level1Koordinat(2, 228).z = 814
        Level1Koordinat(2, 229).x = -249 : Level1Koordinat(2, 229).z = 803
        ' Point 229 to 230 is about 207 units (dx 195, dz -70).
        Level1Koordinat(2, 230).x = -54 : Level1Koordinat(2, 230).z = 733
        Level1Koordinat(2, 231).x = 73 : Level1Koordinat(2, 231).z = 649
        Level1Koordinat(2, 232).x = 153 : Level1Koordinat(2, 232).z = 624
        Level1Koordinat(2, 233).x = 234 : Level1Koordinat(2, 233).z = 606
        ' Points 233 and 234 share z = 606, so this is a pure 161-unit move along x. Point 235 to
        ' 236 is nearly the same, dx 143 with z changing by 1.
        Level1Koordinat(2, 234).x = 395 : Level1Koordinat(2, 234).z = 606
        Level1Koordinat(2, 235).x = 476 : Level1Koordinat(2, 235).z = 627
        Level1Koordinat(2, 236).x = 619 : Level1Koordinat(2, 236).z = 626
        Level1Koordinat(2, 237).x = 689 : Level1Koordinat(2, 237).z = 602
        Level1Koordinat(2, 238).x = 758 : Level1Koordinat(2, 238).z = 522
        Level1Koordinat(2, 239).x = 774 : Level1Koordinat(2, 239).z = 437
        ' Points 239 and 240 share x = 774, a pure 123-unit move along -z. The wider steps that
        ' follow are about 228 units (240 to 241) and 334 units (242 to 243).
        Level1Koordinat(2, 240).x = 774 : Level1Koordinat(2, 240).z = 314
        Level1Koordinat(2, 241).x = 743 : Level1Koordinat(2, 241).z = 88
        Level1Koordinat(2, 242).x = 735 : Level1Koordinat(2, 242).z = -13
        Level1Koordinat(2, 243).x = 666 : Level1Koordinat(2, 243).z = -340
        Level1Koordinat(2, 244).x = 618 : Level1Koordinat(2, 244).z = -420
        Level1Koordinat(2, 245).x = 550 : Level1Koordinat(2, 245).z = -502
        Level1Koordinat(2, 246).x = 548 : Level1Koordinat(2, 246).z = -556
        ' Points 245 to 247 hold x between 545 and 550 while z falls from -502 to -666. The step
        ' from 246 to 247 alone covers 110 units.
        Level1Koordinat(2, 247).x = 545 : Level1Koordinat(2, 247).z = -666
        Level1Koordinat(2, 248).x = 494 : Level1Koordinat(2, 248).z = -768
        Level1Koordinat(2, 249).x = 388 : Level1Koordinat(2, 249).z = -783
        Level1Koordinat(2, 250).x = 317 : Level1Koordinat(2, 250).z = -775
        Level1Koordinat(2, 251).x = 236 : Level1Koordinat(2, 251).z = -743
        ' Point 251 to 252 is about 162 units (dx -145, dz 72). After 252 the path turns back
        ' toward -z, and points 253 to 255 keep x between 0 and 10.
        Level1Koordinat(2, 252).x = 91 : Level1Koordinat(2, 252).z = -671
        Level1Koordinat(2, 253).x = 10 : Level1Koordinat(2, 253).z = -718
        Level1Koordinat(2, 254).x = 7 : Level1Koordinat(2, 254).z = -835
        Level1Koordinat(2, 255).x = 0 : Level1Koordinat(2, 255).z = -933
        Level1Koordinat(2, 256).x = -82 : Level1Koordinat(2, 256).z = -922
        ' Start of the second pass over the stretch of points 214 to 221. The two runs are
        ' separate entries, so editing one does not move the other.
        Level1Koordinat(2, 257).x = -157 : Level1Koordinat(2, 257).z = -889
        Level1Koordinat(2, 258).x = -321 : Level1Koordinat(2, 258).z = -854
        Level1Koordinat(2, 259).x = -479 : Level1Koordinat(2, 259).z = -832
        Level1Koordinat(2, 260).x = -608 : Level1Koordinat(2, 260).z = -763
        Level1Koordinat(2, 261).x = -741 : Level1Koordinat(2, 261).z = -591
        Level1Koordinat(2, 262).x = -756 : Level1Koordinat(2, 262).z = -516
        Level1Koordinat(2, 263).x = -763 : Level1Koordinat(2, 263).z = -427
        Level1Koordinat(2, 264).x = -697 : Level1Koordinat(2, 264).z = -20
        ' Point 264 to 265 is about 120 units (dx 14, dz 119). Point 265 to 266 then turns toward
        ' -x, ahead of the long run to -1611.
        Level1Koordinat(2, 265).x = -683 : Level1Koordinat(2, 265).z = 99
        Level1Koordinat(2, 266).x = -749 : Level1Koordinat(2, 266).z = 140
        ' Point 266 to 267 runs 862 units along x, from -749 to -1611, with z held near 140.
        Level1Koordinat(2, 267).x = -1611 : Level1Koordinat(2, 267).z = 139
        Level1Koordinat(2, 268).x = -1698 : Level1Koordinat(2, 268).z = 137
        Level1Koordinat(2, 269).x = -1788 : Level1Koordinat(2, 269).z = 156
        ' Points 270 and 271 share x = -1792, so the final step is a pure 70-unit move along +z.
        ' The step before it, 269 to 270, is dx -4, dz 75.
        Level1Koordinat(2, 270).x = -1792 : Level1Koordinat(2, 270).z = 231
        Level1Koordinat(2, 271).x = -1792 : Level1Koordinat(2, 271).z = 301
    End Sub

End Module
