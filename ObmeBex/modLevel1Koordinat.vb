Imports DxVBLibA

Partial Module modLevel1Koordinat
    ''' <summary>
    ''' Both bounds count from zero, so this holds lanes 0 to 6 and points 0 to 271. The code here
    ''' fills only lanes 1 to 6 and points 1 to 271, and row 0 and point 0 are never written. Adding
    ''' points means raising this bound, the loop bound in Read_Level1_Koordinat and the last index
    ''' in the lane subs together.
    ''' </summary>
    Public Level1Koordinat(6, 271) As D3DVECTOR
    ''' <summary>
    ''' Upper bounds of 6 lanes and 545 points. Nothing in this file fills this array.
    ''' </summary>
    Public Level2Koordinat(6, 545) As D3DVECTOR
    ''' <summary>
    ''' Upper bounds of 6 lanes and 817 points. Nothing in this file fills this array.
    ''' </summary>
    Public Level3Koordinat(6, 817) As D3DVECTOR

    ''' <summary>
    ''' Fills the whole first-level track: one height for every lane first, then each lane's ground
    ''' positions. Calling it again overwrites the same elements and leaves point 0 and lane 0
    ''' untouched.
    ''' </summary>
    Sub Read_Level1_Koordinat()
        ' The bound 271 must equal the last point index written by the lane subs. A lower value
        ' leaves later points at height 0, and a higher one runs past the array.
        For I = 1 To 271
            ' Height is set here, before the lane subs run, so a lane sub that assigned y itself
            ' would replace the 7. Level1_Line1_Koordinat writes only x and z, so lane 1 keeps
            ' this height.
            Level1Koordinat(1, I).y = 7
            ' Lanes 2 to 6 get the same height 7 at each point, so after this loop all six lanes
            ' lie in one level plane at y = 7. A lane sub changes that only if it assigns y
            ' itself.
            Level1Koordinat(2, I).y = 7
            Level1Koordinat(3, I).y = 7
            Level1Koordinat(4, I).y = 7
            Level1Koordinat(5, I).y = 7
            Level1Koordinat(6, I).y = 7
        Next I
        ' Each lane sub fills its own first index, so the order of these calls does not change the
        ' result for lane 1.
        Call Level1_Line1_Koordinat()
        ' Lanes 2 to 6 keep the height 7 from the loop only if their subs leave y alone, as
        ' Level1_Line1_Koordinat does. Any of them that sets y replaces the loop's value for that
        ' lane.
        Call Level1_Line2_Koordinat()
        Call Level1_Line3_Koordinat()
        Call Level1_Line4_Koordinat()
        Call Level1_Line5_Koordinat()
        ' After this last call returns, Level1Koordinat holds lane 1's full ground path. Any read
        ' before Read_Level1_Koordinat has run sees the structure's default zeros in x, y and z.
        Call Level1_Line6_Koordinat()
    End Sub

    ''' <summary>
    ''' Ground positions of lane 1, points 1 to 271 in index order, with x and z only. The points
    ''' span x from -1843 to 1835 and z from -1828 to 2018. Spacing is not even. Most neighbours are
    ''' about 85 apart (point 1 to 2 is dx 26, dz 81), but long straights carry only their two end
    ''' points.
    ''' </summary>
    Sub Level1_Line1_Koordinat()
        ' Lane 1 winds inward. Its first lap keeps to the outer edge, from x about -1843 to 1835
        ' and z about -1828 to 2018. Later laps run further inside the earlier ones, until point
        ' 266 jumps back out toward the west edge near the starting point.
        Level1Koordinat(1, 1).x = -1842
        Level1Koordinat(1, 1).z = 724

        Level1Koordinat(1, 2).x = -1816
        Level1Koordinat(1, 2).z = 805

        Level1Koordinat(1, 3).x = -1766
        Level1Koordinat(1, 3).z = 884

        Level1Koordinat(1, 4).x = -1710
        Level1Koordinat(1, 4).z = 958

        Level1Koordinat(1, 5).x = -1662
        Level1Koordinat(1, 5).z = 1026

        Level1Koordinat(1, 6).x = -1618
        Level1Koordinat(1, 6).z = 1102

        Level1Koordinat(1, 7).x = -1599
        Level1Koordinat(1, 7).z = 1168

        ' Point 7 to point 8 is only about 47 units (dx 14, dz 45), roughly half the usual
        ' spacing.
        Level1Koordinat(1, 8).x = -1585
        Level1Koordinat(1, 8).z = 1213

        Level1Koordinat(1, 9).x = -1583
        Level1Koordinat(1, 9).z = 1297

        ' x turns back at point 10. It grew from -1842 to -1583 over points 1 to 9, falls here to
        ' -1665 at points 12 and 13, then grows again, so the path bends one way and then the
        ' other before the top edge.
        Level1Koordinat(1, 10).x = -1630
        Level1Koordinat(1, 10).z = 1377

        Level1Koordinat(1, 11).x = -1656
        Level1Koordinat(1, 11).z = 1459

        Level1Koordinat(1, 12).x = -1665
        Level1Koordinat(1, 12).z = 1541

        Level1Koordinat(1, 13).x = -1665
        Level1Koordinat(1, 13).z = 1623

        Level1Koordinat(1, 14).x = -1651
        Level1Koordinat(1, 14).z = 1699

        Level1Koordinat(1, 15).x = -1617
        Level1Koordinat(1, 15).z = 1765

        Level1Koordinat(1, 16).x = -1588
        Level1Koordinat(1, 16).z = 1813

        Level1Koordinat(1, 17).x = -1532
        Level1Koordinat(1, 17).z = 1891

        Level1Koordinat(1, 18).x = -1456
        Level1Koordinat(1, 18).z = 1940

        Level1Koordinat(1, 19).x = -1382
        Level1Koordinat(1, 19).z = 1976

        Level1Koordinat(1, 20).x = -1300
        Level1Koordinat(1, 20).z = 2002

        ' Points 21 and 22 both sit at z 2018, the largest z in the lane, so the top edge is level
        ' just before the long step to point 23.
        Level1Koordinat(1, 21).x = -1219
        Level1Koordinat(1, 21).z = 2018

        Level1Koordinat(1, 22).x = -1136
        Level1Koordinat(1, 22).z = 2018

        ' Point 22 to point 23 is a 241-unit step along x at almost constant z, roughly three
        ' normal spacings with no point in between.
        Level1Koordinat(1, 23).x = -895
        Level1Koordinat(1, 23).z = 2017

        Level1Koordinat(1, 24).x = -816
        Level1Koordinat(1, 24).z = 2003

        Level1Koordinat(1, 25).x = -737
        Level1Koordinat(1, 25).z = 1987

        Level1Koordinat(1, 26).x = -653
        Level1Koordinat(1, 26).z = 1971

        Level1Koordinat(1, 27).x = -574
        Level1Koordinat(1, 27).z = 1953

        Level1Koordinat(1, 28).x = -494
        Level1Koordinat(1, 28).z = 1934

        Level1Koordinat(1, 29).x = -414
        Level1Koordinat(1, 29).z = 1907

        Level1Koordinat(1, 30).x = -335
        Level1Koordinat(1, 30).z = 1879

        Level1Koordinat(1, 31).x = -252
        Level1Koordinat(1, 31).z = 1849

        Level1Koordinat(1, 32).x = -172
        Level1Koordinat(1, 32).z = 1807

        ' Point 32 to point 33 is about 137 units (dx 122, dz -62), one of the few longer steps on
        ' the top edge.
        Level1Koordinat(1, 33).x = -50
        Level1Koordinat(1, 33).z = 1745

        Level1Koordinat(1, 34).x = 51
        Level1Koordinat(1, 34).z = 1718

        Level1Koordinat(1, 35).x = 150
        Level1Koordinat(1, 35).z = 1706

        Level1Koordinat(1, 36).x = 229
        Level1Koordinat(1, 36).z = 1701

        Level1Koordinat(1, 37).x = 313
        Level1Koordinat(1, 37).z = 1713

        Level1Koordinat(1, 38).x = 393
        Level1Koordinat(1, 38).z = 1724

        Level1Koordinat(1, 39).x = 475
        Level1Koordinat(1, 39).z = 1727

        Level1Koordinat(1, 40).x = 556
        Level1Koordinat(1, 40).z = 1738

        Level1Koordinat(1, 41).x = 635
        Level1Koordinat(1, 41).z = 1754

        Level1Koordinat(1, 42).x = 715
        Level1Koordinat(1, 42).z = 1772

        Level1Koordinat(1, 43).x = 796
        Level1Koordinat(1, 43).z = 1799

        Level1Koordinat(1, 44).x = 876
        Level1Koordinat(1, 44).z = 1825

        Level1Koordinat(1, 45).x = 957
        Level1Koordinat(1, 45).z = 1853

        Level1Koordinat(1, 46).x = 1037
        Level1Koordinat(1, 46).z = 1889

        Level1Koordinat(1, 47).x = 1118
        Level1Koordinat(1, 47).z = 1913

        ' Points 48, 49 and 50 share z 1934 and are exactly 80 apart in x, a short level run
        ' before the path turns toward the east side.
        Level1Koordinat(1, 48).x = 1198
        Level1Koordinat(1, 48).z = 1934

        Level1Koordinat(1, 49).x = 1278
        Level1Koordinat(1, 49).z = 1934

        Level1Koordinat(1, 50).x = 1358
        Level1Koordinat(1, 50).z = 1934

        Level1Koordinat(1, 51).x = 1439
        Level1Koordinat(1, 51).z = 1904

        ' Point 51 to point 52 is about 136 units (dx 127, dz -49). The next step, to point 53, is
        ' only about 62.
        Level1Koordinat(1, 52).x = 1566
        Level1Koordinat(1, 52).z = 1855

        Level1Koordinat(1, 53).x = 1615
        Level1Koordinat(1, 53).z = 1817

        Level1Koordinat(1, 54).x = 1671
        Level1Koordinat(1, 54).z = 1772

        ' Point 54 to point 55 is dx 77, dz -152, about 170 units. That is roughly two normal
        ' spacings across the north-east corner.
        Level1Koordinat(1, 55).x = 1748
        Level1Koordinat(1, 55).z = 1620

        Level1Koordinat(1, 56).x = 1777
        Level1Koordinat(1, 56).z = 1538

        Level1Koordinat(1, 57).x = 1805
        Level1Koordinat(1, 57).z = 1456

        Level1Koordinat(1, 58).x = 1830
        Level1Koordinat(1, 58).z = 1375

        ' Points 58 and 59 differ by 1 in x, so the path already runs along z before the long
        ' straight to point 60, whose x of 1835 is the largest in the lane.
        Level1Koordinat(1, 59).x = 1831
        Level1Koordinat(1, 59).z = 1293

        ' Point 59 (1831, 1293) to point 60 (1835, -585) is a straight of about 1878 units along
        ' z. That is more than twenty times the usual spacing.
        Level1Koordinat(1, 60).x = 1835
        Level1Koordinat(1, 60).z = -585

        Level1Koordinat(1, 61).x = 1802
        Level1Koordinat(1, 61).z = -668

        Level1Koordinat(1, 62).x = 1758
        Level1Koordinat(1, 62).z = -741

        Level1Koordinat(1, 63).x = 1699
        Level1Koordinat(1, 63).z = -801

        Level1Koordinat(1, 64).x = 1624
        Level1Koordinat(1, 64).z = -876

        ' Point 64 to point 65 is only about 50 units (dx -34, dz -36).
        Level1Koordinat(1, 65).x = 1590
        Level1Koordinat(1, 65).z = -912

        Level1Koordinat(1, 66).x = 1545
        Level1Koordinat(1, 66).z = -993

        ' x reaches its smallest value on this bend, 1527, at point 67. It climbs again to 1640 at
        ' points 72 and 73, so the east side bulges outward here before the south-east corner.
        Level1Koordinat(1, 67).x = 1527
        Level1Koordinat(1, 67).z = -1075

        Level1Koordinat(1, 68).x = 1536
        Level1Koordinat(1, 68).z = -1157

        Level1Koordinat(1, 69).x = 1564
        Level1Koordinat(1, 69).z = -1240

        Level1Koordinat(1, 70).x = 1592
        Level1Koordinat(1, 70).z = -1321

        Level1Koordinat(1, 71).x = 1616
        Level1Koordinat(1, 71).z = -1403

        Level1Koordinat(1, 72).x = 1640
        Level1Koordinat(1, 72).z = -1484

        Level1Koordinat(1, 73).x = 1640
        Level1Koordinat(1, 73).z = -1565

        Level1Koordinat(1, 74).x = 1622
        Level1Koordinat(1, 74).z = -1643

        ' Point 74 to point 75 is dx -100, dz -107, about 146 units, cutting the south-east corner
        ' with no point in between.
        Level1Koordinat(1, 75).x = 1522
        Level1Koordinat(1, 75).z = -1750

        Level1Koordinat(1, 76).x = 1447
        Level1Koordinat(1, 76).z = -1794

        Level1Koordinat(1, 77).x = 1365
        Level1Koordinat(1, 77).z = -1819

        ' Points 78 and 79 share z -1828, the smallest z in the lane, so this is the southern
        ' limit of the track.
        Level1Koordinat(1, 78).x = 1285
        Level1Koordinat(1, 78).z = -1828

        Level1Koordinat(1, 79).x = 1204
        Level1Koordinat(1, 79).z = -1828

        ' From point 79 to point 89, x falls by 80 or 81 on each step while z rises a little,
        ' giving an evenly spaced run along the bottom edge.
        Level1Koordinat(1, 80).x = 1124
        Level1Koordinat(1, 80).z = -1819

        Level1Koordinat(1, 81).x = 1043
        Level1Koordinat(1, 81).z = -1809

        Level1Koordinat(1, 82).x = 963
        Level1Koordinat(1, 82).z = -1797

        Level1Koordinat(1, 83).x = 883
        Level1Koordinat(1, 83).z = -1783

        Level1Koordinat(1, 84).x = 802
        Level1Koordinat(1, 84).z = -1761

        Level1Koordinat(1, 85).x = 721
        Level1Koordinat(1, 85).z = -1738

        Level1Koordinat(1, 86).x = 641
        Level1Koordinat(1, 86).z = -1716

        Level1Koordinat(1, 87).x = 560
        Level1Koordinat(1, 87).z = -1689

        Level1Koordinat(1, 88).x = 480
        Level1Koordinat(1, 88).z = -1662

        Level1Koordinat(1, 89).x = 399
        Level1Koordinat(1, 89).z = -1635

        ' Point 89 to point 90 is dx -242, dz 62, about 250 units.
        Level1Koordinat(1, 90).x = 157
        Level1Koordinat(1, 90).z = -1573

        Level1Koordinat(1, 91).x = 77
        Level1Koordinat(1, 91).z = -1552

        Level1Koordinat(1, 92).x = -4
        Level1Koordinat(1, 92).z = -1527

        Level1Koordinat(1, 93).x = -84
        Level1Koordinat(1, 93).z = -1507

        ' Point 93 to point 94 is a 404-unit step along x with z nearly unchanged.
        Level1Koordinat(1, 94).x = -488
        Level1Koordinat(1, 94).z = -1510

        Level1Koordinat(1, 95).x = -568
        Level1Koordinat(1, 95).z = -1514

        ' Points 95 to 98 are 161 apart in x, twice the usual spacing, while z falls by 12 or 13
        ' per step.
        Level1Koordinat(1, 96).x = -729
        Level1Koordinat(1, 96).z = -1527

        Level1Koordinat(1, 97).x = -890
        Level1Koordinat(1, 97).z = -1539

        Level1Koordinat(1, 98).x = -1051
        Level1Koordinat(1, 98).z = -1551

        Level1Koordinat(1, 99).x = -1132
        Level1Koordinat(1, 99).z = -1543

        Level1Koordinat(1, 100).x = -1212
        Level1Koordinat(1, 100).z = -1530

        Level1Koordinat(1, 101).x = -1290
        Level1Koordinat(1, 101).z = -1502

        Level1Koordinat(1, 102).x = -1365
        Level1Koordinat(1, 102).z = -1468

        ' Point 102 to point 103 is dx -100, dz 75, about 125 units at the south-west corner.
        Level1Koordinat(1, 103).x = -1465
        Level1Koordinat(1, 103).z = -1393

        Level1Koordinat(1, 104).x = -1499
        Level1Koordinat(1, 104).z = -1318

        Level1Koordinat(1, 105).x = -1519
        Level1Koordinat(1, 105).z = -1235

        ' Point 105 (-1519, -1235) to point 106 (-1522, 561) is a straight of about 1796 units
        ' along z.
        Level1Koordinat(1, 106).x = -1522
        Level1Koordinat(1, 106).z = 561

        ' After the west straight, point 106 to point 107 is about 100 units. Point 107 to point
        ' 108 is about 147 and point 108 to point 109 about 158, so spacing widens as the path
        ' leaves the edge.
        Level1Koordinat(1, 107).x = -1499
        Level1Koordinat(1, 107).z = 659

        Level1Koordinat(1, 108).x = -1421
        Level1Koordinat(1, 108).z = 784

        Level1Koordinat(1, 109).x = -1335
        Level1Koordinat(1, 109).z = 916

        ' Point 109 to point 110 is dx 194, dz 301, about 358 units. This diagonal carries the
        ' path off the outer west edge into the second lap, which runs along z about 1400 to 1580.
        Level1Koordinat(1, 110).x = -1141
        Level1Koordinat(1, 110).z = 1217

        Level1Koordinat(1, 111).x = -1069
        Level1Koordinat(1, 111).z = 1320

        Level1Koordinat(1, 112).x = -963
        Level1Koordinat(1, 112).z = 1414

        Level1Koordinat(1, 113).x = -809
        Level1Koordinat(1, 113).z = 1486

        Level1Koordinat(1, 114).x = -654
        Level1Koordinat(1, 114).z = 1524

        Level1Koordinat(1, 115).x = -573
        Level1Koordinat(1, 115).z = 1536

        ' Point 115 to point 116 is dx 241, dz 34, about 243 units, roughly three normal spacings.
        Level1Koordinat(1, 116).x = -332
        Level1Koordinat(1, 116).z = 1570

        Level1Koordinat(1, 117).x = -251
        Level1Koordinat(1, 117).z = 1547

        Level1Koordinat(1, 118).x = -171
        Level1Koordinat(1, 118).z = 1503

        Level1Koordinat(1, 119).x = -90
        Level1Koordinat(1, 119).z = 1445

        Level1Koordinat(1, 120).x = -9
        Level1Koordinat(1, 120).z = 1423

        Level1Koordinat(1, 121).x = 71
        Level1Koordinat(1, 121).z = 1404

        Level1Koordinat(1, 122).x = 152
        Level1Koordinat(1, 122).z = 1404

        ' From point 122 to point 127, x grows by 160 to 162 per step. As z also rises, the steps
        ' from point 124 on reach about 168 to 171 units.
        Level1Koordinat(1, 123).x = 313
        Level1Koordinat(1, 123).z = 1403

        Level1Koordinat(1, 124).x = 474
        Level1Koordinat(1, 124).z = 1420

        Level1Koordinat(1, 125).x = 636
        Level1Koordinat(1, 125).z = 1467

        Level1Koordinat(1, 126).x = 797
        Level1Koordinat(1, 126).z = 1524

        Level1Koordinat(1, 127).x = 957
        Level1Koordinat(1, 127).z = 1576

        Level1Koordinat(1, 128).x = 1038
        Level1Koordinat(1, 128).z = 1580

        Level1Koordinat(1, 129).x = 1118
        Level1Koordinat(1, 129).z = 1581

        Level1Koordinat(1, 130).x = 1196
        Level1Koordinat(1, 130).z = 1574

        Level1Koordinat(1, 131).x = 1336
        Level1Koordinat(1, 131).z = 1514

        Level1Koordinat(1, 132).x = 1372
        Level1Koordinat(1, 132).z = 1480

        ' Point 132 to point 133 is dx 135, dz -186, about 230 units at the second lap's
        ' north-east corner.
        Level1Koordinat(1, 133).x = 1507
        Level1Koordinat(1, 133).z = 1294

        Level1Koordinat(1, 134).x = 1530
        Level1Koordinat(1, 134).z = 1211

        Level1Koordinat(1, 135).x = 1546
        Level1Koordinat(1, 135).z = 1130

        ' Points 135 and 136 are 162 apart along z. This second east-side pass lies about 280
        ' units inside the first, at x 1550 to 1558 against 1831 to 1835.
        Level1Koordinat(1, 136).x = 1550
        Level1Koordinat(1, 136).z = 968

        ' Point 136 (1550, 968) to point 137 (1558, -421) is a straight of about 1389 units along
        ' z.
        Level1Koordinat(1, 137).x = 1558
        Level1Koordinat(1, 137).z = -421

        Level1Koordinat(1, 138).x = 1554
        Level1Koordinat(1, 138).z = -503

        Level1Koordinat(1, 139).x = 1537
        Level1Koordinat(1, 139).z = -585

        Level1Koordinat(1, 140).x = 1506
        Level1Koordinat(1, 140).z = -667

        Level1Koordinat(1, 141).x = 1424
        Level1Koordinat(1, 141).z = -831

        ' Point 141 to point 142 is dx -184, dz -284, about 338 units. The next two steps are
        ' about 233 and 220, so this diagonal toward the bottom edge carries few points.
        Level1Koordinat(1, 142).x = 1240
        Level1Koordinat(1, 142).z = -1115

        Level1Koordinat(1, 143).x = 1110
        Level1Koordinat(1, 143).z = -1308

        Level1Koordinat(1, 144).x = 958
        Level1Koordinat(1, 144).z = -1467

        Level1Koordinat(1, 145).x = 882
        Level1Koordinat(1, 145).z = -1512

        Level1Koordinat(1, 146).x = 803
        Level1Koordinat(1, 146).z = -1515

        Level1Koordinat(1, 147).x = 641
        Level1Koordinat(1, 147).z = -1473

        Level1Koordinat(1, 148).x = 399
        Level1Koordinat(1, 148).z = -1404

        ' Point 148 to point 149 is dx -403, dz 119, about 420 units, the longest step in this
        ' part of the second lap. The step just before it is about 252.
        Level1Koordinat(1, 149).x = -4
        Level1Koordinat(1, 149).z = -1285

        Level1Koordinat(1, 150).x = -85
        Level1Koordinat(1, 150).z = -1271

        ' Point 150 to point 151 is a 403-unit step along x, parallel to the 93 to 94 step about
        ' 235 units away in z.
        Level1Koordinat(1, 151).x = -488
        Level1Koordinat(1, 151).z = -1275

        Level1Koordinat(1, 152).x = -649
        Level1Koordinat(1, 152).z = -1294

        Level1Koordinat(1, 153).x = -810
        Level1Koordinat(1, 153).z = -1309

        ' Point 154 shares x -1051 with point 98 and lies 229 units further along z, another sign
        ' of the second lap running inside the first.
        Level1Koordinat(1, 154).x = -1051
        Level1Koordinat(1, 154).z = -1322

        Level1Koordinat(1, 155).x = -1123
        Level1Koordinat(1, 155).z = -1285

        Level1Koordinat(1, 156).x = -1198
        Level1Koordinat(1, 156).z = -1223

        Level1Koordinat(1, 157).x = -1221
        Level1Koordinat(1, 157).z = -1179

        Level1Koordinat(1, 158).x = -1231
        Level1Koordinat(1, 158).z = -1080

        Level1Koordinat(1, 159).x = -1237
        Level1Koordinat(1, 159).z = -961

        ' Points 159 and 160 share x -1237. From point 160 to point 167, z grows by 162 to 165 per
        ' step, twice the usual spacing, as the path climbs the second lap's west side.
        Level1Koordinat(1, 160).x = -1237
        Level1Koordinat(1, 160).z = -829

        Level1Koordinat(1, 161).x = -1211
        Level1Koordinat(1, 161).z = -664

        Level1Koordinat(1, 162).x = -1185
        Level1Koordinat(1, 162).z = -502

        Level1Koordinat(1, 163).x = -1161
        Level1Koordinat(1, 163).z = -338

        Level1Koordinat(1, 164).x = -1134
        Level1Koordinat(1, 164).z = -174

        ' Point 164 to point 165 is dx 42, dz 244, about 248 units. That is about one and a half
        ' of the 164-unit steps on either side.
        Level1Koordinat(1, 165).x = -1092
        Level1Koordinat(1, 165).z = 70

        Level1Koordinat(1, 166).x = -1066
        Level1Koordinat(1, 166).z = 234

        Level1Koordinat(1, 167).x = -1040
        Level1Koordinat(1, 167).z = 397

        Level1Koordinat(1, 168).x = -1028
        Level1Koordinat(1, 168).z = 479

        Level1Koordinat(1, 169).x = -1015
        Level1Koordinat(1, 169).z = 560

        Level1Koordinat(1, 170).x = -996
        Level1Koordinat(1, 170).z = 640

        ' Point 170 to point 171 is dx 161, dz 157, about 225 units. The next two steps are only
        ' about 54 and 37.
        Level1Koordinat(1, 171).x = -835
        Level1Koordinat(1, 171).z = 797

        Level1Koordinat(1, 172).x = -828
        Level1Koordinat(1, 172).z = 850

        Level1Koordinat(1, 173).x = -823
        Level1Koordinat(1, 173).z = 887

        Level1Koordinat(1, 174).x = -840
        Level1Koordinat(1, 174).z = 968

        Level1Koordinat(1, 175).x = -842
        Level1Koordinat(1, 175).z = 1050

        Level1Koordinat(1, 176).x = -824
        Level1Koordinat(1, 176).z = 1127

        Level1Koordinat(1, 177).x = -764
        Level1Koordinat(1, 177).z = 1203

        Level1Koordinat(1, 178).x = -649
        Level1Koordinat(1, 178).z = 1281

        Level1Koordinat(1, 179).x = -574
        Level1Koordinat(1, 179).z = 1280

        Level1Koordinat(1, 180).x = -412
        Level1Koordinat(1, 180).z = 1279

        ' Point 180 to point 181 is dx 242, dz -82, about 255 units.
        Level1Koordinat(1, 181).x = -170
        Level1Koordinat(1, 181).z = 1197

        Level1Koordinat(1, 182).x = -8
        Level1Koordinat(1, 182).z = 1133

        Level1Koordinat(1, 183).x = 151
        Level1Koordinat(1, 183).z = 1029

        Level1Koordinat(1, 184).x = 232
        Level1Koordinat(1, 184).z = 989

        Level1Koordinat(1, 185).x = 394
        Level1Koordinat(1, 185).z = 955

        Level1Koordinat(1, 186).x = 556
        Level1Koordinat(1, 186).z = 954

        ' Point 186 to point 187 is dx 240, dz 53, about 246 units, on the third lap's top edge
        ' near z 1000.
        Level1Koordinat(1, 187).x = 796
        Level1Koordinat(1, 187).z = 1007

        Level1Koordinat(1, 188).x = 957
        Level1Koordinat(1, 188).z = 1002

        Level1Koordinat(1, 189).x = 1039
        Level1Koordinat(1, 189).z = 978

        ' Point 189 to point 190 is dx 130, dz -102, about 165 units at the third lap's north-east
        ' turn.
        Level1Koordinat(1, 190).x = 1169
        Level1Koordinat(1, 190).z = 876

        Level1Koordinat(1, 191).x = 1212
        Level1Koordinat(1, 191).z = 781

        Level1Koordinat(1, 192).x = 1224
        Level1Koordinat(1, 192).z = 717

        Level1Koordinat(1, 193).x = 1237
        Level1Koordinat(1, 193).z = 640

        Level1Koordinat(1, 194).x = 1227
        Level1Koordinat(1, 194).z = 559

        Level1Koordinat(1, 195).x = 1200
        Level1Koordinat(1, 195).z = 396

        Level1Koordinat(1, 196).x = 1175
        Level1Koordinat(1, 196).z = 150

        ' From point 195 to point 198 the steps are about 247, 338 and 241 units, so the third
        ' lap's east side from z 396 down to -422 has only four points.
        Level1Koordinat(1, 197).x = 1119
        Level1Koordinat(1, 197).z = -183

        Level1Koordinat(1, 198).x = 1084
        Level1Koordinat(1, 198).z = -422

        Level1Koordinat(1, 199).x = 1073
        Level1Koordinat(1, 199).z = -502

        Level1Koordinat(1, 200).x = 1061
        Level1Koordinat(1, 200).z = -582

        Level1Koordinat(1, 201).x = 1022
        Level1Koordinat(1, 201).z = -640

        ' Point 201 to point 202 is dx -144, dz -113, about 183 units.
        Level1Koordinat(1, 202).x = 878
        Level1Koordinat(1, 202).z = -753

        Level1Koordinat(1, 203).x = 848
        Level1Koordinat(1, 203).z = -802

        ' Point 203 to point 204 is only about 29 units (dx -11, dz -27). The following step to
        ' point 205 is about 166.
        Level1Koordinat(1, 204).x = 837
        Level1Koordinat(1, 204).z = -829

        Level1Koordinat(1, 205).x = 864
        Level1Koordinat(1, 205).z = -993

        Level1Koordinat(1, 206).x = 863
        Level1Koordinat(1, 206).z = -1075

        Level1Koordinat(1, 207).x = 805
        Level1Koordinat(1, 207).z = -1183

        Level1Koordinat(1, 208).x = 723
        Level1Koordinat(1, 208).z = -1243

        ' Points 209 and 210 share z -1252 and are 83 apart in x, the bottom of the third lap.
        Level1Koordinat(1, 209).x = 642
        Level1Koordinat(1, 209).z = -1252

        Level1Koordinat(1, 210).x = 559
        Level1Koordinat(1, 210).z = -1252

        Level1Koordinat(1, 211).x = 399
        Level1Koordinat(1, 211).z = -1201

        Level1Koordinat(1, 212).x = 237
        Level1Koordinat(1, 212).z = -1138

        Level1Koordinat(1, 213).x = 74
        Level1Koordinat(1, 213).z = -1056

        ' Points 214 to 221 and points 257 to 264 cover nearly the same ground. For example, point
        ' 218 (-811, -584) and point 261 (-811, -592) are 8 apart, and point 216 and point 259 are
        ' about 8 apart. A lookup by nearest position alone cannot tell which pass it is on here.
        Level1Koordinat(1, 214).x = -165
        Level1Koordinat(1, 214).z = -945

        Level1Koordinat(1, 215).x = -328
        Level1Koordinat(1, 215).z = -900

        Level1Koordinat(1, 216).x = -488
        Level1Koordinat(1, 216).z = -886

        Level1Koordinat(1, 217).x = -641
        Level1Koordinat(1, 217).z = -814

        Level1Koordinat(1, 218).x = -811
        Level1Koordinat(1, 218).z = -584

        Level1Koordinat(1, 219).x = -831
        Level1Koordinat(1, 219).z = -502

        Level1Koordinat(1, 220).x = -826
        Level1Koordinat(1, 220).z = -420

        ' Point 220 to point 221 is dx 68, dz 409, about 415 units. Point 221 to point 222 is
        ' about 330, so this climb along z carries few points.
        Level1Koordinat(1, 221).x = -758
        Level1Koordinat(1, 221).z = -11

        Level1Koordinat(1, 222).x = -704
        Level1Koordinat(1, 222).z = 315

        Level1Koordinat(1, 223).x = -693
        Level1Koordinat(1, 223).z = 396

        Level1Koordinat(1, 224).x = -655
        Level1Koordinat(1, 224).z = 477

        Level1Koordinat(1, 225).x = -568
        Level1Koordinat(1, 225).z = 559

        ' Points 225 and 226 differ by 1 in x and 165 in z, a step straight along z.
        Level1Koordinat(1, 226).x = -567
        Level1Koordinat(1, 226).z = 724

        Level1Koordinat(1, 227).x = -484
        Level1Koordinat(1, 227).z = 869

        Level1Koordinat(1, 228).x = -330
        Level1Koordinat(1, 228).z = 871

        Level1Koordinat(1, 229).x = -250
        Level1Koordinat(1, 229).z = 868

        ' Point 229 to point 230 is dx 194, dz -67, about 205 units.
        Level1Koordinat(1, 230).x = -56
        Level1Koordinat(1, 230).z = 801

        Level1Koordinat(1, 231).x = 72
        Level1Koordinat(1, 231).z = 730

        Level1Koordinat(1, 232).x = 153
        Level1Koordinat(1, 232).z = 681

        Level1Koordinat(1, 233).x = 234
        Level1Koordinat(1, 233).z = 662

        ' Points 233 and 234 share z 662 and are 162 apart in x, on the innermost top edge.
        Level1Koordinat(1, 234).x = 396
        Level1Koordinat(1, 234).z = 662

        Level1Koordinat(1, 235).x = 475
        Level1Koordinat(1, 235).z = 686

        Level1Koordinat(1, 236).x = 620
        Level1Koordinat(1, 236).z = 689

        Level1Koordinat(1, 237).x = 710
        Level1Koordinat(1, 237).z = 666

        Level1Koordinat(1, 238).x = 824
        Level1Koordinat(1, 238).z = 550

        Level1Koordinat(1, 239).x = 836
        Level1Koordinat(1, 239).z = 436

        Level1Koordinat(1, 240).x = 837
        Level1Koordinat(1, 240).z = 314

        ' Point 240 to point 241 is dx -36, dz -225, about 228 units. Point 242 to point 243 is
        ' about 331 (dx -49, dz -327).
        Level1Koordinat(1, 241).x = 801
        Level1Koordinat(1, 241).z = 89

        Level1Koordinat(1, 242).x = 784
        Level1Koordinat(1, 242).z = -12

        Level1Koordinat(1, 243).x = 735
        Level1Koordinat(1, 243).z = -339

        Level1Koordinat(1, 244).x = 695
        Level1Koordinat(1, 244).z = -422

        Level1Koordinat(1, 245).x = 620
        Level1Koordinat(1, 245).z = -502

        Level1Koordinat(1, 246).x = 600
        Level1Koordinat(1, 246).z = -562

        Level1Koordinat(1, 247).x = 596
        Level1Koordinat(1, 247).z = -666

        Level1Koordinat(1, 248).x = 544
        Level1Koordinat(1, 248).z = -815

        ' Point 247 to point 248 is about 158 units and point 248 to point 249 about 160. The path
        ' turns from running along z to running along x here.
        Level1Koordinat(1, 249).x = 386
        Level1Koordinat(1, 249).z = -837

        Level1Koordinat(1, 250).x = 317
        Level1Koordinat(1, 250).z = -836

        Level1Koordinat(1, 251).x = 237
        Level1Koordinat(1, 251).z = -810

        Level1Koordinat(1, 252).x = 82
        Level1Koordinat(1, 252).z = -724

        ' The path doubles back here. z rises from -837 at point 249 to -724 at point 252, then
        ' falls to -984 by point 255. Point 252 to point 253 is only about 38 units.
        Level1Koordinat(1, 253).x = 46
        Level1Koordinat(1, 253).z = -737

        Level1Koordinat(1, 254).x = 44
        Level1Koordinat(1, 254).z = -838

        Level1Koordinat(1, 255).x = 30
        Level1Koordinat(1, 255).z = -984

        ' From point 255 onward lane 1 runs back alongside points 214 to 221, within about 11
        ' units of them, before turning away at point 265.
        Level1Koordinat(1, 256).x = -78
        Level1Koordinat(1, 256).z = -974

        Level1Koordinat(1, 257).x = -158
        Level1Koordinat(1, 257).z = -948

        Level1Koordinat(1, 258).x = -317
        Level1Koordinat(1, 258).z = -901

        Level1Koordinat(1, 259).x = -480
        Level1Koordinat(1, 259).z = -888

        Level1Koordinat(1, 260).x = -635
        Level1Koordinat(1, 260).z = -820

        Level1Koordinat(1, 261).x = -811
        Level1Koordinat(1, 261).z = -592

        Level1Koordinat(1, 262).x = -830
        Level1Koordinat(1, 262).z = -507

        Level1Koordinat(1, 263).x = -826
        Level1Koordinat(1, 263).z = -427

        Level1Koordinat(1, 264).x = -759
        Level1Koordinat(1, 264).z = -19

        Level1Koordinat(1, 265).x = -737
        Level1Koordinat(1, 265).z = 87

        ' Point 265 to point 266 is dx -20, dz 14, about 24 units, the shortest step in lane 1.
        Level1Koordinat(1, 266).x = -757
        Level1Koordinat(1, 266).z = 101

        ' Point 266 (-757, 101) to point 267 (-1611, 106) is an 854-unit step along x, the second
        ' longest single step after the 59 to 60 straight.
        Level1Koordinat(1, 267).x = -1611
        ' Seen from above, the step from point 266 to point 267 crosses the path between points
        ' 165 and 166 near x -1087. It also crosses the first west straight, between points 105
        ' and 106, near x -1521.
        Level1Koordinat(1, 267).z = 106

        Level1Koordinat(1, 268).x = -1697
        Level1Koordinat(1, 268).z = 106

        ' Point 268 to point 269 is about 130 units and point 269 to point 270 about 110. Over
        ' these points the path turns from running along x to running along z at x -1843.
        Level1Koordinat(1, 269).x = -1826
        Level1Koordinat(1, 269).z = 125

        Level1Koordinat(1, 270).x = -1843
        Level1Koordinat(1, 270).z = 234

        ' The last point is (-1843, 300) and the first is (-1842, 724), so the gap from 271 back
        ' to 1 is 424 units along z. The array itself holds no link from the last point back to
        ' the first.
        Level1Koordinat(1, 271).x = -1843
        Level1Koordinat(1, 271).z = 300
    End Sub

End Module
