' Fills row 5 of Level1Koordinat with 271 points, indices 1 to 271 in order, each given a fixed x
' and z value. Only x and z are written, so any other member of each element keeps whatever value
' it had before the call. The routine reads nothing and computes nothing, so calling it again
' writes the same numbers. Neighbouring indices mostly lie about 80 units apart, with a few much
' longer steps noted below. Level1Koordinat must already accept first index 5 and second index up
' to 271 before this runs.
Imports DxVBLibA

Partial Module modLevel1Koordinat

    '*** Variable Public Untuk Menampung Koordinat
    '*** First (1) Untuk Line Ke
    '*** Second (2) Untuk Nomor Kotak Yang Saling Terhubung

    Public Sub Level1_Line5_Koordinat()
        '*** Kotak 1
        Level1Koordinat(5, 1).x = -1740
        ' Point 1 is (-1740, 725). Writes happen one at a time and nothing is undone, so if any
        ' write fails, the points before it keep their new values and the later ones stay as they
        ' were.
        Level1Koordinat(5, 1).z = 725
        '*** Kotak 2
        Level1Koordinat(5, 2).x = -1713
        ' Point 2 lies 27 units along x and 74 along z from point 1, about 79 units away (27² +
        ' 74² = 6205, whose root is about 78.8). Most later steps have about this length.
        Level1Koordinat(5, 2).z = 799
        '*** Kotak 3
        Level1Koordinat(5, 3).x = -1668
        Level1Koordinat(5, 3).z = 872
        '*** Kotak 4
        Level1Koordinat(5, 4).x = -1631
        Level1Koordinat(5, 4).z = 924
        '*** Kotak 5
        Level1Koordinat(5, 5).x = -1583
        Level1Koordinat(5, 5).z = 991
        '*** Kotak 6
        Level1Koordinat(5, 6).x = -1536
        Level1Koordinat(5, 6).z = 1065
        '*** Kotak 7
        Level1Koordinat(5, 7).x = -1519
        Level1Koordinat(5, 7).z = 1141
        '*** Kotak 8
        Level1Koordinat(5, 8).x = -1514
        Level1Koordinat(5, 8).z = 1215
        '*** Kotak 9
        Level1Koordinat(5, 9).x = -1515
        ' Points 7 to 9 keep x within 5 units (-1519, -1514, -1515) while z rises by 74 and then
        ' 81, so this stretch runs almost straight along z.
        Level1Koordinat(5, 9).z = 1296
        '*** Kotak 10
        Level1Koordinat(5, 10).x = -1535
        Level1Koordinat(5, 10).z = 1377
        '*** Kotak 11
        Level1Koordinat(5, 11).x = -1574
        Level1Koordinat(5, 11).z = 1458
        '*** Kotak 12
        Level1Koordinat(5, 12).x = -1591
        Level1Koordinat(5, 12).z = 1541
        '*** Kotak 13
        Level1Koordinat(5, 13).x = -1588
        Level1Koordinat(5, 13).z = 1618
        '*** Kotak 14
        Level1Koordinat(5, 14).x = -1578
        Level1Koordinat(5, 14).z = 1653
        '*** Kotak 15
        Level1Koordinat(5, 15).x = -1549
        Level1Koordinat(5, 15).z = 1716
        '*** Kotak 16
        Level1Koordinat(5, 16).x = -1525
        Level1Koordinat(5, 16).z = 1771
        '*** Kotak 17
        Level1Koordinat(5, 17).x = -1482
        Level1Koordinat(5, 17).z = 1833
        '*** Kotak 18
        Level1Koordinat(5, 18).x = -1428
        Level1Koordinat(5, 18).z = 1870
        '*** Kotak 19
        Level1Koordinat(5, 19).x = -1371
        Level1Koordinat(5, 19).z = 1904
        '*** Kotak 20
        Level1Koordinat(5, 20).x = -1284
        Level1Koordinat(5, 20).z = 1919
        '*** Kotak 21
        Level1Koordinat(5, 21).x = -1208
        Level1Koordinat(5, 21).z = 1931
        '*** Kotak 22
        Level1Koordinat(5, 22).x = -1135
        Level1Koordinat(5, 22).z = 1941
        '*** Kotak 23
        Level1Koordinat(5, 23).x = -897
        ' From point 22 to point 23, x jumps from -1135 to -897, 238 units, while z only drops
        ' from 1941 to 1929. That single step spans roughly three of the usual 80-unit steps.
        Level1Koordinat(5, 23).z = 1929
        '*** Kotak 24
        Level1Koordinat(5, 24).x = -818
        Level1Koordinat(5, 24).z = 1916
        '*** Kotak 25
        Level1Koordinat(5, 25).x = -736
        Level1Koordinat(5, 25).z = 1902
        '*** Kotak 26
        Level1Koordinat(5, 26).x = -657
        Level1Koordinat(5, 26).z = 1882
        '*** Kotak 27
        Level1Koordinat(5, 27).x = -575
        Level1Koordinat(5, 27).z = 1863
        '*** Kotak 28
        Level1Koordinat(5, 28).x = -494
        Level1Koordinat(5, 28).z = 1841
        '*** Kotak 29
        Level1Koordinat(5, 29).x = -414
        Level1Koordinat(5, 29).z = 1819
        '*** Kotak 30
        Level1Koordinat(5, 30).x = -334
        Level1Koordinat(5, 30).z = 1785
        '*** Kotak 31
        Level1Koordinat(5, 31).x = -255
        Level1Koordinat(5, 31).z = 1746
        '*** Kotak 32
        Level1Koordinat(5, 32).x = -173
        Level1Koordinat(5, 32).z = 1703
        '*** Kotak 33
        Level1Koordinat(5, 33).x = -54
        Level1Koordinat(5, 33).z = 1655
        '*** Kotak 34
        Level1Koordinat(5, 34).x = 52
        ' Between point 33 (-54) and point 34 (52), x changes sign. The step is 106 along x and
        ' only -14 along z.
        Level1Koordinat(5, 34).z = 1641
        '*** Kotak 35
        Level1Koordinat(5, 35).x = 150
        Level1Koordinat(5, 35).z = 1635
        '*** Kotak 36
        Level1Koordinat(5, 36).x = 230
        Level1Koordinat(5, 36).z = 1632
        '*** Kotak 37
        Level1Koordinat(5, 37).x = 312
        Level1Koordinat(5, 37).z = 1636
        '*** Kotak 38
        Level1Koordinat(5, 38).x = 391
        Level1Koordinat(5, 38).z = 1640
        '*** Kotak 39
        Level1Koordinat(5, 39).x = 473
        Level1Koordinat(5, 39).z = 1642
        '*** Kotak 40
        Level1Koordinat(5, 40).x = 553
        Level1Koordinat(5, 40).z = 1655
        '*** Kotak 41
        Level1Koordinat(5, 41).x = 634
        Level1Koordinat(5, 41).z = 1674
        '*** Kotak 42
        Level1Koordinat(5, 42).x = 714
        Level1Koordinat(5, 42).z = 1692
        '*** Kotak 43
        Level1Koordinat(5, 43).x = 793
        Level1Koordinat(5, 43).z = 1713
        '*** Kotak 44
        Level1Koordinat(5, 44).x = 875
        Level1Koordinat(5, 44).z = 1740
        '*** Kotak 45
        Level1Koordinat(5, 45).x = 955
        Level1Koordinat(5, 45).z = 1769
        '*** Kotak 46
        Level1Koordinat(5, 46).x = 1036
        Level1Koordinat(5, 46).z = 1800
        '*** Kotak 47
        Level1Koordinat(5, 47).x = 1116
        Level1Koordinat(5, 47).z = 1826
        '*** Kotak 48
        Level1Koordinat(5, 48).x = 1197
        Level1Koordinat(5, 48).z = 1851
        '*** Kotak 49
        Level1Koordinat(5, 49).x = 1278
        Level1Koordinat(5, 49).z = 1853
        '*** Kotak 50
        Level1Koordinat(5, 50).x = 1358
        Level1Koordinat(5, 50).z = 1850
        '*** Kotak 51
        Level1Koordinat(5, 51).x = 1439
        Level1Koordinat(5, 51).z = 1824
        '*** Kotak 52
        Level1Koordinat(5, 52).x = 1518
        Level1Koordinat(5, 52).z = 1784
        '*** Kotak 53
        Level1Koordinat(5, 53).x = 1568
        Level1Koordinat(5, 53).z = 1747
        '*** Kotak 54
        Level1Koordinat(5, 54).x = 1611
        Level1Koordinat(5, 54).z = 1705
        '*** Kotak 55
        Level1Koordinat(5, 55).x = 1663
        Level1Koordinat(5, 55).z = 1622
        '*** Kotak 56
        Level1Koordinat(5, 56).x = 1698
        Level1Koordinat(5, 56).z = 1540
        '*** Kotak 57
        Level1Koordinat(5, 57).x = 1731
        Level1Koordinat(5, 57).z = 1457
        '*** Kotak 58
        Level1Koordinat(5, 58).x = 1746
        Level1Koordinat(5, 58).z = 1375
        '*** Kotak 59
        Level1Koordinat(5, 59).x = 1757
        Level1Koordinat(5, 59).z = 1294
        '*** Kotak 60
        Level1Koordinat(5, 60).x = 1760
        ' From point 59 (1757, 1294) to point 60 (1760, -585), z drops by 1879 while x moves only
        ' 3. That is the longest step in the row, running straight along z.
        Level1Koordinat(5, 60).z = -585
        '*** Kotak 61
        Level1Koordinat(5, 61).x = 1739
        Level1Koordinat(5, 61).z = -638
        '*** Kotak 62
        Level1Koordinat(5, 62).x = 1706
        Level1Koordinat(5, 62).z = -703
        '*** Kotak 63
        Level1Koordinat(5, 63).x = 1647
        Level1Koordinat(5, 63).z = -763
        '*** Kotak 64
        Level1Koordinat(5, 64).x = 1559
        Level1Koordinat(5, 64).z = -839
        '*** Kotak 65
        Level1Koordinat(5, 65).x = 1493
        Level1Koordinat(5, 65).z = -919
        '*** Kotak 66
        Level1Koordinat(5, 66).x = 1458
        Level1Koordinat(5, 66).z = -994
        '*** Kotak 67
        Level1Koordinat(5, 67).x = 1451
        Level1Koordinat(5, 67).z = -1075
        '*** Kotak 68
        Level1Koordinat(5, 68).x = 1455
        Level1Koordinat(5, 68).z = -1157
        '*** Kotak 69
        Level1Koordinat(5, 69).x = 1480
        Level1Koordinat(5, 69).z = -1244
        '*** Kotak 70
        Level1Koordinat(5, 70).x = 1504
        Level1Koordinat(5, 70).z = -1320
        '*** Kotak 71
        Level1Koordinat(5, 71).x = 1531
        Level1Koordinat(5, 71).z = -1402
        '*** Kotak 72
        Level1Koordinat(5, 72).x = 1560
        Level1Koordinat(5, 72).z = -1483
        '*** Kotak 73
        Level1Koordinat(5, 73).x = 1560
        ' Points 72 and 73 share x = 1560, and z moves from -1483 to -1566, so this step runs
        ' purely along z, 83 units long.
        Level1Koordinat(5, 73).z = -1566
        '*** Kotak 74
        Level1Koordinat(5, 74).x = 1534
        Level1Koordinat(5, 74).z = -1615
        '*** Kotak 75
        Level1Koordinat(5, 75).x = 1485
        Level1Koordinat(5, 75).z = -1659
        '*** Kotak 76
        Level1Koordinat(5, 76).x = 1446
        Level1Koordinat(5, 76).z = -1691
        '*** Kotak 77
        Level1Koordinat(5, 77).x = 1365
        Level1Koordinat(5, 77).z = -1737
        '*** Kotak 78
        Level1Koordinat(5, 78).x = 1284
        Level1Koordinat(5, 78).z = -1749
        '*** Kotak 79
        Level1Koordinat(5, 79).x = 1203
        ' Points 78 and 79 share z = -1749 while x drops 81, from 1284 to 1203. This is a purely
        ' x-wise step of about the usual length.
        Level1Koordinat(5, 79).z = -1749
        '*** Kotak 80
        Level1Koordinat(5, 80).x = 1123
        Level1Koordinat(5, 80).z = -1748
        '*** Kotak 81
        Level1Koordinat(5, 81).x = 1042
        Level1Koordinat(5, 81).z = -1735
        '*** Kotak 82
        Level1Koordinat(5, 82).x = 962
        Level1Koordinat(5, 82).z = -1717
        '*** Kotak 83
        Level1Koordinat(5, 83).x = 881
        Level1Koordinat(5, 83).z = -1700
        '*** Kotak 84
        Level1Koordinat(5, 84).x = 801
        Level1Koordinat(5, 84).z = -1683
        '*** Kotak 85
        Level1Koordinat(5, 85).x = 719
        Level1Koordinat(5, 85).z = -1658
        '*** Kotak 86
        Level1Koordinat(5, 86).x = 639
        Level1Koordinat(5, 86).z = -1637
        '*** Kotak 87
        Level1Koordinat(5, 87).x = 559
        Level1Koordinat(5, 87).z = -1612
        '*** Kotak 88
        Level1Koordinat(5, 88).x = 478
        Level1Koordinat(5, 88).z = -1587
        '*** Kotak 89
        Level1Koordinat(5, 89).x = 398
        Level1Koordinat(5, 89).z = -1563
        '*** Kotak 90
        Level1Koordinat(5, 90).x = 156
        ' From point 89 (398, -1563) to point 90 (156, -1497), x drops 242 and z rises 66, about
        ' three usual steps in one.
        Level1Koordinat(5, 90).z = -1497
        '*** Kotak 91
        Level1Koordinat(5, 91).x = 75
        Level1Koordinat(5, 91).z = -1477
        '*** Kotak 92
        Level1Koordinat(5, 92).x = -5
        Level1Koordinat(5, 92).z = -1454
        '*** Kotak 93
        Level1Koordinat(5, 93).x = -86
        Level1Koordinat(5, 93).z = -1434
        '*** Kotak 94
        Level1Koordinat(5, 94).x = -488
        ' From point 93 (-86, -1434) to point 94 (-488, -1433), x drops 402 while z changes by 1,
        ' a straight run about five steps long.
        Level1Koordinat(5, 94).z = -1433
        '*** Kotak 95
        Level1Koordinat(5, 95).x = -569
        Level1Koordinat(5, 95).z = -1433
        '*** Kotak 96
        Level1Koordinat(5, 96).x = -730
        ' Points 95 to 98 step 161 along x each time (-569, -730, -891, -1052), about twice the
        ' usual spacing, with z changing by 14 or 15 per step.
        Level1Koordinat(5, 96).z = -1448
        '*** Kotak 97
        Level1Koordinat(5, 97).x = -891
        Level1Koordinat(5, 97).z = -1462
        '*** Kotak 98
        Level1Koordinat(5, 98).x = -1052
        Level1Koordinat(5, 98).z = -1476
        '*** Kotak 99
        Level1Koordinat(5, 99).x = -1133
        Level1Koordinat(5, 99).z = -1474
        '*** Kotak 100
        Level1Koordinat(5, 100).x = -1213
        Level1Koordinat(5, 100).z = -1456
        '*** Kotak 101
        Level1Koordinat(5, 101).x = -1293
        Level1Koordinat(5, 101).z = -1417
        '*** Kotak 102
        Level1Koordinat(5, 102).x = -1334
        Level1Koordinat(5, 102).z = -1384
        '*** Kotak 103
        Level1Koordinat(5, 103).x = -1375
        Level1Koordinat(5, 103).z = -1350
        '*** Kotak 104
        Level1Koordinat(5, 104).x = -1397
        Level1Koordinat(5, 104).z = -1303
        '*** Kotak 105
        Level1Koordinat(5, 105).x = -1417
        Level1Koordinat(5, 105).z = -1236
        '*** Kotak 106
        Level1Koordinat(5, 106).x = -1422
        ' From point 105 (-1417, -1236) to point 106 (-1422, 561), z rises by 1797 while x moves
        ' 5. This is the second longest step in the row, again straight along z.
        Level1Koordinat(5, 106).z = 561
        '*** Kotak 107
        Level1Koordinat(5, 107).x = -1398
        Level1Koordinat(5, 107).z = 623
        '*** Kotak 108
        Level1Koordinat(5, 108).x = -1335
        Level1Koordinat(5, 108).z = 743
        '*** Kotak 109
        Level1Koordinat(5, 109).x = -1254
        Level1Koordinat(5, 109).z = 872
        '*** Kotak 110
        Level1Koordinat(5, 110).x = -1057
        ' From point 109 (-1254, 872) to point 110 (-1057, 1160), x rises 197 and z rises 288,
        ' about 349 units in all.
        Level1Koordinat(5, 110).z = 1160
        '*** Kotak 111
        Level1Koordinat(5, 111).x = -993
        Level1Koordinat(5, 111).z = 1251
        '*** Kotak 112
        Level1Koordinat(5, 112).x = -900
        Level1Koordinat(5, 112).z = 1324
        '*** Kotak 113
        Level1Koordinat(5, 113).x = -778
        Level1Koordinat(5, 113).z = 1376
        '*** Kotak 114
        Level1Koordinat(5, 114).x = -656
        Level1Koordinat(5, 114).z = 1409
        '*** Kotak 115
        Level1Koordinat(5, 115).x = -574
        Level1Koordinat(5, 115).z = 1432
        '*** Kotak 116
        Level1Koordinat(5, 116).x = -332
        Level1Koordinat(5, 116).z = 1474
        '*** Kotak 117
        Level1Koordinat(5, 117).x = -251
        Level1Koordinat(5, 117).z = 1442
        '*** Kotak 118
        Level1Koordinat(5, 118).x = -169
        Level1Koordinat(5, 118).z = 1397
        '*** Kotak 119
        Level1Koordinat(5, 119).x = -90
        Level1Koordinat(5, 119).z = 1357
        '*** Kotak 120
        Level1Koordinat(5, 120).x = -10
        Level1Koordinat(5, 120).z = 1339
        '*** Kotak 121
        Level1Koordinat(5, 121).x = 71
        Level1Koordinat(5, 121).z = 1329
        '*** Kotak 122
        Level1Koordinat(5, 122).x = 151
        Level1Koordinat(5, 122).z = 1329
        '*** Kotak 123
        Level1Koordinat(5, 123).x = 312
        ' Points 121, 122 and 123 all have z = 1329. The step to point 123 covers 161 along x (151
        ' to 312), twice the 80 of the step before it.
        Level1Koordinat(5, 123).z = 1329
        '*** Kotak 124
        Level1Koordinat(5, 124).x = 473
        Level1Koordinat(5, 124).z = 1334
        '*** Kotak 125
        Level1Koordinat(5, 125).x = 634
        Level1Koordinat(5, 125).z = 1376
        '*** Kotak 126
        Level1Koordinat(5, 126).x = 795
        Level1Koordinat(5, 126).z = 1421
        '*** Kotak 127
        Level1Koordinat(5, 127).x = 956
        Level1Koordinat(5, 127).z = 1475
        '*** Kotak 128
        Level1Koordinat(5, 128).x = 1037
        Level1Koordinat(5, 128).z = 1495
        '*** Kotak 129
        Level1Koordinat(5, 129).x = 1118
        Level1Koordinat(5, 129).z = 1496
        '*** Kotak 130
        Level1Koordinat(5, 130).x = 1176
        Level1Koordinat(5, 130).z = 1483
        '*** Kotak 131
        Level1Koordinat(5, 131).x = 1268
        Level1Koordinat(5, 131).z = 1444
        '*** Kotak 132
        Level1Koordinat(5, 132).x = 1315
        Level1Koordinat(5, 132).z = 1410
        '*** Kotak 133
        Level1Koordinat(5, 133).x = 1406
        Level1Koordinat(5, 133).z = 1295
        '*** Kotak 134
        Level1Koordinat(5, 134).x = 1438
        Level1Koordinat(5, 134).z = 1212
        '*** Kotak 135
        Level1Koordinat(5, 135).x = 1451
        Level1Koordinat(5, 135).z = 1131
        '*** Kotak 136
        Level1Koordinat(5, 136).x = 1475
        Level1Koordinat(5, 136).z = 968
        '*** Kotak 137
        Level1Koordinat(5, 137).x = 1477
        ' From point 136 (1475, 968) to point 137 (1477, -422), z falls by 1390 while x moves 2,
        ' another long straight run along z.
        Level1Koordinat(5, 137).z = -422
        '*** Kotak 138
        Level1Koordinat(5, 138).x = 1448
        Level1Koordinat(5, 138).z = -503
        '*** Kotak 139
        Level1Koordinat(5, 139).x = 1417
        Level1Koordinat(5, 139).z = -585
        '*** Kotak 140
        Level1Koordinat(5, 140).x = 1380
        Level1Koordinat(5, 140).z = -667
        '*** Kotak 141
        Level1Koordinat(5, 141).x = 1306
        Level1Koordinat(5, 141).z = -798
        '*** Kotak 142
        Level1Koordinat(5, 142).x = 1165
        Level1Koordinat(5, 142).z = -1036
        '*** Kotak 143
        Level1Koordinat(5, 143).x = 1027
        Level1Koordinat(5, 143).z = -1228
        '*** Kotak 144
        Level1Koordinat(5, 144).x = 924
        Level1Koordinat(5, 144).z = -1361
        '*** Kotak 145
        Level1Koordinat(5, 145).x = 881
        Level1Koordinat(5, 145).z = -1400
        '*** Kotak 146
        Level1Koordinat(5, 146).x = 801
        Level1Koordinat(5, 146).z = -1423
        '*** Kotak 147
        Level1Koordinat(5, 147).x = 639
        Level1Koordinat(5, 147).z = -1382
        '*** Kotak 148
        Level1Koordinat(5, 148).x = 397
        Level1Koordinat(5, 148).z = -1310
        '*** Kotak 149
        Level1Koordinat(5, 149).x = -6
        ' From point 148 (397, -1310) to point 149 (-6, -1191), x drops 403 and z rises 119.
        Level1Koordinat(5, 149).z = -1191
        '*** Kotak 150
        Level1Koordinat(5, 150).x = -86
        Level1Koordinat(5, 150).z = -1190
        '*** Kotak 151
        Level1Koordinat(5, 151).x = -489
        ' From point 150 (-86, -1190) to point 151 (-489, -1191), x drops 403 while z changes by
        ' 1, which nearly matches the 402-unit step from point 93 to point 94.
        Level1Koordinat(5, 151).z = -1191
        '*** Kotak 152
        Level1Koordinat(5, 152).x = -649
        Level1Koordinat(5, 152).z = -1204
        '*** Kotak 153
        Level1Koordinat(5, 153).x = -811
        Level1Koordinat(5, 153).z = -1225
        '*** Kotak 154
        Level1Koordinat(5, 154).x = -1053
        Level1Koordinat(5, 154).z = -1222
        '*** Kotak 155
        Level1Koordinat(5, 155).x = -1099
        Level1Koordinat(5, 155).z = -1192
        '*** Kotak 156
        Level1Koordinat(5, 156).x = -1126
        Level1Koordinat(5, 156).z = -1135
        '*** Kotak 157
        Level1Koordinat(5, 157).x = -1138
        Level1Koordinat(5, 157).z = -1078
        '*** Kotak 158
        Level1Koordinat(5, 158).x = -1141
        Level1Koordinat(5, 158).z = -1029
        '*** Kotak 159
        Level1Koordinat(5, 159).x = -1145
        Level1Koordinat(5, 159).z = -958
        '*** Kotak 160
        Level1Koordinat(5, 160).x = -1143
        Level1Koordinat(5, 160).z = -828
        '*** Kotak 161
        Level1Koordinat(5, 161).x = -1113
        Level1Koordinat(5, 161).z = -665
        '*** Kotak 162
        Level1Koordinat(5, 162).x = -1083
        Level1Koordinat(5, 162).z = -501
        '*** Kotak 163
        Level1Koordinat(5, 163).x = -1061
        Level1Koordinat(5, 163).z = -337
        '*** Kotak 164
        Level1Koordinat(5, 164).x = -1036
        Level1Koordinat(5, 164).z = -173
        '*** Kotak 165
        Level1Koordinat(5, 165).x = -999
        Level1Koordinat(5, 165).z = 70
        '*** Kotak 166
        Level1Koordinat(5, 166).x = -973
        Level1Koordinat(5, 166).z = 234
        '*** Kotak 167
        Level1Koordinat(5, 167).x = -948
        Level1Koordinat(5, 167).z = 397
        '*** Kotak 168
        Level1Koordinat(5, 168).x = -934
        Level1Koordinat(5, 168).z = 479
        '*** Kotak 169
        Level1Koordinat(5, 169).x = -908
        Level1Koordinat(5, 169).z = 561
        '*** Kotak 170
        Level1Koordinat(5, 170).x = -840
        Level1Koordinat(5, 170).z = 643
        '*** Kotak 171
        Level1Koordinat(5, 171).x = -748
        Level1Koordinat(5, 171).z = 747
        '*** Kotak 172
        Level1Koordinat(5, 172).x = -727
        Level1Koordinat(5, 172).z = 840
        '*** Kotak 173
        Level1Koordinat(5, 173).x = -720
        ' Points 172 (-727, 840) and 173 (-720, 891) are 51 units apart in z, shorter than the
        ' usual step. Point 174 turns x back to -739.
        Level1Koordinat(5, 173).z = 891
        '*** Kotak 174
        Level1Koordinat(5, 174).x = -739
        Level1Koordinat(5, 174).z = 980
        '*** Kotak 175
        Level1Koordinat(5, 175).x = -740
        Level1Koordinat(5, 175).z = 1040
        '*** Kotak 176
        Level1Koordinat(5, 176).x = -730
        Level1Koordinat(5, 176).z = 1082
        '*** Kotak 177
        Level1Koordinat(5, 177).x = -696
        Level1Koordinat(5, 177).z = 1125
        '*** Kotak 178
        Level1Koordinat(5, 178).x = -617
        Level1Koordinat(5, 178).z = 1177
        '*** Kotak 179
        Level1Koordinat(5, 179).x = -574
        Level1Koordinat(5, 179).z = 1184
        '*** Kotak 180
        Level1Koordinat(5, 180).x = -411
        Level1Koordinat(5, 180).z = 1177
        '*** Kotak 181
        Level1Koordinat(5, 181).x = -169
        Level1Koordinat(5, 181).z = 1095
        '*** Kotak 182
        Level1Koordinat(5, 182).x = -8
        Level1Koordinat(5, 182).z = 999
        '*** Kotak 183
        Level1Koordinat(5, 183).x = 151
        Level1Koordinat(5, 183).z = 900
        '*** Kotak 184
        Level1Koordinat(5, 184).x = 232
        Level1Koordinat(5, 184).z = 885
        '*** Kotak 185
        Level1Koordinat(5, 185).x = 394
        Level1Koordinat(5, 185).z = 868
        '*** Kotak 186
        Level1Koordinat(5, 186).x = 556
        Level1Koordinat(5, 186).z = 867
        '*** Kotak 187
        Level1Koordinat(5, 187).x = 796
        Level1Koordinat(5, 187).z = 901
        '*** Kotak 188
        Level1Koordinat(5, 188).x = 959
        Level1Koordinat(5, 188).z = 896
        '*** Kotak 189
        Level1Koordinat(5, 189).x = 1039
        Level1Koordinat(5, 189).z = 855
        '*** Kotak 190
        Level1Koordinat(5, 190).x = 1096
        Level1Koordinat(5, 190).z = 795
        '*** Kotak 191
        Level1Koordinat(5, 191).x = 1111
        Level1Koordinat(5, 191).z = 756
        '*** Kotak 192
        Level1Koordinat(5, 192).x = 1123
        Level1Koordinat(5, 192).z = 705
        '*** Kotak 193
        Level1Koordinat(5, 193).x = 1136
        Level1Koordinat(5, 193).z = 641
        '*** Kotak 194
        Level1Koordinat(5, 194).x = 1136
        Level1Koordinat(5, 194).z = 558
        '*** Kotak 195
        Level1Koordinat(5, 195).x = 1108
        Level1Koordinat(5, 195).z = 395
        '*** Kotak 196
        Level1Koordinat(5, 196).x = 1076
        Level1Koordinat(5, 196).z = 150
        '*** Kotak 197
        Level1Koordinat(5, 197).x = 1032
        ' From point 196 (1076, 150) to point 197 (1032, -183), z falls 333 and x 44, about four
        ' usual steps.
        Level1Koordinat(5, 197).z = -183
        '*** Kotak 198
        Level1Koordinat(5, 198).x = 981
        Level1Koordinat(5, 198).z = -422
        '*** Kotak 199
        Level1Koordinat(5, 199).x = 973
        Level1Koordinat(5, 199).z = -505
        '*** Kotak 200
        Level1Koordinat(5, 200).x = 936
        Level1Koordinat(5, 200).z = -565
        '*** Kotak 201
        Level1Koordinat(5, 201).x = 905
        Level1Koordinat(5, 201).z = -596
        '*** Kotak 202
        Level1Koordinat(5, 202).x = 806
        Level1Koordinat(5, 202).z = -681
        '*** Kotak 203
        Level1Koordinat(5, 203).x = 758
        Level1Koordinat(5, 203).z = -736
        '*** Kotak 204
        Level1Koordinat(5, 204).x = 741
        Level1Koordinat(5, 204).z = -829
        '*** Kotak 205
        Level1Koordinat(5, 205).x = 753
        Level1Koordinat(5, 205).z = -993
        '*** Kotak 206
        Level1Koordinat(5, 206).x = 745
        Level1Koordinat(5, 206).z = -1076
        '*** Kotak 207
        Level1Koordinat(5, 207).x = 716
        Level1Koordinat(5, 207).z = -1109
        '*** Kotak 208
        Level1Koordinat(5, 208).x = 682
        Level1Koordinat(5, 208).z = -1136
        '*** Kotak 209
        Level1Koordinat(5, 209).x = 640
        Level1Koordinat(5, 209).z = -1146
        '*** Kotak 210
        Level1Koordinat(5, 210).x = 559
        Level1Koordinat(5, 210).z = -1149
        '*** Kotak 211
        Level1Koordinat(5, 211).x = 398
        Level1Koordinat(5, 211).z = -1092
        '*** Kotak 212
        Level1Koordinat(5, 212).x = 235
        Level1Koordinat(5, 212).z = -1020
        '*** Kotak 213
        Level1Koordinat(5, 213).x = 75
        Level1Koordinat(5, 213).z = -944
        '*** Kotak 214
        Level1Koordinat(5, 214).x = -167
        ' From point 213 (75, -944) to point 214 (-167, -832), x drops 242 and z rises 112.
        Level1Koordinat(5, 214).z = -832
        '*** Kotak 215
        Level1Koordinat(5, 215).x = -328
        Level1Koordinat(5, 215).z = -806
        '*** Kotak 216
        Level1Koordinat(5, 216).x = -489
        Level1Koordinat(5, 216).z = -785
        '*** Kotak 217
        Level1Koordinat(5, 217).x = -590
        Level1Koordinat(5, 217).z = -712
        '*** Kotak 218
        Level1Koordinat(5, 218).x = -673
        Level1Koordinat(5, 218).z = -587
        '*** Kotak 219
        Level1Koordinat(5, 219).x = -701
        Level1Koordinat(5, 219).z = -502
        '*** Kotak 220
        Level1Koordinat(5, 220).x = -711
        Level1Koordinat(5, 220).z = -423
        '*** Kotak 221
        Level1Koordinat(5, 221).x = -650
        ' From point 220 (-711, -423) to point 221 (-650, -12), z rises 411 and x rises 61.
        Level1Koordinat(5, 221).z = -12
        '*** Kotak 222
        Level1Koordinat(5, 222).x = -597
        Level1Koordinat(5, 222).z = 316
        '*** Kotak 223
        Level1Koordinat(5, 223).x = -552
        Level1Koordinat(5, 223).z = 398
        '*** Kotak 224
        Level1Koordinat(5, 224).x = -494
        Level1Koordinat(5, 224).z = 478
        '*** Kotak 225
        Level1Koordinat(5, 225).x = -457
        Level1Koordinat(5, 225).z = 559
        '*** Kotak 226
        Level1Koordinat(5, 226).x = -465
        Level1Koordinat(5, 226).z = 698
        '*** Kotak 227
        Level1Koordinat(5, 227).x = -426
        Level1Koordinat(5, 227).z = 766
        '*** Kotak 228
        Level1Koordinat(5, 228).x = -329
        Level1Koordinat(5, 228).z = 769
        '*** Kotak 229
        Level1Koordinat(5, 229).x = -249
        Level1Koordinat(5, 229).z = 748
        '*** Kotak 230
        Level1Koordinat(5, 230).x = -53
        Level1Koordinat(5, 230).z = 675
        '*** Kotak 231
        Level1Koordinat(5, 231).x = 74
        Level1Koordinat(5, 231).z = 591
        '*** Kotak 232
        Level1Koordinat(5, 232).x = 154
        Level1Koordinat(5, 232).z = 571
        '*** Kotak 233
        Level1Koordinat(5, 233).x = 235
        Level1Koordinat(5, 233).z = 558
        '*** Kotak 234
        Level1Koordinat(5, 234).x = 397
        Level1Koordinat(5, 234).z = 554
        '*** Kotak 235
        Level1Koordinat(5, 235).x = 475
        Level1Koordinat(5, 235).z = 568
        '*** Kotak 236
        Level1Koordinat(5, 236).x = 619
        Level1Koordinat(5, 236).z = 570
        '*** Kotak 237
        Level1Koordinat(5, 237).x = 671
        Level1Koordinat(5, 237).z = 548
        '*** Kotak 238
        Level1Koordinat(5, 238).x = 709
        Level1Koordinat(5, 238).z = 499
        '*** Kotak 239
        Level1Koordinat(5, 239).x = 722
        Level1Koordinat(5, 239).z = 435
        '*** Kotak 240
        Level1Koordinat(5, 240).x = 726
        Level1Koordinat(5, 240).z = 314
        '*** Kotak 241
        Level1Koordinat(5, 241).x = 690
        Level1Koordinat(5, 241).z = 88
        '*** Kotak 242
        Level1Koordinat(5, 242).x = 685
        Level1Koordinat(5, 242).z = -13
        '*** Kotak 243
        Level1Koordinat(5, 243).x = 610
        Level1Koordinat(5, 243).z = -340
        '*** Kotak 244
        Level1Koordinat(5, 244).x = 546
        Level1Koordinat(5, 244).z = -421
        '*** Kotak 245
        Level1Koordinat(5, 245).x = 488
        Level1Koordinat(5, 245).z = -503
        '*** Kotak 246
        Level1Koordinat(5, 246).x = 487
        Level1Koordinat(5, 246).z = -563
        '*** Kotak 247
        Level1Koordinat(5, 247).x = 490
        Level1Koordinat(5, 247).z = -667
        '*** Kotak 248
        Level1Koordinat(5, 248).x = 453
        Level1Koordinat(5, 248).z = -725
        '*** Kotak 249
        Level1Koordinat(5, 249).x = 389
        Level1Koordinat(5, 249).z = -737
        '*** Kotak 250
        Level1Koordinat(5, 250).x = 317
        Level1Koordinat(5, 250).z = -719
        '*** Kotak 251
        Level1Koordinat(5, 251).x = 236
        Level1Koordinat(5, 251).z = -687
        '*** Kotak 252
        Level1Koordinat(5, 252).x = 100
        Level1Koordinat(5, 252).z = -617
        '*** Kotak 253
        Level1Koordinat(5, 253).x = -29
        Level1Koordinat(5, 253).z = -694
        '*** Kotak 254
        Level1Koordinat(5, 254).x = -22
        Level1Koordinat(5, 254).z = -843
        '*** Kotak 255
        Level1Koordinat(5, 255).x = -34
        Level1Koordinat(5, 255).z = -884
        '*** Kotak 256
        Level1Koordinat(5, 256).x = -86
        Level1Koordinat(5, 256).z = -863
        '*** Kotak 257
        Level1Koordinat(5, 257).x = -160
        ' Points 257 to 264 lie within about 10 units of points 214 to 221 (for example (-160,
        ' -834) against (-167, -832), and (-319, -804) against (-328, -806)), so the row passes
        ' the same stretch twice.
        Level1Koordinat(5, 257).z = -834
        '*** Kotak 258
        Level1Koordinat(5, 258).x = -319
        Level1Koordinat(5, 258).z = -804
        '*** Kotak 259
        Level1Koordinat(5, 259).x = -479
        Level1Koordinat(5, 259).z = -786
        '*** Kotak 260
        Level1Koordinat(5, 260).x = -581
        Level1Koordinat(5, 260).z = -718
        '*** Kotak 261
        Level1Koordinat(5, 261).x = -667
        Level1Koordinat(5, 261).z = -597
        '*** Kotak 262
        Level1Koordinat(5, 262).x = -699
        Level1Koordinat(5, 262).z = -509
        '*** Kotak 263
        Level1Koordinat(5, 263).x = -710
        Level1Koordinat(5, 263).z = -430
        '*** Kotak 264
        Level1Koordinat(5, 264).x = -651
        ' Point 264 (-651, -19) sits 7 units in z and 1 in x from point 221 (-650, -12). The step
        ' from point 263 repeats the 411-unit rise in z seen between points 220 and 221.
        Level1Koordinat(5, 264).z = -19
        '*** Kotak 265
        Level1Koordinat(5, 265).x = -630
        Level1Koordinat(5, 265).z = 111
        '*** Kotak 266
        Level1Koordinat(5, 266).x = -740
        Level1Koordinat(5, 266).z = 175
        '*** Kotak 267
        Level1Koordinat(5, 267).x = -1609
        ' From point 266 (-740, 175) to point 267 (-1609, 169), x drops 869 while z changes by 6,
        ' the longest step along x in the row.
        Level1Koordinat(5, 267).z = 169
        '*** Kotak 268
        Level1Koordinat(5, 268).x = -1698
        Level1Koordinat(5, 268).z = 168
        '*** Kotak 269
        Level1Koordinat(5, 269).x = -1735
        Level1Koordinat(5, 269).z = 177
        '*** Kotak 270
        Level1Koordinat(5, 270).x = -1739
        Level1Koordinat(5, 270).z = 239
        '*** Kotak 271
        Level1Koordinat(5, 271).x = -1741
        ' The last point, 271, is (-1741, 302). It lies 1 unit in x and 423 units in z from point
        ' 1 (-1740, 725). The last three points rise in z by 62 and 63 while x stays within 6
        ' units.
        Level1Koordinat(5, 271).z = 302

    End Sub

End Module
