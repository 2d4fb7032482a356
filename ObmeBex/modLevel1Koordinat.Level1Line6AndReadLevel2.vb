Option Strict Off
Option Explicit On

Partial Module modLevel1Koordinat
	
	
	''' <summary>
	''' Fills lane 6 of the first track, waypoints 1 to 271. Only x and z are written, so each
	''' element's y stays as it was before the call, which is 0 if nothing has written it since the
	''' array was dimensioned. Level1Koordinat must already be dimensioned with a first bound of at
	''' least 6 and a second of at least 271, or the first assignment throws. Consecutive indices
	''' are neighbouring points along the lane, so inserting a waypoint means renumbering every
	''' later one.
	''' </summary>
	Public Sub Level1_Line6_Koordinat()
		
		' The # suffix makes each literal a Double. With Option Strict Off it narrows implicitly
		' into the Single fields of D3DVECTOR, and these whole numbers are all stored exactly.
		' Because D3DVECTOR is a structure, assigning a field through the array index changes the
		' array element itself.
		Level1Koordinat(6, 1).x = -1715.0#
		' Across all 271 waypoints, x runs from -1716 at waypoint 271 to 1740 at waypoint 60, and
		' z runs from -1727 at waypoints 79 and 80 to 1921 at waypoint 22. Every point of the lane
		' therefore fits in a box of about 3456 by 3648 units. Index 0 of the second dimension is
		' not written, so element (6, 0) keeps whatever value it held before the call.
		Level1Koordinat(6, 1).z = 724.0#
		' From waypoint 1 to 2 the step is dx 23, dz 74, a distance of sqrt(23² + 74²) =
		' sqrt(6005), about 77.5 units. That matches the spacing of roughly 80 units seen through
		' most of this lane.
		Level1Koordinat(6, 2).x = -1692.0#
		Level1Koordinat(6, 2).z = 798.0#
		Level1Koordinat(6, 3).x = -1650.0#
		Level1Koordinat(6, 3).z = 866.0#
		Level1Koordinat(6, 4).x = -1611.0#
		Level1Koordinat(6, 4).z = 915.0#
		Level1Koordinat(6, 5).x = -1562.0#
		Level1Koordinat(6, 5).z = 982.0#
		Level1Koordinat(6, 6).x = -1515.0#
		Level1Koordinat(6, 6).z = 1057.0#
		' Waypoints 7 to 9 hold x within one unit of -1497 while z climbs by 82 and then 81, so
		' this short stretch runs almost exactly along +z.
		Level1Koordinat(6, 7).x = -1497.0#
		Level1Koordinat(6, 7).z = 1132.0#
		Level1Koordinat(6, 8).x = -1496.0#
		Level1Koordinat(6, 8).z = 1214.0#
		Level1Koordinat(6, 9).x = -1497.0#
		Level1Koordinat(6, 9).z = 1295.0#
		Level1Koordinat(6, 10).x = -1507.0#
		Level1Koordinat(6, 10).z = 1378.0#
		' Waypoint 11 moves x by -45 against a z rise of 80, and waypoint 12 moves x another -20.
		' At waypoint 13 x starts rising again, so x reverses direction between waypoints 12 and
		' 13.
		Level1Koordinat(6, 11).x = -1552.0#
		Level1Koordinat(6, 11).z = 1458.0#
		Level1Koordinat(6, 12).x = -1572.0#
		Level1Koordinat(6, 12).z = 1541.0#
		Level1Koordinat(6, 13).x = -1565.0#
		Level1Koordinat(6, 13).z = 1614.0#
		Level1Koordinat(6, 14).x = -1560.0#
		Level1Koordinat(6, 14).z = 1647.0#
		Level1Koordinat(6, 15).x = -1534.0#
		Level1Koordinat(6, 15).z = 1702.0#
		Level1Koordinat(6, 16).x = -1507.0#
		Level1Koordinat(6, 16).z = 1757.0#
		Level1Koordinat(6, 17).x = -1470.0#
		Level1Koordinat(6, 17).z = 1815.0#
		Level1Koordinat(6, 18).x = -1419.0#
		Level1Koordinat(6, 18).z = 1852.0#
		Level1Koordinat(6, 19).x = -1366.0#
		Level1Koordinat(6, 19).z = 1883.0#
		' By waypoint 20 the step is dx 88, dz 15. Between waypoints 1 and 22 the lane has turned
		' from heading mostly along +z to heading mostly along +x.
		Level1Koordinat(6, 20).x = -1278.0#
		Level1Koordinat(6, 20).z = 1898.0#
		Level1Koordinat(6, 21).x = -1206.0#
		Level1Koordinat(6, 21).z = 1911.0#
		Level1Koordinat(6, 22).x = -1135.0#
		Level1Koordinat(6, 22).z = 1921.0#
		' From waypoint 22 to 23, x jumps from -1135 to -896, a 239-unit gap, about three times
		' the spacing around it.
		Level1Koordinat(6, 23).x = -896.0#
		Level1Koordinat(6, 23).z = 1906.0#
		' After the gap before waypoint 23, the x step settles back to 80 (-896, -816, -736).
		' Meanwhile z falls 13 per step, then about 20 per step from waypoint 25 to 29.
		Level1Koordinat(6, 24).x = -816.0#
		Level1Koordinat(6, 24).z = 1893.0#
		Level1Koordinat(6, 25).x = -736.0#
		Level1Koordinat(6, 25).z = 1880.0#
		Level1Koordinat(6, 26).x = -653.0#
		Level1Koordinat(6, 26).z = 1860.0#
		Level1Koordinat(6, 27).x = -574.0#
		Level1Koordinat(6, 27).z = 1840.0#
		Level1Koordinat(6, 28).x = -494.0#
		Level1Koordinat(6, 28).z = 1820.0#
		Level1Koordinat(6, 29).x = -414.0#
		Level1Koordinat(6, 29).z = 1799.0#
		Level1Koordinat(6, 30).x = -333.0#
		Level1Koordinat(6, 30).z = 1759.0#
		Level1Koordinat(6, 31).x = -253.0#
		Level1Koordinat(6, 31).z = 1721.0#
		Level1Koordinat(6, 32).x = -174.0#
		Level1Koordinat(6, 32).z = 1679.0#
		' The step from waypoint 32 to 33 is dx 122, dz -50, about 132 units, and the step from 33
		' to 34 is dx 105, dz -9. The spacing stretches to roughly 1.5 times the usual here.
		Level1Koordinat(6, 33).x = -52.0#
		Level1Koordinat(6, 33).z = 1629.0#
		Level1Koordinat(6, 34).x = 53.0#
		Level1Koordinat(6, 34).z = 1620.0#
		Level1Koordinat(6, 35).x = 152.0#
		Level1Koordinat(6, 35).z = 1616.0#
		' From waypoint 35 to 39 x steps by 78, 81, 82 and 81 while z stays between 1616 and 1618,
		' an almost flat straight along +x.
		Level1Koordinat(6, 36).x = 230.0#
		Level1Koordinat(6, 36).z = 1617.0#
		Level1Koordinat(6, 37).x = 311.0#
		Level1Koordinat(6, 37).z = 1618.0#
		Level1Koordinat(6, 38).x = 393.0#
		Level1Koordinat(6, 38).z = 1618.0#
		Level1Koordinat(6, 39).x = 474.0#
		Level1Koordinat(6, 39).z = 1618.0#
		Level1Koordinat(6, 40).x = 554.0#
		Level1Koordinat(6, 40).z = 1633.0#
		Level1Koordinat(6, 41).x = 634.0#
		Level1Koordinat(6, 41).z = 1652.0#
		Level1Koordinat(6, 42).x = 715.0#
		Level1Koordinat(6, 42).z = 1670.0#
		Level1Koordinat(6, 43).x = 794.0#
		Level1Koordinat(6, 43).z = 1688.0#
		Level1Koordinat(6, 44).x = 875.0#
		Level1Koordinat(6, 44).z = 1716.0#
		Level1Koordinat(6, 45).x = 956.0#
		Level1Koordinat(6, 45).z = 1745.0#
		Level1Koordinat(6, 46).x = 1036.0#
		Level1Koordinat(6, 46).z = 1776.0#
		Level1Koordinat(6, 47).x = 1117.0#
		Level1Koordinat(6, 47).z = 1803.0#
		Level1Koordinat(6, 48).x = 1198.0#
		Level1Koordinat(6, 48).z = 1828.0#
		' Waypoint 49 is where z stops rising on this stretch: 1828 at 48, 1830 at 49, 1827 at 50.
		' After that z falls by 25, 37 and 35 as the lane bends toward -z.
		Level1Koordinat(6, 49).x = 1278.0#
		Level1Koordinat(6, 49).z = 1830.0#
		Level1Koordinat(6, 50).x = 1359.0#
		Level1Koordinat(6, 50).z = 1827.0#
		Level1Koordinat(6, 51).x = 1440.0#
		Level1Koordinat(6, 51).z = 1802.0#
		Level1Koordinat(6, 52).x = 1508.0#
		Level1Koordinat(6, 52).z = 1765.0#
		Level1Koordinat(6, 53).x = 1556.0#
		Level1Koordinat(6, 53).z = 1730.0#
		Level1Koordinat(6, 54).x = 1597.0#
		Level1Koordinat(6, 54).z = 1688.0#
		' From waypoint 55 to 59 x grows only 96 in total while z falls 328. The lane runs mostly
		' along -z leading into the long straight that follows waypoint 59.
		Level1Koordinat(6, 55).x = 1640.0#
		Level1Koordinat(6, 55).z = 1622.0#
		Level1Koordinat(6, 56).x = 1675.0#
		Level1Koordinat(6, 56).z = 1540.0#
		Level1Koordinat(6, 57).x = 1710.0#
		Level1Koordinat(6, 57).z = 1457.0#
		Level1Koordinat(6, 58).x = 1724.0#
		Level1Koordinat(6, 58).z = 1376.0#
		Level1Koordinat(6, 59).x = 1736.0#
		Level1Koordinat(6, 59).z = 1294.0#
		' From waypoint 59 to 60, z drops from 1294 to -586 while x barely moves (1736 to 1740).
		' That makes one 1880-unit straight, about twenty times the usual spacing of roughly 80
		' units, so anything that interpolates between neighbours sees a single long segment here.
		Level1Koordinat(6, 60).x = 1740.0#
		Level1Koordinat(6, 60).z = -586.0#
		' Just past the straight, waypoint 61 steps dx -18, dz -46, about 49 units. The segments
		' on either side of waypoint 60 therefore differ in length by a factor of nearly 40.
		Level1Koordinat(6, 61).x = 1722.0#
		Level1Koordinat(6, 61).z = -632.0#
		Level1Koordinat(6, 62).x = 1694.0#
		Level1Koordinat(6, 62).z = -692.0#
		Level1Koordinat(6, 63).x = 1635.0#
		Level1Koordinat(6, 63).z = -753.0#
		Level1Koordinat(6, 64).x = 1541.0#
		Level1Koordinat(6, 64).z = -829.0#
		Level1Koordinat(6, 65).x = 1464.0#
		Level1Koordinat(6, 65).z = -925.0#
		Level1Koordinat(6, 66).x = 1435.0#
		Level1Koordinat(6, 66).z = -994.0#
		Level1Koordinat(6, 67).x = 1431.0#
		Level1Koordinat(6, 67).z = -1075.0#
		Level1Koordinat(6, 68).x = 1434.0#
		Level1Koordinat(6, 68).z = -1157.0#
		Level1Koordinat(6, 69).x = 1459.0#
		Level1Koordinat(6, 69).z = -1245.0#
		Level1Koordinat(6, 70).x = 1480.0#
		Level1Koordinat(6, 70).z = -1320.0#
		Level1Koordinat(6, 71).x = 1507.0#
		Level1Koordinat(6, 71).z = -1402.0#
		Level1Koordinat(6, 72).x = 1537.0#
		Level1Koordinat(6, 72).z = -1482.0#
		' Waypoint 73 lies 2 units in x and 84 in z from waypoint 72. Waypoint 74 then steps dx
		' -32, dz -39, so the lane turns from -z toward -x around this index.
		Level1Koordinat(6, 73).x = 1539.0#
		Level1Koordinat(6, 73).z = -1566.0#
		Level1Koordinat(6, 74).x = 1507.0#
		Level1Koordinat(6, 74).z = -1605.0#
		Level1Koordinat(6, 75).x = 1476.0#
		Level1Koordinat(6, 75).z = -1636.0#
		Level1Koordinat(6, 76).x = 1447.0#
		Level1Koordinat(6, 76).z = -1662.0#
		Level1Koordinat(6, 77).x = 1366.0#
		Level1Koordinat(6, 77).z = -1713.0#
		Level1Koordinat(6, 78).x = 1285.0#
		Level1Koordinat(6, 78).z = -1725.0#
		Level1Koordinat(6, 79).x = 1204.0#
		Level1Koordinat(6, 79).z = -1727.0#
		' Waypoints 79 and 80 share z = -1727, the lowest z of the whole lane, and x falls 80
		' between them.
		Level1Koordinat(6, 80).x = 1124.0#
		Level1Koordinat(6, 80).z = -1727.0#
		Level1Koordinat(6, 81).x = 1043.0#
		Level1Koordinat(6, 81).z = -1712.0#
		Level1Koordinat(6, 82).x = 962.0#
		Level1Koordinat(6, 82).z = -1694.0#
		Level1Koordinat(6, 83).x = 882.0#
		Level1Koordinat(6, 83).z = -1677.0#
		Level1Koordinat(6, 84).x = 801.0#
		Level1Koordinat(6, 84).z = -1660.0#
		Level1Koordinat(6, 85).x = 720.0#
		Level1Koordinat(6, 85).z = -1636.0#
		Level1Koordinat(6, 86).x = 640.0#
		Level1Koordinat(6, 86).z = -1613.0#
		Level1Koordinat(6, 87).x = 559.0#
		Level1Koordinat(6, 87).z = -1589.0#
		Level1Koordinat(6, 88).x = 478.0#
		Level1Koordinat(6, 88).z = -1565.0#
		Level1Koordinat(6, 89).x = 398.0#
		Level1Koordinat(6, 89).z = -1542.0#
		' From waypoint 89 to 90 the step is dx -242, dz 67, which is sqrt(63053), about 251
		' units. That is roughly three times the neighbouring steps of about 84 units.
		Level1Koordinat(6, 90).x = 156.0#
		Level1Koordinat(6, 90).z = -1475.0#
		Level1Koordinat(6, 91).x = 74.0#
		Level1Koordinat(6, 91).z = -1454.0#
		Level1Koordinat(6, 92).x = -4.0#
		Level1Koordinat(6, 92).z = -1432.0#
		Level1Koordinat(6, 93).x = -85.0#
		Level1Koordinat(6, 93).z = -1413.0#
		' From waypoint 93 to 94, x jumps from -85 to -488, a 403-unit gap with z almost
		' unchanged.
		Level1Koordinat(6, 94).x = -488.0#
		Level1Koordinat(6, 94).z = -1412.0#
		Level1Koordinat(6, 95).x = -568.0#
		Level1Koordinat(6, 95).z = -1412.0#
		' Waypoints 96, 97 and 98 each lie 161 further toward -x than the one before, twice the
		' usual spacing, with z falling 14 or 15 per step. From waypoint 99 the step returns to
		' 81.
		Level1Koordinat(6, 96).x = -729.0#
		Level1Koordinat(6, 96).z = -1427.0#
		Level1Koordinat(6, 97).x = -890.0#
		Level1Koordinat(6, 97).z = -1441.0#
		Level1Koordinat(6, 98).x = -1051.0#
		Level1Koordinat(6, 98).z = -1455.0#
		Level1Koordinat(6, 99).x = -1132.0#
		Level1Koordinat(6, 99).z = -1454.0#
		Level1Koordinat(6, 100).x = -1213.0#
		Level1Koordinat(6, 100).z = -1435.0#
		Level1Koordinat(6, 101).x = -1294.0#
		Level1Koordinat(6, 101).z = -1390.0#
		Level1Koordinat(6, 102).x = -1324.0#
		Level1Koordinat(6, 102).z = -1362.0#
		Level1Koordinat(6, 103).x = -1348.0#
		Level1Koordinat(6, 103).z = -1338.0#
		Level1Koordinat(6, 104).x = -1368.0#
		Level1Koordinat(6, 104).z = -1295.0#
		Level1Koordinat(6, 105).x = -1387.0#
		Level1Koordinat(6, 105).z = -1236.0#
		' Another long straight: from waypoint 105 to 106, z goes from -1236 to 561 at x near
		' -1390, a span of 1797 units.
		Level1Koordinat(6, 106).x = -1393.0#
		Level1Koordinat(6, 106).z = 561.0#
		Level1Koordinat(6, 107).x = -1371.0#
		Level1Koordinat(6, 107).z = 612.0#
		Level1Koordinat(6, 108).x = -1310.0#
		Level1Koordinat(6, 108).z = 732.0#
		Level1Koordinat(6, 109).x = -1229.0#
		Level1Koordinat(6, 109).z = 860.0#
		' The step into waypoint 110 is dx 193, dz 286, which is sqrt(119045), about 345 units,
		' more than four times the usual spacing.
		Level1Koordinat(6, 110).x = -1036.0#
		Level1Koordinat(6, 110).z = 1146.0#
		Level1Koordinat(6, 111).x = -974.0#
		Level1Koordinat(6, 111).z = 1234.0#
		Level1Koordinat(6, 112).x = -882.0#
		Level1Koordinat(6, 112).z = 1298.0#
		Level1Koordinat(6, 113).x = -769.0#
		Level1Koordinat(6, 113).z = 1345.0#
		Level1Koordinat(6, 114).x = -654.0#
		Level1Koordinat(6, 114).z = 1382.0#
		Level1Koordinat(6, 115).x = -573.0#
		Level1Koordinat(6, 115).z = 1403.0#
		' Waypoint 116 lies 241 units further along x than waypoint 115, with z rising 43 to 1446.
		' At waypoint 117 z falls again, so z peaks at 116 while x keeps rising.
		Level1Koordinat(6, 116).x = -332.0#
		Level1Koordinat(6, 116).z = 1446.0#
		Level1Koordinat(6, 117).x = -251.0#
		Level1Koordinat(6, 117).z = 1410.0#
		Level1Koordinat(6, 118).x = -169.0#
		Level1Koordinat(6, 118).z = 1368.0#
		Level1Koordinat(6, 119).x = -89.0#
		Level1Koordinat(6, 119).z = 1329.0#
		Level1Koordinat(6, 120).x = -9.0#
		Level1Koordinat(6, 120).z = 1315.0#
		Level1Koordinat(6, 121).x = 71.0#
		Level1Koordinat(6, 121).z = 1307.0#
		Level1Koordinat(6, 122).x = 152.0#
		Level1Koordinat(6, 122).z = 1307.0#
		' From waypoint 122 to 127 the x step doubles to about 161 (313, 474, 634, 795, 956), then
		' drops back to 81 at waypoint 128.
		Level1Koordinat(6, 123).x = 313.0#
		Level1Koordinat(6, 123).z = 1308.0#
		Level1Koordinat(6, 124).x = 474.0#
		Level1Koordinat(6, 124).z = 1309.0#
		Level1Koordinat(6, 125).x = 634.0#
		Level1Koordinat(6, 125).z = 1350.0#
		Level1Koordinat(6, 126).x = 795.0#
		Level1Koordinat(6, 126).z = 1392.0#
		Level1Koordinat(6, 127).x = 956.0#
		Level1Koordinat(6, 127).z = 1446.0#
		Level1Koordinat(6, 128).x = 1037.0#
		Level1Koordinat(6, 128).z = 1471.0#
		Level1Koordinat(6, 129).x = 1118.0#
		Level1Koordinat(6, 129).z = 1471.0#
		Level1Koordinat(6, 130).x = 1170.0#
		Level1Koordinat(6, 130).z = 1459.0#
		Level1Koordinat(6, 131).x = 1248.0#
		Level1Koordinat(6, 131).z = 1426.0#
		Level1Koordinat(6, 132).x = 1301.0#
		Level1Koordinat(6, 132).z = 1394.0#
		Level1Koordinat(6, 133).x = 1376.0#
		Level1Koordinat(6, 133).z = 1295.0#
		Level1Koordinat(6, 134).x = 1412.0#
		Level1Koordinat(6, 134).z = 1213.0#
		Level1Koordinat(6, 135).x = 1426.0#
		Level1Koordinat(6, 135).z = 1131.0#
		Level1Koordinat(6, 136).x = 1453.0#
		Level1Koordinat(6, 136).z = 968.0#
		' From waypoint 136 to 137, z goes from 968 to -422 at x near 1455, a 1390-unit straight.
		Level1Koordinat(6, 137).x = 1456.0#
		Level1Koordinat(6, 137).z = -422.0#
		Level1Koordinat(6, 138).x = 1419.0#
		Level1Koordinat(6, 138).z = -502.0#
		Level1Koordinat(6, 139).x = 1382.0#
		Level1Koordinat(6, 139).z = -586.0#
		Level1Koordinat(6, 140).x = 1343.0#
		Level1Koordinat(6, 140).z = -667.0#
		Level1Koordinat(6, 141).x = 1278.0#
		Level1Koordinat(6, 141).z = -793.0#
		Level1Koordinat(6, 142).x = 1144.0#
		Level1Koordinat(6, 142).z = -1014.0#
		Level1Koordinat(6, 143).x = 1007.0#
		Level1Koordinat(6, 143).z = -1205.0#
		Level1Koordinat(6, 144).x = 912.0#
		Level1Koordinat(6, 144).z = -1335.0#
		Level1Koordinat(6, 145).x = 882.0#
		Level1Koordinat(6, 145).z = -1370.0#
		Level1Koordinat(6, 146).x = 801.0#
		Level1Koordinat(6, 146).z = -1398.0#
		Level1Koordinat(6, 147).x = 639.0#
		Level1Koordinat(6, 147).z = -1356.0#
		Level1Koordinat(6, 148).x = 397.0#
		Level1Koordinat(6, 148).z = -1285.0#
		' The step into waypoint 149 is dx -402, dz 118, about 419 units, and waypoint 151 adds
		' another -402 in x with z unchanged at -1168.
		Level1Koordinat(6, 149).x = -5.0#
		Level1Koordinat(6, 149).z = -1167.0#
		Level1Koordinat(6, 150).x = -86.0#
		Level1Koordinat(6, 150).z = -1168.0#
		' Waypoints 149 to 151 (x -5, -86, -488) nearly repeat the x values of waypoints 92 to 94
		' (x -4, -85, -488), but lie about 245 to 265 units further toward +z. The lane crosses
		' this x range twice, at different z.
		Level1Koordinat(6, 151).x = -488.0#
		Level1Koordinat(6, 151).z = -1168.0#
		Level1Koordinat(6, 152).x = -649.0#
		Level1Koordinat(6, 152).z = -1179.0#
		Level1Koordinat(6, 153).x = -810.0#
		Level1Koordinat(6, 153).z = -1200.0#
		Level1Koordinat(6, 154).x = -1052.0#
		Level1Koordinat(6, 154).z = -1199.0#
		Level1Koordinat(6, 155).x = -1092.0#
		Level1Koordinat(6, 155).z = -1168.0#
		Level1Koordinat(6, 156).x = -1109.0#
		Level1Koordinat(6, 156).z = -1112.0#
		Level1Koordinat(6, 157).x = -1117.0#
		Level1Koordinat(6, 157).z = -1061.0#
		' Waypoints 157 to 160 keep x within one unit of -1117 while z climbs from -1061 to -828,
		' a straight along +z.
		Level1Koordinat(6, 158).x = -1117.0#
		Level1Koordinat(6, 158).z = -1014.0#
		Level1Koordinat(6, 159).x = -1116.0#
		Level1Koordinat(6, 159).z = -960.0#
		Level1Koordinat(6, 160).x = -1118.0#
		Level1Koordinat(6, 160).z = -828.0#
		Level1Koordinat(6, 161).x = -1085.0#
		Level1Koordinat(6, 161).z = -664.0#
		Level1Koordinat(6, 162).x = -1056.0#
		Level1Koordinat(6, 162).z = -501.0#
		Level1Koordinat(6, 163).x = -1033.0#
		Level1Koordinat(6, 163).z = -337.0#
		Level1Koordinat(6, 164).x = -1010.0#
		Level1Koordinat(6, 164).z = -174.0#
		' From waypoint 164 to 165 z rises 244 while x rises 38. The steps on either side are
		' about 164 in z, so spacing on this leg runs near twice the usual.
		Level1Koordinat(6, 165).x = -972.0#
		Level1Koordinat(6, 165).z = 70.0#
		Level1Koordinat(6, 166).x = -946.0#
		Level1Koordinat(6, 166).z = 234.0#
		Level1Koordinat(6, 167).x = -922.0#
		Level1Koordinat(6, 167).z = 397.0#
		Level1Koordinat(6, 168).x = -908.0#
		Level1Koordinat(6, 168).z = 479.0#
		Level1Koordinat(6, 169).x = -875.0#
		Level1Koordinat(6, 169).z = 561.0#
		Level1Koordinat(6, 170).x = -797.0#
		Level1Koordinat(6, 170).z = 641.0#
		Level1Koordinat(6, 171).x = -723.0#
		Level1Koordinat(6, 171).z = 732.0#
		Level1Koordinat(6, 172).x = -701.0#
		Level1Koordinat(6, 172).z = 838.0#
		Level1Koordinat(6, 173).x = -694.0#
		Level1Koordinat(6, 173).z = 892.0#
		Level1Koordinat(6, 174).x = -713.0#
		Level1Koordinat(6, 174).z = 983.0#
		Level1Koordinat(6, 175).x = -715.0#
		Level1Koordinat(6, 175).z = 1037.0#
		Level1Koordinat(6, 176).x = -707.0#
		Level1Koordinat(6, 176).z = 1071.0#
		Level1Koordinat(6, 177).x = -679.0#
		Level1Koordinat(6, 177).z = 1106.0#
		Level1Koordinat(6, 178).x = -607.0#
		Level1Koordinat(6, 178).z = 1148.0#
		Level1Koordinat(6, 179).x = -574.0#
		Level1Koordinat(6, 179).z = 1159.0#
		Level1Koordinat(6, 180).x = -411.0#
		Level1Koordinat(6, 180).z = 1148.0#
		' The step into waypoint 181 is dx 242, dz -82, about 256 units. Two steps of about 190
		' units follow before waypoint 184.
		Level1Koordinat(6, 181).x = -169.0#
		Level1Koordinat(6, 181).z = 1066.0#
		Level1Koordinat(6, 182).x = -8.0#
		Level1Koordinat(6, 182).z = 960.0#
		Level1Koordinat(6, 183).x = 152.0#
		Level1Koordinat(6, 183).z = 865.0#
		Level1Koordinat(6, 184).x = 233.0#
		Level1Koordinat(6, 184).z = 857.0#
		Level1Koordinat(6, 185).x = 394.0#
		Level1Koordinat(6, 185).z = 841.0#
		Level1Koordinat(6, 186).x = 556.0#
		Level1Koordinat(6, 186).z = 841.0#
		Level1Koordinat(6, 187).x = 796.0#
		Level1Koordinat(6, 187).z = 869.0#
		Level1Koordinat(6, 188).x = 959.0#
		Level1Koordinat(6, 188).z = 864.0#
		Level1Koordinat(6, 189).x = 1039.0#
		Level1Koordinat(6, 189).z = 822.0#
		Level1Koordinat(6, 190).x = 1076.0#
		Level1Koordinat(6, 190).z = 771.0#
		Level1Koordinat(6, 191).x = 1088.0#
		Level1Koordinat(6, 191).z = 742.0#
		Level1Koordinat(6, 192).x = 1098.0#
		Level1Koordinat(6, 192).z = 701.0#
		Level1Koordinat(6, 193).x = 1110.0#
		Level1Koordinat(6, 193).z = 641.0#
		Level1Koordinat(6, 194).x = 1109.0#
		Level1Koordinat(6, 194).z = 559.0#
		Level1Koordinat(6, 195).x = 1083.0#
		Level1Koordinat(6, 195).z = 395.0#
		Level1Koordinat(6, 196).x = 1049.0#
		Level1Koordinat(6, 196).z = 150.0#
		' The step into waypoint 197 is dz -333, dx -42, about 336 units. It is the longest of the
		' run of long z steps from waypoint 194 to 198, whose dz values are -164, -245, -333 and
		' -238.
		Level1Koordinat(6, 197).x = 1007.0#
		Level1Koordinat(6, 197).z = -183.0#
		Level1Koordinat(6, 198).x = 952.0#
		Level1Koordinat(6, 198).z = -421.0#
		Level1Koordinat(6, 199).x = 947.0#
		Level1Koordinat(6, 199).z = -505.0#
		Level1Koordinat(6, 200).x = 900.0#
		Level1Koordinat(6, 200).z = -558.0#
		Level1Koordinat(6, 201).x = 874.0#
		Level1Koordinat(6, 201).z = -582.0#
		Level1Koordinat(6, 202).x = 788.0#
		Level1Koordinat(6, 202).z = -663.0#
		Level1Koordinat(6, 203).x = 732.0#
		Level1Koordinat(6, 203).z = -711.0#
		Level1Koordinat(6, 204).x = 714.0#
		Level1Koordinat(6, 204).z = -829.0#
		Level1Koordinat(6, 205).x = 721.0#
		Level1Koordinat(6, 205).z = -993.0#
		Level1Koordinat(6, 206).x = 714.0#
		Level1Koordinat(6, 206).z = -1076.0#
		Level1Koordinat(6, 207).x = 697.0#
		Level1Koordinat(6, 207).z = -1092.0#
		Level1Koordinat(6, 208).x = 668.0#
		Level1Koordinat(6, 208).z = -1105.0#
		Level1Koordinat(6, 209).x = 640.0#
		Level1Koordinat(6, 209).z = -1117.0#
		Level1Koordinat(6, 210).x = 559.0#
		Level1Koordinat(6, 210).z = -1122.0#
		Level1Koordinat(6, 211).x = 398.0#
		Level1Koordinat(6, 211).z = -1060.0#
		Level1Koordinat(6, 212).x = 235.0#
		Level1Koordinat(6, 212).z = -989.0#
		Level1Koordinat(6, 213).x = 74.0#
		Level1Koordinat(6, 213).z = -914.0#
		Level1Koordinat(6, 214).x = -167.0#
		Level1Koordinat(6, 214).z = -803.0#
		Level1Koordinat(6, 215).x = -328.0#
		Level1Koordinat(6, 215).z = -779.0#
		Level1Koordinat(6, 216).x = -490.0#
		Level1Koordinat(6, 216).z = -760.0#
		Level1Koordinat(6, 217).x = -578.0#
		Level1Koordinat(6, 217).z = -680.0#
		Level1Koordinat(6, 218).x = -634.0#
		Level1Koordinat(6, 218).z = -584.0#
		Level1Koordinat(6, 219).x = -670.0#
		Level1Koordinat(6, 219).z = -500.0#
		Level1Koordinat(6, 220).x = -682.0#
		Level1Koordinat(6, 220).z = -423.0#
		' From waypoint 220 to 221 z rises 411 and x rises 67, which is sqrt(173410), about 416
		' units. The next step, to waypoint 222, adds another 328 in z.
		Level1Koordinat(6, 221).x = -615.0#
		Level1Koordinat(6, 221).z = -12.0#
		Level1Koordinat(6, 222).x = -565.0#
		Level1Koordinat(6, 222).z = 316.0#
		Level1Koordinat(6, 223).x = -512.0#
		Level1Koordinat(6, 223).z = 399.0#
		Level1Koordinat(6, 224).x = -456.0#
		Level1Koordinat(6, 224).z = 479.0#
		Level1Koordinat(6, 225).x = -427.0#
		Level1Koordinat(6, 225).z = 559.0#
		Level1Koordinat(6, 226).x = -439.0#
		Level1Koordinat(6, 226).z = 691.0#
		Level1Koordinat(6, 227).x = -411.0#
		Level1Koordinat(6, 227).z = 740.0#
		Level1Koordinat(6, 228).x = -330.0#
		Level1Koordinat(6, 228).z = 740.0#
		Level1Koordinat(6, 229).x = -248.0#
		Level1Koordinat(6, 229).z = 714.0#
		Level1Koordinat(6, 230).x = -53.0#
		Level1Koordinat(6, 230).z = 639.0#
		Level1Koordinat(6, 231).x = 75.0#
		Level1Koordinat(6, 231).z = 552.0#
		Level1Koordinat(6, 232).x = 154.0#
		Level1Koordinat(6, 232).z = 540.0#
		Level1Koordinat(6, 233).x = 235.0#
		Level1Koordinat(6, 233).z = 528.0#
		Level1Koordinat(6, 234).x = 398.0#
		Level1Koordinat(6, 234).z = 521.0#
		Level1Koordinat(6, 235).x = 474.0#
		Level1Koordinat(6, 235).z = 532.0#
		Level1Koordinat(6, 236).x = 619.0#
		Level1Koordinat(6, 236).z = 539.0#
		Level1Koordinat(6, 237).x = 661.0#
		Level1Koordinat(6, 237).z = 516.0#
		Level1Koordinat(6, 238).x = 681.0#
		Level1Koordinat(6, 238).z = 489.0#
		Level1Koordinat(6, 239).x = 692.0#
		Level1Koordinat(6, 239).z = 435.0#
		Level1Koordinat(6, 240).x = 697.0#
		Level1Koordinat(6, 240).z = 314.0#
		Level1Koordinat(6, 241).x = 659.0#
		Level1Koordinat(6, 241).z = 88.0#
		Level1Koordinat(6, 242).x = 655.0#
		Level1Koordinat(6, 242).z = -13.0#
		Level1Koordinat(6, 243).x = 576.0#
		Level1Koordinat(6, 243).z = -340.0#
		Level1Koordinat(6, 244).x = 501.0#
		Level1Koordinat(6, 244).z = -422.0#
		Level1Koordinat(6, 245).x = 450.0#
		Level1Koordinat(6, 245).z = -504.0#
		Level1Koordinat(6, 246).x = 452.0#
		Level1Koordinat(6, 246).z = -564.0#
		Level1Koordinat(6, 247).x = 457.0#
		Level1Koordinat(6, 247).z = -668.0#
		Level1Koordinat(6, 248).x = 429.0#
		Level1Koordinat(6, 248).z = -700.0#
		Level1Koordinat(6, 249).x = 390.0#
		Level1Koordinat(6, 249).z = -714.0#
		Level1Koordinat(6, 250).x = 316.0#
		Level1Koordinat(6, 250).z = -684.0#
		Level1Koordinat(6, 251).x = 236.0#
		Level1Koordinat(6, 251).z = -652.0#
		Level1Koordinat(6, 252).x = 105.0#
		Level1Koordinat(6, 252).z = -591.0#
		' The step into waypoint 253 is dx -147, dz -96. Waypoint 254 then drops z by 157 while x
		' moves only 3, so the lane turns sharply here.
		Level1Koordinat(6, 253).x = -42.0#
		Level1Koordinat(6, 253).z = -687.0#
		Level1Koordinat(6, 254).x = -39.0#
		Level1Koordinat(6, 254).z = -844.0#
		Level1Koordinat(6, 255).x = -48.0#
		Level1Koordinat(6, 255).z = -858.0#
		Level1Koordinat(6, 256).x = -90.0#
		Level1Koordinat(6, 256).z = -838.0#
		Level1Koordinat(6, 257).x = -160.0#
		Level1Koordinat(6, 257).z = -805.0#
		' Waypoints 258 to 264 follow waypoints 215 to 221 to within about 10 units on each axis.
		' For example, (-320, -781) sits beside (-328, -779), and (-682, -431) beside (-682,
		' -423). A lookup by position alone cannot tell these two ranges of indices apart.
		Level1Koordinat(6, 258).x = -320.0#
		Level1Koordinat(6, 258).z = -781.0#
		Level1Koordinat(6, 259).x = -483.0#
		Level1Koordinat(6, 259).z = -762.0#
		Level1Koordinat(6, 260).x = -574.0#
		Level1Koordinat(6, 260).z = -689.0#
		Level1Koordinat(6, 261).x = -630.0#
		Level1Koordinat(6, 261).z = -590.0#
		Level1Koordinat(6, 262).x = -665.0#
		Level1Koordinat(6, 262).z = -510.0#
		Level1Koordinat(6, 263).x = -682.0#
		Level1Koordinat(6, 263).z = -431.0#
		Level1Koordinat(6, 264).x = -617.0#
		Level1Koordinat(6, 264).z = -21.0#
		Level1Koordinat(6, 265).x = -603.0#
		Level1Koordinat(6, 265).z = 117.0#
		' Waypoint 266 moves back toward -x (dx -136) while z rises 74, which lines the lane up
		' with the straight to x near -1608.
		Level1Koordinat(6, 266).x = -739.0#
		Level1Koordinat(6, 266).z = 191.0#
		' From waypoint 266 to 267, x jumps from -739 to -1608, an 869-unit straight at z near
		' 190.
		Level1Koordinat(6, 267).x = -1608.0#
		Level1Koordinat(6, 267).z = 184.0#
		' From waypoint 267 to 270 the lane turns from heading along -x to heading along +z. The x
		' steps are -89, -14 and -3 while the z steps are 0, 4 and 53.
		Level1Koordinat(6, 268).x = -1697.0#
		Level1Koordinat(6, 268).z = 184.0#
		Level1Koordinat(6, 269).x = -1711.0#
		Level1Koordinat(6, 269).z = 188.0#
		Level1Koordinat(6, 270).x = -1714.0#
		Level1Koordinat(6, 270).z = 241.0#
		' Waypoint 271 ends at (-1716, 302), while waypoint 1 sits at (-1715, 724). The last entry
		' is 422 units in z short of the first.
		Level1Koordinat(6, 271).x = -1716.0#
		Level1Koordinat(6, 271).z = 302.0#
		
	End Sub
	
	
	''' <summary>
	''' Gives every waypoint of the six second-track lanes one common height, then fills in their
	''' positions lane by lane.
	''' </summary>
	Public Sub Read_Level2_Koordinat()
		
		' Heights go in before the six lane loaders run. A loader that also assigns y therefore
		' overrides 165 for its own waypoints, and any waypoint a loader leaves alone keeps 165.
		' Moving this loop below the loader calls would reset every waypoint in lanes 1 to 6,
		' indices 1 to 545, back to 165.
		For I = 1 To 545
			' The array must already be dimensioned with a first bound of at least 6 and a second
			' of at least 545. An undimensioned array throws NullReferenceException here, and a
			' smaller one throws IndexOutOfRangeException at the first index past its bound. Index
			' 0 of either dimension is never written.
			Level2Koordinat(1, I).y = 165
			' Each pass of the loop sets one index in all six lanes, so the loop makes 545 × 6 =
			' 3270 writes. Only y is assigned, so whatever x and z the elements held beforehand
			' survive this loop unchanged.
			Level2Koordinat(2, I).y = 165
			Level2Koordinat(3, I).y = 165
			Level2Koordinat(4, I).y = 165
			Level2Koordinat(5, I).y = 165
			Level2Koordinat(6, I).y = 165
		Next 
		
		' Each loader writes into the same module-level array. Their order only matters where two
		' of them write the same element, and then the later call wins.
		Level2_Line1_Koordinat()
		' If any loader throws, the loaders after it never run. Their lanes then keep the height
		' 165 from the loop above, plus whatever x and z they held before this routine was called.
		Level2_Line2_Koordinat()
		Level2_Line3_Koordinat()
		Level2_Line4_Koordinat()
		Level2_Line5_Koordinat()
		Level2_Line6_Koordinat()
		
	End Sub
	
	
End Module
