Option Strict Off
Option Explicit On

Partial Friend Class frmNACAGenerate6
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Fills NACA_Thickness_Table for the series chosen on the form. Column 1, rows 2 to 27, holds
	''' the chord stations in percent of chord. Row 1, columns 2 to 9, holds the thickness ratios in
	''' percent. Each inner cell (row, column) is the ordinate at that station for that ratio. At
	''' the thickest station the ordinate equals half the column's ratio, so the cells are
	''' half-thicknesses measured from the chord line. Cell (1,1) is never written here.
	''' </summary>
	Private Sub Read_Data_File()
		
		' Reset on every call. No path in this routine sets it again, so after return it reads
		' False whichever branch ran.
		ErrorFlag = False
		
		' Any runtime error from here on jumps to L0, which leaves the sub at once. Cells written
		' before the error keep their new values, and all later cells keep what they held before
		' the call.
		On Error GoTo L0
		'NACA_Thickness_Table(X,Y)
		NACA_Thickness_Table(2, 1) = 0
		' Stations are packed close near the leading edge (0, 0.5, 0.75, 1.25, 2.5, 5, 7.5, 10)
		' and then run every 5 percent. From row 9 onward station = 5 * (row - 7), so row 14 is 35
		' and row 27 is 100. Rows 2 to 8 don't fit that rule, so a station's row has to be looked
		' up in this column rather than worked out from a fixed step.
		NACA_Thickness_Table(3, 1) = 0.5
		' Row 4 is only 0.25 percent of chord past row 3, the smallest gap in this column. From
		' row 2 the gaps are 0.5, 0.25, 0.5, 1.25, 2.5, 2.5, 2.5 and then 5. A fraction between
		' two rows therefore has to use the difference of their column-1 values. For a station of
		' 1 percent, the bracket is row 4 (0.75) and row 5 (1.25), and the fraction is (1 - 0.75)
		' / 0.5 = 0.5.
		NACA_Thickness_Table(4, 1) = 0.75
		NACA_Thickness_Table(5, 1) = 1.25
		NACA_Thickness_Table(6, 1) = 2.5
		NACA_Thickness_Table(7, 1) = 5
		NACA_Thickness_Table(8, 1) = 7.5
		NACA_Thickness_Table(9, 1) = 10
		' Row 10 is where the step widens. Rows 9 and 10 hold 10 and 15, so the spacing doubles
		' here from the 2.5 used in rows 6 to 9.
		NACA_Thickness_Table(10, 1) = 15
		NACA_Thickness_Table(11, 1) = 20
		NACA_Thickness_Table(12, 1) = 25
		' Rows 13 to 17 (30 to 50 percent) hold the maximum of every series in this routine. The
		' 63 and 63A branches peak at row 14. The 64, 64A, 65, 65A and 67A branches peak mostly at
		' row 15. The 66 branch peaks at row 16 and the plain 67 branch at row 17.
		NACA_Thickness_Table(13, 1) = 30
		NACA_Thickness_Table(14, 1) = 35
		NACA_Thickness_Table(15, 1) = 40
		NACA_Thickness_Table(16, 1) = 45
		' Row 17 is midchord, and it is the peak row of the single column that the plain 67 branch
		' writes.
		NACA_Thickness_Table(17, 1) = 50
		NACA_Thickness_Table(18, 1) = 55
		NACA_Thickness_Table(19, 1) = 60
		NACA_Thickness_Table(20, 1) = 65
		NACA_Thickness_Table(21, 1) = 70
		' From row 22 aft, the A branches drop by nearly the same amount from row to row, while
		' the plain branches curve. In the 63 branch the 6 percent column falls by 0.334, 0.325,
		' 0.300 and 0.245 over rows 23 to 26. In the 64A branch the same column falls by 0.317,
		' 0.318, 0.318 and 0.318.
		NACA_Thickness_Table(22, 1) = 75
		NACA_Thickness_Table(23, 1) = 80
		NACA_Thickness_Table(24, 1) = 85
		NACA_Thickness_Table(25, 1) = 90
		NACA_Thickness_Table(26, 1) = 95
		' Rows 2 to 27 give 26 stations. Every branch writes its ordinates against this one set,
		' so each series is sampled at the same chordwise positions.
		NACA_Thickness_Table(27, 1) = 100
		' Ratio headers for columns 2 to 9 are 6, 8, 9, 10, 12, 15, 18 and 21. The steps are
		' uneven, so a ratio of 11, for example, falls between column 5 (10) and column 6 (12).
		' These headers are rewritten on every call, which puts column 2 back to 6 after a 67 or
		' 67A run changed it to 15.
		NACA_Thickness_Table(1, 2) = 6
		NACA_Thickness_Table(1, 3) = 8
		' The header steps are 2, 1, 1, 2, 3, 3 and 3. A ratio of 9.5 sits halfway between columns
		' 4 and 5, and a ratio of 13.5 sits halfway between columns 6 and 7, since (13.5 - 12) /
		' (15 - 12) = 0.5.
		NACA_Thickness_Table(1, 4) = 9
		NACA_Thickness_Table(1, 5) = 10
		NACA_Thickness_Table(1, 6) = 12
		' Column 7 holds 15, the same ratio the 67 branches put into column 2. After a 67 or 67A
		' run, row 1 reads 15, 8, 9, 10, 12, 15, 18, 21. The headers are then no longer in rising
		' order and 15 appears twice, until the next call resets column 2.
		NACA_Thickness_Table(1, 7) = 15
		NACA_Thickness_Table(1, 8) = 18
		' Column 9 (21) is the last ratio column. The headers span only 6 to 21, so a ratio
		' outside that span has no pair of columns around it.
		NACA_Thickness_Table(1, 9) = 21
		
		' Rows 2 (station 0) and 27 (station 100) are zero for every ratio, so the series branches
		' below only fill rows 3 to 26. The 67 and 67A branches write the same zeros again for
		' column 2.
		NACA_Thickness_Table(2, 2) = 0
		NACA_Thickness_Table(2, 3) = 0
		NACA_Thickness_Table(2, 4) = 0
		NACA_Thickness_Table(2, 5) = 0
		NACA_Thickness_Table(2, 6) = 0
		NACA_Thickness_Table(2, 7) = 0
		NACA_Thickness_Table(2, 8) = 0
		NACA_Thickness_Table(2, 9) = 0
		' Row 27 is zero even though the A branches' last rows fall in near-equal steps that would
		' not reach zero there. In the 63A branch the 12 percent column falls by about 0.6 per row
		' to 0.625 at row 26, so one more step would give 0.025. The trailing-edge zero comes from
		' this assignment alone.
		NACA_Thickness_Table(27, 2) = 0
		NACA_Thickness_Table(27, 3) = 0
		NACA_Thickness_Table(27, 4) = 0
		NACA_Thickness_Table(27, 5) = 0
		NACA_Thickness_Table(27, 6) = 0
		NACA_Thickness_Table(27, 7) = 0
		NACA_Thickness_Table(27, 8) = 0
		NACA_Thickness_Table(27, 9) = 0
		
		' The first checked option in this order decides the series, because each test jumps away
		' as soon as it matches. If none is checked, control drops through to L0 and the sub ends
		' with only the headers and the two zero rows written. Rows 3 to 26 then keep the values
		' of whatever series was loaded last.
		If NACA63.Checked = True Then GoTo LNACA63
		If NACA63A.Checked = True Then GoTo LNACA63A
		' A plain series is tested before its A variant. With both NACA64 and NACA64A checked, the
		' routine loads the 64 values and never reaches LNACA64A.
		If NACA64.Checked = True Then GoTo LNACA64
		If NACA64A.Checked = True Then GoTo LNACA64A
		If NACA65.Checked = True Then GoTo LNACA65
		If NACA65A.Checked = True Then GoTo LNACA65A
		' The chain has no 66A test. When NACA66 is checked and none of the options tested above
		' it are, the 66 branch runs, whatever later options are set.
		If NACA66.Checked = True Then GoTo LNACA66
		' NACA67A is not tested here. It is read only inside the LNACA67 branch, so it has an
		' effect only while NACA67 is checked as well; with NACA67A alone, the sub ends at L0.
		If NACA67.Checked = True Then GoTo LNACA67
		
' Reached both from the error handler and by falling through when no series option is checked.
L0: 
		Exit Sub
' LNACA63 is reached only by the GoTo on the NACA63 test. The Exit Sub at L0, just above it, keeps
' execution from falling through into this branch.
LNACA63: 
		
		' This series is written one station at a time. Each block fills the eight ratio columns
		' of one row, from row 3 (0.5 percent) to row 26 (95 percent). Near the nose the columns
		' are not simple multiples of one another. At 0.5 percent the 21 percent value is 1.538,
		' not 3.5 * 0.503 = 1.76, so no single column can be scaled to give another.
		NACA_Thickness_Table(3, 2) = 0.503
		NACA_Thickness_Table(3, 3) = 0.667
		NACA_Thickness_Table(3, 4) = 0.749
		NACA_Thickness_Table(3, 5) = 0.829
		NACA_Thickness_Table(3, 6) = 0.985
		NACA_Thickness_Table(3, 7) = 1.204
		NACA_Thickness_Table(3, 8) = 1.404
		NACA_Thickness_Table(3, 9) = 1.538
		
		' At 0.75 percent the 21 percent column is 1.937 / 0.609 = 3.18 times the 6 percent
		' column. That is up from 3.06 at row 3, and it reaches the header ratio of 3.5 only at
		' row 14.
		NACA_Thickness_Table(4, 2) = 0.609
		NACA_Thickness_Table(4, 3) = 0.807
		NACA_Thickness_Table(4, 4) = 0.906
		NACA_Thickness_Table(4, 5) = 1.004
		NACA_Thickness_Table(4, 6) = 1.194
		NACA_Thickness_Table(4, 7) = 1.462
		NACA_Thickness_Table(4, 8) = 1.713
		NACA_Thickness_Table(4, 9) = 1.937
		
		' In each row of this branch the values rise with the column's ratio, as row 5 shows from
		' 0.771 up to 2.527. So the value for a ratio between two headers lies between the two
		' cells.
		NACA_Thickness_Table(5, 2) = 0.771
		NACA_Thickness_Table(5, 3) = 1.024
		NACA_Thickness_Table(5, 4) = 1.151
		NACA_Thickness_Table(5, 5) = 1.275
		NACA_Thickness_Table(5, 6) = 1.519
		NACA_Thickness_Table(5, 7) = 1.878
		NACA_Thickness_Table(5, 8) = 2.217
		NACA_Thickness_Table(5, 9) = 2.527
		
		' At 2.5 percent the 6 percent column holds 1.057, higher than the same cell in every
		' other branch: 63A 1.045, 64 1.024, 64A 1.016, 65A 0.981, 65 0.956 and 66 0.918. The 63
		' section is the fullest at this station.
		NACA_Thickness_Table(6, 2) = 1.057
		NACA_Thickness_Table(6, 3) = 1.407
		NACA_Thickness_Table(6, 4) = 1.582
		NACA_Thickness_Table(6, 5) = 1.756
		NACA_Thickness_Table(6, 6) = 2.102
		NACA_Thickness_Table(6, 7) = 2.61
		NACA_Thickness_Table(6, 8) = 3.104
		NACA_Thickness_Table(6, 9) = 3.577
		
		' This row gives the largest per-row rise of the 6 percent column in this branch. It goes
		' from 1.057 at row 6 to 1.462 here, a rise of 0.405 over 2.5 percent of chord, against
		' 0.286 over the row before.
		NACA_Thickness_Table(7, 2) = 1.462
		NACA_Thickness_Table(7, 3) = 1.951
		NACA_Thickness_Table(7, 4) = 2.196
		NACA_Thickness_Table(7, 5) = 2.44
		NACA_Thickness_Table(7, 6) = 2.925
		NACA_Thickness_Table(7, 7) = 3.648
		NACA_Thickness_Table(7, 8) = 4.362
		NACA_Thickness_Table(7, 9) = 5.065
		
		NACA_Thickness_Table(8, 2) = 1.766
		NACA_Thickness_Table(8, 3) = 2.359
		NACA_Thickness_Table(8, 4) = 2.655
		NACA_Thickness_Table(8, 5) = 2.95
		NACA_Thickness_Table(8, 6) = 3.542
		NACA_Thickness_Table(8, 7) = 4.427
		NACA_Thickness_Table(8, 8) = 5.308
		NACA_Thickness_Table(8, 9) = 6.182
		
		' At 10 percent the 6 percent column holds 2.01, about two thirds of its peak of 3 at row
		' 14 (2.01 / 3 = 0.67).
		NACA_Thickness_Table(9, 2) = 2.01
		NACA_Thickness_Table(9, 3) = 2.686
		NACA_Thickness_Table(9, 4) = 3.024
		NACA_Thickness_Table(9, 5) = 3.362
		NACA_Thickness_Table(9, 6) = 4.039
		NACA_Thickness_Table(9, 7) = 5.055
		NACA_Thickness_Table(9, 8) = 6.068
		NACA_Thickness_Table(9, 9) = 7.08
		
		NACA_Thickness_Table(10, 2) = 2.386
		NACA_Thickness_Table(10, 3) = 3.189
		NACA_Thickness_Table(10, 4) = 3.591
		NACA_Thickness_Table(10, 5) = 3.994
		NACA_Thickness_Table(10, 6) = 4.799
		NACA_Thickness_Table(10, 7) = 6.011
		NACA_Thickness_Table(10, 8) = 7.225
		NACA_Thickness_Table(10, 9) = 8.441
		
		' The slope flattens toward the peak. From row 9 to row 10 the 6 percent column rose by
		' 0.376. From row 10 to row 11 it rises by only 0.27 over the same 5 percent of chord.
		NACA_Thickness_Table(11, 2) = 2.656
		NACA_Thickness_Table(11, 3) = 3.55
		NACA_Thickness_Table(11, 4) = 3.997
		NACA_Thickness_Table(11, 5) = 4.445
		NACA_Thickness_Table(11, 6) = 5.342
		NACA_Thickness_Table(11, 7) = 6.693
		NACA_Thickness_Table(11, 8) = 8.048
		NACA_Thickness_Table(11, 9) = 9.41
		
		NACA_Thickness_Table(12, 2) = 2.841
		NACA_Thickness_Table(12, 3) = 3.797
		NACA_Thickness_Table(12, 4) = 4.275
		NACA_Thickness_Table(12, 5) = 4.753
		NACA_Thickness_Table(12, 6) = 5.712
		NACA_Thickness_Table(12, 7) = 7.155
		NACA_Thickness_Table(12, 8) = 8.6
		NACA_Thickness_Table(12, 9) = 10.053
		
		' Row 13 is 0.046 below the peak in the 6 percent column (2.954 against 3) but 0.088 below
		' it in the 21 percent column (10.412 against 10.5). The absolute gap to the peak grows
		' with the ratio.
		NACA_Thickness_Table(13, 2) = 2.954
		NACA_Thickness_Table(13, 3) = 3.946
		NACA_Thickness_Table(13, 4) = 4.442
		NACA_Thickness_Table(13, 5) = 4.938
		NACA_Thickness_Table(13, 6) = 5.93
		NACA_Thickness_Table(13, 7) = 7.421
		NACA_Thickness_Table(13, 8) = 8.913
		NACA_Thickness_Table(13, 9) = 10.412
		
		' Row 14 is the 35 percent station. Here each value is exactly half the column's ratio: 3
		' for 6, 6 for 12 and 10.5 for 21. Every column of this series peaks on this row.
		NACA_Thickness_Table(14, 2) = 3
		NACA_Thickness_Table(14, 3) = 4
		NACA_Thickness_Table(14, 4) = 4.5
		NACA_Thickness_Table(14, 5) = 5
		NACA_Thickness_Table(14, 6) = 6
		NACA_Thickness_Table(14, 7) = 7.5
		NACA_Thickness_Table(14, 8) = 9
		NACA_Thickness_Table(14, 9) = 10.5
		
		' One row aft of the peak, the 6 percent column is 2.971, only 0.029 below 3. One row
		' ahead of the peak it was 2.954, 0.046 below. The section falls away more slowly behind
		' its maximum than it rises before it.
		NACA_Thickness_Table(15, 2) = 2.971
		NACA_Thickness_Table(15, 3) = 3.955
		NACA_Thickness_Table(15, 4) = 4.447
		NACA_Thickness_Table(15, 5) = 4.938
		NACA_Thickness_Table(15, 6) = 5.92
		NACA_Thickness_Table(15, 7) = 7.386
		NACA_Thickness_Table(15, 8) = 8.845
		NACA_Thickness_Table(15, 9) = 10.298
		
		NACA_Thickness_Table(16, 2) = 2.877
		NACA_Thickness_Table(16, 3) = 3.823
		NACA_Thickness_Table(16, 4) = 4.296
		NACA_Thickness_Table(16, 5) = 4.766
		NACA_Thickness_Table(16, 6) = 5.704
		NACA_Thickness_Table(16, 7) = 7.099
		NACA_Thickness_Table(16, 8) = 8.482
		NACA_Thickness_Table(16, 9) = 9.854
		
		NACA_Thickness_Table(17, 2) = 2.723
		NACA_Thickness_Table(17, 3) = 3.612
		NACA_Thickness_Table(17, 4) = 4.056
		NACA_Thickness_Table(17, 5) = 4.496
		NACA_Thickness_Table(17, 6) = 5.37
		NACA_Thickness_Table(17, 7) = 6.665
		NACA_Thickness_Table(17, 8) = 7.942
		NACA_Thickness_Table(17, 9) = 9.206
		
		NACA_Thickness_Table(18, 2) = 2.517
		NACA_Thickness_Table(18, 3) = 3.332
		NACA_Thickness_Table(18, 4) = 3.739
		NACA_Thickness_Table(18, 5) = 4.14
		NACA_Thickness_Table(18, 6) = 4.935
		NACA_Thickness_Table(18, 7) = 6.108
		NACA_Thickness_Table(18, 8) = 7.256
		NACA_Thickness_Table(18, 9) = 8.39
		
		' At 60 percent the 6 percent column is 2.267, about three quarters of its peak (2.267 / 3
		' = 0.76).
		NACA_Thickness_Table(19, 2) = 2.267
		NACA_Thickness_Table(19, 3) = 2.994
		NACA_Thickness_Table(19, 4) = 3.358
		NACA_Thickness_Table(19, 5) = 3.715
		NACA_Thickness_Table(19, 6) = 4.42
		NACA_Thickness_Table(19, 7) = 5.453
		NACA_Thickness_Table(19, 8) = 6.455
		NACA_Thickness_Table(19, 9) = 7.441
		
		NACA_Thickness_Table(20, 2) = 1.982
		NACA_Thickness_Table(20, 3) = 2.613
		NACA_Thickness_Table(20, 4) = 2.928
		NACA_Thickness_Table(20, 5) = 3.234
		NACA_Thickness_Table(20, 6) = 3.84
		NACA_Thickness_Table(20, 7) = 4.721
		NACA_Thickness_Table(20, 8) = 5.567
		NACA_Thickness_Table(20, 9) = 6.396
		
		NACA_Thickness_Table(21, 2) = 1.67
		NACA_Thickness_Table(21, 3) = 2.195
		NACA_Thickness_Table(21, 4) = 2.458
		NACA_Thickness_Table(21, 5) = 2.712
		NACA_Thickness_Table(21, 6) = 3.21
		NACA_Thickness_Table(21, 7) = 3.934
		NACA_Thickness_Table(21, 8) = 4.622
		NACA_Thickness_Table(21, 9) = 5.29
		
		NACA_Thickness_Table(22, 2) = 1.342
		NACA_Thickness_Table(22, 3) = 1.758
		NACA_Thickness_Table(22, 4) = 1.966
		NACA_Thickness_Table(22, 5) = 2.166
		NACA_Thickness_Table(22, 6) = 2.556
		NACA_Thickness_Table(22, 7) = 3.119
		NACA_Thickness_Table(22, 8) = 3.65
		NACA_Thickness_Table(22, 9) = 4.16
		
		NACA_Thickness_Table(23, 2) = 1.008
		NACA_Thickness_Table(23, 3) = 1.317
		NACA_Thickness_Table(23, 4) = 1.471
		NACA_Thickness_Table(23, 5) = 1.618
		NACA_Thickness_Table(23, 6) = 1.902
		NACA_Thickness_Table(23, 7) = 2.31
		NACA_Thickness_Table(23, 8) = 2.691
		NACA_Thickness_Table(23, 9) = 3.054
		
		' At 85 percent the 6 percent column is 0.683, under a quarter of its peak (0.683 / 3 =
		' 0.23).
		NACA_Thickness_Table(24, 2) = 0.683
		NACA_Thickness_Table(24, 3) = 0.888
		NACA_Thickness_Table(24, 4) = 0.99
		NACA_Thickness_Table(24, 5) = 1.088
		NACA_Thickness_Table(24, 6) = 1.274
		NACA_Thickness_Table(24, 7) = 1.541
		NACA_Thickness_Table(24, 8) = 1.787
		NACA_Thickness_Table(24, 9) = 2.021
		
		NACA_Thickness_Table(25, 2) = 0.383
		NACA_Thickness_Table(25, 3) = 0.494
		NACA_Thickness_Table(25, 4) = 0.55
		NACA_Thickness_Table(25, 5) = 0.604
		NACA_Thickness_Table(25, 6) = 0.707
		NACA_Thickness_Table(25, 7) = 0.852
		NACA_Thickness_Table(25, 8) = 0.985
		NACA_Thickness_Table(25, 9) = 1.113
		
		' Row 26 is the last row this branch writes; row 27 was zeroed before the series test.
		' Here the 21 percent column holds 0.392 against 0.138 for 6 percent, a ratio of 2.84.
		' That is below the 3.5 between their headers, so the columns do not scale with the ratio
		' near the tail either.
		NACA_Thickness_Table(26, 2) = 0.138
		NACA_Thickness_Table(26, 3) = 0.177
		NACA_Thickness_Table(26, 4) = 0.196
		NACA_Thickness_Table(26, 5) = 0.214
		NACA_Thickness_Table(26, 6) = 0.25
		NACA_Thickness_Table(26, 7) = 0.3
		NACA_Thickness_Table(26, 8) = 0.348
		NACA_Thickness_Table(26, 9) = 0.392
		' Every branch ends with Exit Sub. Without it, execution would run on into the next label
		' and overwrite these cells with the next series' values.
		Exit Sub
LNACA63A: 
		
		' This series is written one ratio column at a time, rows 3 to 26 for each of columns 2 to
		' 9. Write order doesn't matter, since each cell is set once per call.
		NACA_Thickness_Table(3, 2) = 0.495
		NACA_Thickness_Table(4, 2) = 0.595
		NACA_Thickness_Table(5, 2) = 0.754
		NACA_Thickness_Table(6, 2) = 1.045
		NACA_Thickness_Table(7, 2) = 1.447
		NACA_Thickness_Table(8, 2) = 1.747
		NACA_Thickness_Table(9, 2) = 1.989
		NACA_Thickness_Table(10, 2) = 2.362
		NACA_Thickness_Table(11, 2) = 2.634
		NACA_Thickness_Table(12, 2) = 2.82
		' Row 13 is 0.054 below this column's peak of 2.996, against 0.046 below the peak for the
		' same cell in the 63 branch. The 63A section rises a little more slowly toward its 35
		' percent maximum.
		NACA_Thickness_Table(13, 2) = 2.942
		' The peak is at row 14 (35 percent): 2.996 in the 6 percent column, just under 6 / 2 = 3.
		NACA_Thickness_Table(14, 2) = 2.996
		' Aft of the peak the 63A column stays fuller than the 63 one. It holds 2.985 against
		' 2.971 at row 15, and 1.859 against 1.67 at row 21.
		NACA_Thickness_Table(15, 2) = 2.985
		NACA_Thickness_Table(16, 2) = 2.914
		NACA_Thickness_Table(17, 2) = 2.788
		NACA_Thickness_Table(18, 2) = 2.613
		NACA_Thickness_Table(19, 2) = 2.386
		NACA_Thickness_Table(20, 2) = 2.143
		NACA_Thickness_Table(21, 2) = 1.859
		' From 75 percent aft the values fall by a nearly constant step. The sequence 1.556,
		' 1.248, 0.939, 0.63, 0.322 drops by about 0.309 per 5 percent of chord, so the rear of
		' the section is close to a straight line. The 95 percent value stays well above the plain
		' 63 series (0.322 against 0.138).
		NACA_Thickness_Table(22, 2) = 1.556
		NACA_Thickness_Table(23, 2) = 1.248
		NACA_Thickness_Table(24, 2) = 0.939
		NACA_Thickness_Table(25, 2) = 0.63
		NACA_Thickness_Table(26, 2) = 0.322
		
		' Like column 2, column 3 (ratio 8) peaks at row 14, with 3.995. Every 63A column peaks on
		' row 14, with a value 0.002 to 0.005 below half its ratio: 2.996 for 6 and 10.498 for 21.
		NACA_Thickness_Table(3, 3) = 0.658
		NACA_Thickness_Table(4, 3) = 0.791
		NACA_Thickness_Table(5, 3) = 1.003
		NACA_Thickness_Table(6, 3) = 1.391
		NACA_Thickness_Table(7, 3) = 1.93
		NACA_Thickness_Table(8, 3) = 2.332
		NACA_Thickness_Table(9, 3) = 2.656
		NACA_Thickness_Table(10, 3) = 3.155
		NACA_Thickness_Table(11, 3) = 3.515
		NACA_Thickness_Table(12, 3) = 3.766
		NACA_Thickness_Table(13, 3) = 3.926
		NACA_Thickness_Table(14, 3) = 3.995
		NACA_Thickness_Table(15, 3) = 3.978
		NACA_Thickness_Table(16, 3) = 3.878
		NACA_Thickness_Table(17, 3) = 3.705
		NACA_Thickness_Table(18, 3) = 3.468
		NACA_Thickness_Table(19, 3) = 3.176
		NACA_Thickness_Table(20, 3) = 2.837
		NACA_Thickness_Table(21, 3) = 2.457
		NACA_Thickness_Table(22, 3) = 2.055
		' The 8 percent column falls by 0.407 or 0.408 per row from row 22 to row 26: 2.055,
		' 1.647, 1.24, 0.833 and 0.425.
		NACA_Thickness_Table(23, 3) = 1.647
		NACA_Thickness_Table(24, 3) = 1.24
		NACA_Thickness_Table(25, 3) = 0.833
		NACA_Thickness_Table(26, 3) = 0.425
		
		NACA_Thickness_Table(3, 4) = 0.737
		NACA_Thickness_Table(4, 4) = 0.887
		NACA_Thickness_Table(5, 4) = 1.127
		NACA_Thickness_Table(6, 4) = 1.564
		NACA_Thickness_Table(7, 4) = 2.171
		NACA_Thickness_Table(8, 4) = 2.625
		NACA_Thickness_Table(9, 4) = 2.99
		NACA_Thickness_Table(10, 4) = 3.553
		NACA_Thickness_Table(11, 4) = 3.958
		NACA_Thickness_Table(12, 4) = 4.24
		NACA_Thickness_Table(13, 4) = 4.42
		NACA_Thickness_Table(14, 4) = 4.495
		NACA_Thickness_Table(15, 4) = 4.473
		NACA_Thickness_Table(16, 4) = 4.358
		NACA_Thickness_Table(17, 4) = 4.159
		NACA_Thickness_Table(18, 4) = 3.89
		NACA_Thickness_Table(19, 4) = 3.56
		NACA_Thickness_Table(20, 4) = 3.177
		NACA_Thickness_Table(21, 4) = 2.751
		NACA_Thickness_Table(22, 4) = 2.3
		NACA_Thickness_Table(23, 4) = 1.844
		NACA_Thickness_Table(24, 4) = 1.388
		NACA_Thickness_Table(25, 4) = 0.932
		NACA_Thickness_Table(26, 4) = 0.475
		
		NACA_Thickness_Table(3, 5) = 0.816
		NACA_Thickness_Table(4, 5) = 0.983
		NACA_Thickness_Table(5, 5) = 1.25
		NACA_Thickness_Table(6, 5) = 1.737
		NACA_Thickness_Table(7, 5) = 2.412
		NACA_Thickness_Table(8, 5) = 2.917
		NACA_Thickness_Table(9, 5) = 3.324
		NACA_Thickness_Table(10, 5) = 3.95
		NACA_Thickness_Table(11, 5) = 4.4
		NACA_Thickness_Table(12, 5) = 4.714
		NACA_Thickness_Table(13, 5) = 4.913
		NACA_Thickness_Table(14, 5) = 4.995
		NACA_Thickness_Table(15, 5) = 4.968
		NACA_Thickness_Table(16, 5) = 4.837
		NACA_Thickness_Table(17, 5) = 4.613
		NACA_Thickness_Table(18, 5) = 4.311
		NACA_Thickness_Table(19, 5) = 3.943
		NACA_Thickness_Table(20, 5) = 3.517
		NACA_Thickness_Table(21, 5) = 3.044
		NACA_Thickness_Table(22, 5) = 2.545
		' The 10 percent column falls by exactly 0.505 per row over rows 22 to 26. That step is
		' about 1.63 times the 0.309 step of the 6 percent column, close to the 10 / 6 = 1.67
		' ratio of their headers, so the straight aft part nearly scales with thickness.
		NACA_Thickness_Table(23, 5) = 2.04
		NACA_Thickness_Table(24, 5) = 1.535
		NACA_Thickness_Table(25, 5) = 1.03
		NACA_Thickness_Table(26, 5) = 0.525
		
		NACA_Thickness_Table(3, 6) = 0.973
		NACA_Thickness_Table(4, 6) = 1.173
		NACA_Thickness_Table(5, 6) = 1.492
		NACA_Thickness_Table(6, 6) = 2.078
		NACA_Thickness_Table(7, 6) = 2.895
		NACA_Thickness_Table(8, 6) = 3.504
		NACA_Thickness_Table(9, 6) = 3.994
		NACA_Thickness_Table(10, 6) = 4.747
		NACA_Thickness_Table(11, 6) = 5.287
		NACA_Thickness_Table(12, 6) = 5.664
		NACA_Thickness_Table(13, 6) = 5.901
		NACA_Thickness_Table(14, 6) = 5.995
		NACA_Thickness_Table(15, 6) = 5.957
		NACA_Thickness_Table(16, 6) = 5.792
		NACA_Thickness_Table(17, 6) = 5.517
		NACA_Thickness_Table(18, 6) = 5.148
		NACA_Thickness_Table(19, 6) = 4.7
		NACA_Thickness_Table(20, 6) = 4.186
		NACA_Thickness_Table(21, 6) = 3.621
		NACA_Thickness_Table(22, 6) = 3.026
		NACA_Thickness_Table(23, 6) = 2.426
		NACA_Thickness_Table(24, 6) = 1.826
		NACA_Thickness_Table(25, 6) = 1.225
		NACA_Thickness_Table(26, 6) = 0.625
		
		' This 15 percent column can be set beside the single column the 67 branches write. At row
		' 14 it holds 7.496, while the 67 branch has 7.155 there and the 67A branch 7.454.
		NACA_Thickness_Table(3, 7) = 1.203
		NACA_Thickness_Table(4, 7) = 1.448
		NACA_Thickness_Table(5, 7) = 1.844
		NACA_Thickness_Table(6, 7) = 2.579
		NACA_Thickness_Table(7, 7) = 3.618
		NACA_Thickness_Table(8, 7) = 4.382
		NACA_Thickness_Table(9, 7) = 4.997
		NACA_Thickness_Table(10, 7) = 5.942
		NACA_Thickness_Table(11, 7) = 6.619
		NACA_Thickness_Table(12, 7) = 7.091
		NACA_Thickness_Table(13, 7) = 7.384
		NACA_Thickness_Table(14, 7) = 7.496
		NACA_Thickness_Table(15, 7) = 7.435
		NACA_Thickness_Table(16, 7) = 7.215
		NACA_Thickness_Table(17, 7) = 6.858
		NACA_Thickness_Table(18, 7) = 6.387
		NACA_Thickness_Table(19, 7) = 5.82
		NACA_Thickness_Table(20, 7) = 5.173
		NACA_Thickness_Table(21, 7) = 4.468
		NACA_Thickness_Table(22, 7) = 3.731
		NACA_Thickness_Table(23, 7) = 2.991
		NACA_Thickness_Table(24, 7) = 2.252
		NACA_Thickness_Table(25, 7) = 1.512
		NACA_Thickness_Table(26, 7) = 0.772
		
		NACA_Thickness_Table(3, 8) = 1.433
		NACA_Thickness_Table(4, 8) = 1.723
		NACA_Thickness_Table(5, 8) = 2.196
		NACA_Thickness_Table(6, 8) = 3.08
		NACA_Thickness_Table(7, 8) = 4.341
		NACA_Thickness_Table(8, 8) = 5.26
		NACA_Thickness_Table(9, 8) = 6
		NACA_Thickness_Table(10, 8) = 7.137
		NACA_Thickness_Table(11, 8) = 7.951
		NACA_Thickness_Table(12, 8) = 8.518
		NACA_Thickness_Table(13, 8) = 8.867
		NACA_Thickness_Table(14, 8) = 8.997
		NACA_Thickness_Table(15, 8) = 8.913
		NACA_Thickness_Table(16, 8) = 8.638
		NACA_Thickness_Table(17, 8) = 8.199
		NACA_Thickness_Table(18, 8) = 7.626
		NACA_Thickness_Table(19, 8) = 6.94
		NACA_Thickness_Table(20, 8) = 6.16
		NACA_Thickness_Table(21, 8) = 5.315
		NACA_Thickness_Table(22, 8) = 4.436
		NACA_Thickness_Table(23, 8) = 3.556
		NACA_Thickness_Table(24, 8) = 2.678
		NACA_Thickness_Table(25, 8) = 1.799
		NACA_Thickness_Table(26, 8) = 0.919
		
		' At the nose this 21 percent column starts at 1.663. That is higher than the 63 branch's
		' 1.538 at the same cell, even though the 63A 6 percent column starts lower (0.495 against
		' 0.503).
		NACA_Thickness_Table(3, 9) = 1.663
		NACA_Thickness_Table(4, 9) = 1.998
		NACA_Thickness_Table(5, 9) = 2.548
		NACA_Thickness_Table(6, 9) = 3.581
		NACA_Thickness_Table(7, 9) = 5.064
		NACA_Thickness_Table(8, 9) = 6.138
		NACA_Thickness_Table(9, 9) = 7.003
		NACA_Thickness_Table(10, 9) = 8.332
		NACA_Thickness_Table(11, 9) = 9.283
		NACA_Thickness_Table(12, 9) = 9.945
		NACA_Thickness_Table(13, 9) = 10.35
		NACA_Thickness_Table(14, 9) = 10.498
		NACA_Thickness_Table(15, 9) = 10.391
		NACA_Thickness_Table(16, 9) = 10.061
		NACA_Thickness_Table(17, 9) = 9.54
		NACA_Thickness_Table(18, 9) = 8.865
		NACA_Thickness_Table(19, 9) = 8.06
		NACA_Thickness_Table(20, 9) = 7.147
		NACA_Thickness_Table(21, 9) = 6.162
		' From row 22 on, column 9 falls by 1.017 to 1.020 per row and ends at 1.066, the largest
		' row-26 value in this branch. One more step of about 1.02 would leave roughly 0.05 at 100
		' percent, where row 27 holds 0.
		NACA_Thickness_Table(22, 9) = 5.141
		NACA_Thickness_Table(23, 9) = 4.121
		NACA_Thickness_Table(24, 9) = 3.104
		NACA_Thickness_Table(25, 9) = 2.086
		NACA_Thickness_Table(26, 9) = 1.066
		
		Exit Sub
LNACA64: 
		
		' This series is written column by column like 63A, rows 3 to 26 for each ratio.
		NACA_Thickness_Table(3, 2) = 0.494
		NACA_Thickness_Table(4, 2) = 0.596
		NACA_Thickness_Table(5, 2) = 0.754
		NACA_Thickness_Table(6, 2) = 1.024
		NACA_Thickness_Table(7, 2) = 1.405
		NACA_Thickness_Table(8, 2) = 1.692
		NACA_Thickness_Table(9, 2) = 1.928
		NACA_Thickness_Table(10, 2) = 2.298
		NACA_Thickness_Table(11, 2) = 2.572
		NACA_Thickness_Table(12, 2) = 2.772
		NACA_Thickness_Table(13, 2) = 2.907
		NACA_Thickness_Table(14, 2) = 2.981
		' The peak is at row 15 (40 percent): 2.995 for 6 percent, against 2.981 at row 14 and
		' 2.919 at row 16.
		NACA_Thickness_Table(15, 2) = 2.995
		NACA_Thickness_Table(16, 2) = 2.919
		NACA_Thickness_Table(17, 2) = 2.775
		NACA_Thickness_Table(18, 2) = 2.575
		NACA_Thickness_Table(19, 2) = 2.331
		NACA_Thickness_Table(20, 2) = 2.05
		NACA_Thickness_Table(21, 2) = 1.74
		NACA_Thickness_Table(22, 2) = 1.412
		' Unlike the A branches, the plain 64 column does not fall in equal steps near the tail.
		' The values 1.072, 0.737, 0.423 and 0.157 drop by 0.335, 0.314 and 0.266.
		NACA_Thickness_Table(23, 2) = 1.072
		NACA_Thickness_Table(24, 2) = 0.737
		NACA_Thickness_Table(25, 2) = 0.423
		NACA_Thickness_Table(26, 2) = 0.157
		
		NACA_Thickness_Table(3, 3) = 0.658
		NACA_Thickness_Table(4, 3) = 0.794
		NACA_Thickness_Table(5, 3) = 1.005
		NACA_Thickness_Table(6, 3) = 1.365
		NACA_Thickness_Table(7, 3) = 1.875
		NACA_Thickness_Table(8, 3) = 2.259
		NACA_Thickness_Table(9, 3) = 2.574
		NACA_Thickness_Table(10, 3) = 3.069
		NACA_Thickness_Table(11, 3) = 3.437
		NACA_Thickness_Table(12, 3) = 3.704
		NACA_Thickness_Table(13, 3) = 3.884
		NACA_Thickness_Table(14, 3) = 3.979
		NACA_Thickness_Table(15, 3) = 3.992
		NACA_Thickness_Table(16, 3) = 3.883
		NACA_Thickness_Table(17, 3) = 3.684
		NACA_Thickness_Table(18, 3) = 3.411
		NACA_Thickness_Table(19, 3) = 3.081
		NACA_Thickness_Table(20, 3) = 2.704
		NACA_Thickness_Table(21, 3) = 2.291
		NACA_Thickness_Table(22, 3) = 1.854
		NACA_Thickness_Table(23, 3) = 1.404
		NACA_Thickness_Table(24, 3) = 0.961
		NACA_Thickness_Table(25, 3) = 0.55
		NACA_Thickness_Table(26, 3) = 0.206
		
		NACA_Thickness_Table(3, 4) = 0.739
		NACA_Thickness_Table(4, 4) = 0.892
		NACA_Thickness_Table(5, 4) = 1.128
		NACA_Thickness_Table(6, 4) = 1.533
		NACA_Thickness_Table(7, 4) = 2.109
		NACA_Thickness_Table(8, 4) = 2.543
		NACA_Thickness_Table(9, 4) = 2.898
		NACA_Thickness_Table(10, 4) = 3.455
		NACA_Thickness_Table(11, 4) = 3.868
		NACA_Thickness_Table(12, 4) = 4.17
		NACA_Thickness_Table(13, 4) = 4.373
		NACA_Thickness_Table(14, 4) = 4.479
		NACA_Thickness_Table(15, 4) = 4.49
		NACA_Thickness_Table(16, 4) = 4.364
		NACA_Thickness_Table(17, 4) = 4.136
		NACA_Thickness_Table(18, 4) = 3.826
		NACA_Thickness_Table(19, 4) = 3.452
		NACA_Thickness_Table(20, 4) = 3.026
		NACA_Thickness_Table(21, 4) = 2.561
		NACA_Thickness_Table(22, 4) = 2.069
		NACA_Thickness_Table(23, 4) = 1.564
		NACA_Thickness_Table(24, 4) = 1.069
		NACA_Thickness_Table(25, 4) = 0.611
		NACA_Thickness_Table(26, 4) = 0.227
		
		NACA_Thickness_Table(3, 5) = 0.82
		NACA_Thickness_Table(4, 5) = 0.989
		NACA_Thickness_Table(5, 5) = 1.25
		NACA_Thickness_Table(6, 5) = 1.701
		NACA_Thickness_Table(7, 5) = 2.343
		NACA_Thickness_Table(8, 5) = 2.826
		NACA_Thickness_Table(9, 5) = 3.221
		NACA_Thickness_Table(10, 5) = 3.842
		NACA_Thickness_Table(11, 5) = 4.302
		NACA_Thickness_Table(12, 5) = 4.639
		NACA_Thickness_Table(13, 5) = 4.864
		NACA_Thickness_Table(14, 5) = 4.98
		NACA_Thickness_Table(15, 5) = 4.988
		NACA_Thickness_Table(16, 5) = 4.843
		NACA_Thickness_Table(17, 5) = 4.586
		NACA_Thickness_Table(18, 5) = 4.238
		NACA_Thickness_Table(19, 5) = 3.82
		NACA_Thickness_Table(20, 5) = 3.345
		NACA_Thickness_Table(21, 5) = 2.827
		NACA_Thickness_Table(22, 5) = 2.281
		NACA_Thickness_Table(23, 5) = 1.722
		NACA_Thickness_Table(24, 5) = 1.176
		NACA_Thickness_Table(25, 5) = 0.671
		NACA_Thickness_Table(26, 5) = 0.248
		
		' Column 6 (12) still peaks on row 15, with 5.981 against 5.978 at row 14, a margin of
		' only 0.003.
		NACA_Thickness_Table(3, 6) = 0.978
		NACA_Thickness_Table(4, 6) = 1.179
		NACA_Thickness_Table(5, 6) = 1.49
		NACA_Thickness_Table(6, 6) = 2.035
		NACA_Thickness_Table(7, 6) = 2.81
		NACA_Thickness_Table(8, 6) = 3.394
		NACA_Thickness_Table(9, 6) = 3.871
		NACA_Thickness_Table(10, 6) = 4.62
		NACA_Thickness_Table(11, 6) = 5.173
		NACA_Thickness_Table(12, 6) = 5.576
		NACA_Thickness_Table(13, 6) = 5.844
		NACA_Thickness_Table(14, 6) = 5.978
		NACA_Thickness_Table(15, 6) = 5.981
		NACA_Thickness_Table(16, 6) = 5.798
		NACA_Thickness_Table(17, 6) = 5.48
		NACA_Thickness_Table(18, 6) = 5.056
		NACA_Thickness_Table(19, 6) = 4.548
		NACA_Thickness_Table(20, 6) = 3.974
		NACA_Thickness_Table(21, 6) = 3.35
		NACA_Thickness_Table(22, 6) = 2.695
		NACA_Thickness_Table(23, 6) = 2.029
		NACA_Thickness_Table(24, 6) = 1.382
		NACA_Thickness_Table(25, 6) = 0.786
		NACA_Thickness_Table(26, 6) = 0.288
		
		' From column 7 on, this branch's peak moves forward to row 14. Column 7 has 7.482 at row
		' 14 against 7.473 at row 15, column 8 has 8.979 against 8.952, and column 9 has 10.481
		' against 10.431. Columns 2 to 6 peak at row 15, so in this branch the peak row depends on
		' the column and can't be taken from a single row.
		NACA_Thickness_Table(3, 7) = 1.208
		NACA_Thickness_Table(4, 7) = 1.456
		NACA_Thickness_Table(5, 7) = 1.842
		NACA_Thickness_Table(6, 7) = 2.528
		NACA_Thickness_Table(7, 7) = 3.504
		NACA_Thickness_Table(8, 7) = 4.24
		NACA_Thickness_Table(9, 7) = 4.842
		NACA_Thickness_Table(10, 7) = 5.785
		NACA_Thickness_Table(11, 7) = 6.48
		NACA_Thickness_Table(12, 7) = 6.985
		NACA_Thickness_Table(13, 7) = 7.319
		NACA_Thickness_Table(14, 7) = 7.482
		NACA_Thickness_Table(15, 7) = 7.473
		NACA_Thickness_Table(16, 7) = 7.224
		NACA_Thickness_Table(17, 7) = 6.81
		NACA_Thickness_Table(18, 7) = 6.266
		NACA_Thickness_Table(19, 7) = 5.62
		NACA_Thickness_Table(20, 7) = 4.895
		NACA_Thickness_Table(21, 7) = 4.113
		NACA_Thickness_Table(22, 7) = 3.296
		NACA_Thickness_Table(23, 7) = 2.472
		NACA_Thickness_Table(24, 7) = 1.677
		NACA_Thickness_Table(25, 7) = 0.95
		NACA_Thickness_Table(26, 7) = 0.346
		
		NACA_Thickness_Table(3, 8) = 1.428
		NACA_Thickness_Table(4, 8) = 1.72
		NACA_Thickness_Table(5, 8) = 2.177
		NACA_Thickness_Table(6, 8) = 3.005
		NACA_Thickness_Table(7, 8) = 4.186
		NACA_Thickness_Table(8, 8) = 5.076
		NACA_Thickness_Table(9, 8) = 5.803
		NACA_Thickness_Table(10, 8) = 6.942
		NACA_Thickness_Table(11, 8) = 7.782
		NACA_Thickness_Table(12, 8) = 8.391
		NACA_Thickness_Table(13, 8) = 8.789
		NACA_Thickness_Table(14, 8) = 8.979
		NACA_Thickness_Table(15, 8) = 8.952
		NACA_Thickness_Table(16, 8) = 8.63
		NACA_Thickness_Table(17, 8) = 8.114
		NACA_Thickness_Table(18, 8) = 7.445
		NACA_Thickness_Table(19, 8) = 6.658
		NACA_Thickness_Table(20, 8) = 5.782
		NACA_Thickness_Table(21, 8) = 4.842
		NACA_Thickness_Table(22, 8) = 3.866
		NACA_Thickness_Table(23, 8) = 2.888
		NACA_Thickness_Table(24, 8) = 1.951
		NACA_Thickness_Table(25, 8) = 1.101
		NACA_Thickness_Table(26, 8) = 0.4
		
		NACA_Thickness_Table(3, 9) = 1.646
		NACA_Thickness_Table(4, 9) = 1.985
		NACA_Thickness_Table(5, 9) = 2.517
		NACA_Thickness_Table(6, 9) = 3.485
		NACA_Thickness_Table(7, 9) = 4.871
		NACA_Thickness_Table(8, 9) = 5.915
		NACA_Thickness_Table(9, 9) = 6.769
		NACA_Thickness_Table(10, 9) = 8.108
		NACA_Thickness_Table(11, 9) = 9.095
		NACA_Thickness_Table(12, 9) = 9.807
		NACA_Thickness_Table(13, 9) = 10.269
		NACA_Thickness_Table(14, 9) = 10.481
		NACA_Thickness_Table(15, 9) = 10.431
		NACA_Thickness_Table(16, 9) = 10.03
		NACA_Thickness_Table(17, 9) = 9.404
		NACA_Thickness_Table(18, 9) = 8.607
		NACA_Thickness_Table(19, 9) = 7.678
		NACA_Thickness_Table(20, 9) = 6.649
		NACA_Thickness_Table(21, 9) = 5.549
		NACA_Thickness_Table(22, 9) = 4.416
		NACA_Thickness_Table(23, 9) = 3.287
		NACA_Thickness_Table(24, 9) = 2.213
		NACA_Thickness_Table(25, 9) = 1.245
		' Across the eight columns, the 64 row-26 values run from 0.157 to 0.49. That is less than
		' half the 64A values at the same row, which run from 0.331 to 1.097.
		NACA_Thickness_Table(26, 9) = 0.49
		Exit Sub
LNACA64A: 
		
		' This series is written column by column, rows 3 to 26 for each ratio.
		NACA_Thickness_Table(3, 2) = 0.485
		NACA_Thickness_Table(4, 2) = 0.585
		NACA_Thickness_Table(5, 2) = 0.739
		NACA_Thickness_Table(6, 2) = 1.016
		NACA_Thickness_Table(7, 2) = 1.399
		NACA_Thickness_Table(8, 2) = 1.684
		NACA_Thickness_Table(9, 2) = 1.919
		NACA_Thickness_Table(10, 2) = 2.283
		NACA_Thickness_Table(11, 2) = 2.557
		NACA_Thickness_Table(12, 2) = 2.757
		NACA_Thickness_Table(13, 2) = 2.896
		NACA_Thickness_Table(14, 2) = 2.977
		' The peak is at row 15 (40 percent): 2.999 for the 6 percent column.
		NACA_Thickness_Table(15, 2) = 2.999
		' The 64A branch is fuller aft of the peak than the plain 64 branch. The 6 percent column
		' holds 2.945 against 2.919 at row 16, and 0.331 against 0.157 at row 26.
		NACA_Thickness_Table(16, 2) = 2.945
		NACA_Thickness_Table(17, 2) = 2.825
		NACA_Thickness_Table(18, 2) = 2.653
		NACA_Thickness_Table(19, 2) = 2.438
		NACA_Thickness_Table(20, 2) = 2.188
		NACA_Thickness_Table(21, 2) = 1.907
		NACA_Thickness_Table(22, 2) = 1.602
		NACA_Thickness_Table(23, 2) = 1.285
		' The aft rows again fall almost linearly: 0.967, 0.649, 0.331, in steps of about 0.318
		' per 5 percent of chord.
		NACA_Thickness_Table(24, 2) = 0.967
		NACA_Thickness_Table(25, 2) = 0.649
		NACA_Thickness_Table(26, 2) = 0.331
		
		NACA_Thickness_Table(3, 3) = 0.646
		NACA_Thickness_Table(4, 3) = 0.778
		NACA_Thickness_Table(5, 3) = 0.983
		NACA_Thickness_Table(6, 3) = 1.353
		NACA_Thickness_Table(7, 3) = 1.863
		NACA_Thickness_Table(8, 3) = 2.245
		NACA_Thickness_Table(9, 3) = 2.559
		NACA_Thickness_Table(10, 3) = 3.047
		NACA_Thickness_Table(11, 3) = 3.414
		NACA_Thickness_Table(12, 3) = 3.681
		NACA_Thickness_Table(13, 3) = 3.866
		NACA_Thickness_Table(14, 3) = 3.972
		' Every 64A column peaks on row 15, with 3.998 here. Unlike the 64 branch, this holds for
		' the thick columns too: column 9 has 10.475 at row 15 against 10.459 at row 14.
		NACA_Thickness_Table(15, 3) = 3.998
		NACA_Thickness_Table(16, 3) = 3.921
		NACA_Thickness_Table(17, 3) = 3.757
		NACA_Thickness_Table(18, 3) = 3.524
		NACA_Thickness_Table(19, 3) = 3.234
		NACA_Thickness_Table(20, 3) = 2.897
		NACA_Thickness_Table(21, 3) = 2.521
		NACA_Thickness_Table(22, 3) = 2.117
		NACA_Thickness_Table(23, 3) = 1.698
		NACA_Thickness_Table(24, 3) = 1.278
		NACA_Thickness_Table(25, 3) = 0.858
		NACA_Thickness_Table(26, 3) = 0.438
		
		NACA_Thickness_Table(3, 4) = 0.725
		NACA_Thickness_Table(4, 4) = 0.874
		NACA_Thickness_Table(5, 4) = 1.104
		NACA_Thickness_Table(6, 4) = 1.521
		NACA_Thickness_Table(7, 4) = 2.095
		NACA_Thickness_Table(8, 4) = 2.525
		NACA_Thickness_Table(9, 4) = 2.879
		NACA_Thickness_Table(10, 4) = 3.43
		NACA_Thickness_Table(11, 4) = 3.843
		NACA_Thickness_Table(12, 4) = 4.144
		NACA_Thickness_Table(13, 4) = 4.352
		NACA_Thickness_Table(14, 4) = 4.47
		NACA_Thickness_Table(15, 4) = 4.497
		NACA_Thickness_Table(16, 4) = 4.408
		NACA_Thickness_Table(17, 4) = 4.221
		NACA_Thickness_Table(18, 4) = 3.956
		NACA_Thickness_Table(19, 4) = 3.628
		NACA_Thickness_Table(20, 4) = 3.247
		NACA_Thickness_Table(21, 4) = 2.824
		NACA_Thickness_Table(22, 4) = 2.37
		NACA_Thickness_Table(23, 4) = 1.901
		NACA_Thickness_Table(24, 4) = 1.43
		NACA_Thickness_Table(25, 4) = 0.96
		NACA_Thickness_Table(26, 4) = 0.49
		
		NACA_Thickness_Table(3, 5) = 0.804
		NACA_Thickness_Table(4, 5) = 0.969
		NACA_Thickness_Table(5, 5) = 1.225
		NACA_Thickness_Table(6, 5) = 1.688
		NACA_Thickness_Table(7, 5) = 2.327
		NACA_Thickness_Table(8, 5) = 2.805
		NACA_Thickness_Table(9, 5) = 3.199
		NACA_Thickness_Table(10, 5) = 3.813
		NACA_Thickness_Table(11, 5) = 4.272
		NACA_Thickness_Table(12, 5) = 4.606
		NACA_Thickness_Table(13, 5) = 4.837
		NACA_Thickness_Table(14, 5) = 4.968
		NACA_Thickness_Table(15, 5) = 4.995
		NACA_Thickness_Table(16, 5) = 4.894
		NACA_Thickness_Table(17, 5) = 4.684
		NACA_Thickness_Table(18, 5) = 4.388
		NACA_Thickness_Table(19, 5) = 4.021
		NACA_Thickness_Table(20, 5) = 3.597
		NACA_Thickness_Table(21, 5) = 3.127
		NACA_Thickness_Table(22, 5) = 2.623
		' From row 23 to row 26 the 10 percent column falls by 0.520 or 0.521 per row, a little
		' more than the 0.505 step of the same column in the 63A branch.
		NACA_Thickness_Table(23, 5) = 2.103
		NACA_Thickness_Table(24, 5) = 1.582
		NACA_Thickness_Table(25, 5) = 1.062
		NACA_Thickness_Table(26, 5) = 0.541
		
		NACA_Thickness_Table(3, 6) = 0.961
		NACA_Thickness_Table(4, 6) = 1.158
		NACA_Thickness_Table(5, 6) = 1.464
		NACA_Thickness_Table(6, 6) = 2.018
		NACA_Thickness_Table(7, 6) = 2.788
		NACA_Thickness_Table(8, 6) = 3.364
		NACA_Thickness_Table(9, 6) = 3.839
		NACA_Thickness_Table(10, 6) = 4.58
		NACA_Thickness_Table(11, 6) = 5.132
		NACA_Thickness_Table(12, 6) = 5.534
		NACA_Thickness_Table(13, 6) = 5.809
		NACA_Thickness_Table(14, 6) = 5.965
		NACA_Thickness_Table(15, 6) = 5.993
		NACA_Thickness_Table(16, 6) = 5.863
		NACA_Thickness_Table(17, 6) = 5.605
		NACA_Thickness_Table(18, 6) = 5.244
		NACA_Thickness_Table(19, 6) = 4.801
		NACA_Thickness_Table(20, 6) = 4.289
		NACA_Thickness_Table(21, 6) = 3.721
		NACA_Thickness_Table(22, 6) = 3.118
		NACA_Thickness_Table(23, 6) = 2.5
		NACA_Thickness_Table(24, 6) = 1.882
		NACA_Thickness_Table(25, 6) = 1.263
		NACA_Thickness_Table(26, 6) = 0.644
		
		' At row 15 this 15 percent column holds 7.487, within 0.007 of the 67A branch's 7.494 at
		' the same cell. Aft of that the two part: 3.084 against 3.02 at row 23, and 0.795 against
		' 0.443 at row 26.
		NACA_Thickness_Table(3, 7) = 1.193
		NACA_Thickness_Table(4, 7) = 1.436
		NACA_Thickness_Table(5, 7) = 1.815
		NACA_Thickness_Table(6, 7) = 2.508
		NACA_Thickness_Table(7, 7) = 3.477
		NACA_Thickness_Table(8, 7) = 4.202
		NACA_Thickness_Table(9, 7) = 4.799
		NACA_Thickness_Table(10, 7) = 5.732
		NACA_Thickness_Table(11, 7) = 6.423
		NACA_Thickness_Table(12, 7) = 6.926
		NACA_Thickness_Table(13, 7) = 7.27
		NACA_Thickness_Table(14, 7) = 7.463
		NACA_Thickness_Table(15, 7) = 7.487
		NACA_Thickness_Table(16, 7) = 7.313
		NACA_Thickness_Table(17, 7) = 6.978
		NACA_Thickness_Table(18, 7) = 6.517
		NACA_Thickness_Table(19, 7) = 5.956
		NACA_Thickness_Table(20, 7) = 5.311
		NACA_Thickness_Table(21, 7) = 4.6
		NACA_Thickness_Table(22, 7) = 3.847
		NACA_Thickness_Table(23, 7) = 3.084
		NACA_Thickness_Table(24, 7) = 2.321
		NACA_Thickness_Table(25, 7) = 1.558
		NACA_Thickness_Table(26, 7) = 0.795
		
		NACA_Thickness_Table(3, 8) = 1.425
		NACA_Thickness_Table(4, 8) = 1.714
		NACA_Thickness_Table(5, 8) = 2.166
		NACA_Thickness_Table(6, 8) = 2.998
		NACA_Thickness_Table(7, 8) = 4.166
		NACA_Thickness_Table(8, 8) = 5.04
		NACA_Thickness_Table(9, 8) = 5.759
		NACA_Thickness_Table(10, 8) = 6.884
		NACA_Thickness_Table(11, 8) = 7.714
		NACA_Thickness_Table(12, 8) = 8.318
		NACA_Thickness_Table(13, 8) = 8.731
		NACA_Thickness_Table(14, 8) = 8.961
		NACA_Thickness_Table(15, 8) = 8.981
		NACA_Thickness_Table(16, 8) = 8.763
		NACA_Thickness_Table(17, 8) = 8.351
		NACA_Thickness_Table(18, 8) = 7.79
		NACA_Thickness_Table(19, 8) = 7.111
		NACA_Thickness_Table(20, 8) = 6.333
		NACA_Thickness_Table(21, 8) = 5.479
		NACA_Thickness_Table(22, 8) = 4.576
		NACA_Thickness_Table(23, 8) = 3.668
		NACA_Thickness_Table(24, 8) = 2.76
		NACA_Thickness_Table(25, 8) = 1.853
		NACA_Thickness_Table(26, 8) = 0.946
		
		NACA_Thickness_Table(3, 9) = 1.657
		NACA_Thickness_Table(4, 9) = 1.992
		' At 1.25 percent, column 9 holds 2.517 in both the 64 and 64A branches, though their
		' neighbours differ: 1.985 against 1.992 at row 4.
		NACA_Thickness_Table(5, 9) = 2.517
		NACA_Thickness_Table(6, 9) = 3.488
		NACA_Thickness_Table(7, 9) = 4.855
		NACA_Thickness_Table(8, 9) = 5.878
		NACA_Thickness_Table(9, 9) = 6.719
		NACA_Thickness_Table(10, 9) = 8.036
		NACA_Thickness_Table(11, 9) = 9.005
		NACA_Thickness_Table(12, 9) = 9.71
		NACA_Thickness_Table(13, 9) = 10.192
		NACA_Thickness_Table(14, 9) = 10.459
		NACA_Thickness_Table(15, 9) = 10.475
		NACA_Thickness_Table(16, 9) = 10.213
		NACA_Thickness_Table(17, 9) = 9.724
		NACA_Thickness_Table(18, 9) = 9.063
		NACA_Thickness_Table(19, 9) = 8.266
		NACA_Thickness_Table(20, 9) = 7.355
		NACA_Thickness_Table(21, 9) = 6.358
		NACA_Thickness_Table(22, 9) = 5.305
		NACA_Thickness_Table(23, 9) = 4.252
		NACA_Thickness_Table(24, 9) = 3.199
		NACA_Thickness_Table(25, 9) = 2.148
		NACA_Thickness_Table(26, 9) = 1.097
		Exit Sub
LNACA65: 
		
		' This series is written one station at a time like the 63 branch, eight ratio columns per
		' row.
		NACA_Thickness_Table(3, 2) = 0.476
		NACA_Thickness_Table(3, 3) = 0.627
		NACA_Thickness_Table(3, 4) = 0.7
		NACA_Thickness_Table(3, 5) = 0.772
		NACA_Thickness_Table(3, 6) = 0.923
		NACA_Thickness_Table(3, 7) = 1.124
		NACA_Thickness_Table(3, 8) = 1.337
		NACA_Thickness_Table(3, 9) = 1.522
		NACA_Thickness_Table(4, 2) = 0.574
		NACA_Thickness_Table(4, 3) = 0.756
		NACA_Thickness_Table(4, 4) = 0.845
		NACA_Thickness_Table(4, 5) = 0.932
		NACA_Thickness_Table(4, 6) = 1.109
		NACA_Thickness_Table(4, 7) = 1.356
		NACA_Thickness_Table(4, 8) = 1.608
		NACA_Thickness_Table(4, 9) = 1.838
		NACA_Thickness_Table(5, 2) = 0.717
		NACA_Thickness_Table(5, 3) = 0.945
		NACA_Thickness_Table(5, 4) = 1.058
		NACA_Thickness_Table(5, 5) = 1.169
		NACA_Thickness_Table(5, 6) = 1.387
		NACA_Thickness_Table(5, 7) = 1.702
		NACA_Thickness_Table(5, 8) = 2.014
		NACA_Thickness_Table(5, 9) = 2.301
		NACA_Thickness_Table(6, 2) = 0.956
		NACA_Thickness_Table(6, 3) = 1.267
		NACA_Thickness_Table(6, 4) = 1.421
		NACA_Thickness_Table(6, 5) = 1.574
		NACA_Thickness_Table(6, 6) = 1.875
		NACA_Thickness_Table(6, 7) = 2.324
		NACA_Thickness_Table(6, 8) = 2.751
		NACA_Thickness_Table(6, 9) = 3.154
		NACA_Thickness_Table(7, 2) = 1.31
		NACA_Thickness_Table(7, 3) = 1.745
		NACA_Thickness_Table(7, 4) = 1.961
		NACA_Thickness_Table(7, 5) = 2.177
		NACA_Thickness_Table(7, 6) = 2.606
		NACA_Thickness_Table(7, 7) = 3.245
		NACA_Thickness_Table(7, 8) = 3.866
		NACA_Thickness_Table(7, 9) = 4.472
		NACA_Thickness_Table(8, 2) = 1.589
		NACA_Thickness_Table(8, 3) = 2.118
		NACA_Thickness_Table(8, 4) = 2.383
		NACA_Thickness_Table(8, 5) = 2.647
		NACA_Thickness_Table(8, 6) = 3.172
		NACA_Thickness_Table(8, 7) = 3.959
		NACA_Thickness_Table(8, 8) = 4.733
		NACA_Thickness_Table(8, 9) = 5.498
		' At 10 percent every 65 column is below the 63 one at the same cell, for example 1.824
		' against 2.01 for 6 percent and 6.352 against 7.08 for 21 percent. The 65 section reaches
		' its maximum one row later, at 40 percent.
		NACA_Thickness_Table(9, 2) = 1.824
		NACA_Thickness_Table(9, 3) = 2.432
		NACA_Thickness_Table(9, 4) = 2.736
		NACA_Thickness_Table(9, 5) = 3.04
		NACA_Thickness_Table(9, 6) = 3.647
		NACA_Thickness_Table(9, 7) = 4.555
		NACA_Thickness_Table(9, 8) = 5.457
		NACA_Thickness_Table(9, 9) = 6.352
		NACA_Thickness_Table(10, 2) = 2.197
		NACA_Thickness_Table(10, 3) = 2.931
		NACA_Thickness_Table(10, 4) = 3.299
		NACA_Thickness_Table(10, 5) = 3.666
		NACA_Thickness_Table(10, 6) = 4.402
		NACA_Thickness_Table(10, 7) = 5.504
		NACA_Thickness_Table(10, 8) = 6.606
		NACA_Thickness_Table(10, 9) = 7.7
		NACA_Thickness_Table(11, 2) = 2.482
		NACA_Thickness_Table(11, 3) = 3.312
		NACA_Thickness_Table(11, 4) = 3.727
		NACA_Thickness_Table(11, 5) = 4.143
		NACA_Thickness_Table(11, 6) = 4.975
		NACA_Thickness_Table(11, 7) = 6.223
		NACA_Thickness_Table(11, 8) = 7.476
		NACA_Thickness_Table(11, 9) = 8.72
		NACA_Thickness_Table(12, 2) = 2.697
		NACA_Thickness_Table(12, 3) = 3.599
		NACA_Thickness_Table(12, 4) = 4.05
		NACA_Thickness_Table(12, 5) = 4.503
		NACA_Thickness_Table(12, 6) = 5.406
		NACA_Thickness_Table(12, 7) = 6.764
		NACA_Thickness_Table(12, 8) = 8.129
		NACA_Thickness_Table(12, 9) = 9.487
		NACA_Thickness_Table(13, 2) = 2.852
		NACA_Thickness_Table(13, 3) = 3.805
		NACA_Thickness_Table(13, 4) = 4.282
		NACA_Thickness_Table(13, 5) = 4.76
		NACA_Thickness_Table(13, 6) = 5.716
		NACA_Thickness_Table(13, 7) = 7.152
		NACA_Thickness_Table(13, 8) = 8.595
		NACA_Thickness_Table(13, 9) = 10.036
		NACA_Thickness_Table(14, 2) = 2.952
		NACA_Thickness_Table(14, 3) = 3.938
		NACA_Thickness_Table(14, 4) = 4.431
		NACA_Thickness_Table(14, 5) = 4.924
		NACA_Thickness_Table(14, 6) = 5.912
		NACA_Thickness_Table(14, 7) = 7.396
		NACA_Thickness_Table(14, 8) = 8.886
		NACA_Thickness_Table(14, 9) = 10.375
		' The peak is at row 15 (40 percent). Each value there is within 0.004 of half its ratio:
		' 2.998 for 6, 4.496 for 9 and 10.499 for 21.
		NACA_Thickness_Table(15, 2) = 2.998
		NACA_Thickness_Table(15, 3) = 3.998
		NACA_Thickness_Table(15, 4) = 4.496
		NACA_Thickness_Table(15, 5) = 4.996
		NACA_Thickness_Table(15, 6) = 5.997
		NACA_Thickness_Table(15, 7) = 7.498
		NACA_Thickness_Table(15, 8) = 8.999
		NACA_Thickness_Table(15, 9) = 10.499
		' Behind the peak the 65 values stay close to it for longer than the 63 ones. One row aft
		' of the peak, the 6 percent column is 2.983, 0.015 below its maximum, against 2.971,
		' 0.029 below, in the 63 branch.
		NACA_Thickness_Table(16, 2) = 2.983
		NACA_Thickness_Table(16, 3) = 3.974
		NACA_Thickness_Table(16, 4) = 4.469
		NACA_Thickness_Table(16, 5) = 4.963
		NACA_Thickness_Table(16, 6) = 5.949
		NACA_Thickness_Table(16, 7) = 7.427
		NACA_Thickness_Table(16, 8) = 8.901
		NACA_Thickness_Table(16, 9) = 10.366
		NACA_Thickness_Table(17, 2) = 2.9
		NACA_Thickness_Table(17, 3) = 3.857
		NACA_Thickness_Table(17, 4) = 4.336
		NACA_Thickness_Table(17, 5) = 4.812
		NACA_Thickness_Table(17, 6) = 5.757
		NACA_Thickness_Table(17, 7) = 7.168
		NACA_Thickness_Table(17, 8) = 8.568
		NACA_Thickness_Table(17, 9) = 9.952
		NACA_Thickness_Table(18, 2) = 2.741
		NACA_Thickness_Table(18, 3) = 3.638
		NACA_Thickness_Table(18, 4) = 4.086
		NACA_Thickness_Table(18, 5) = 4.53
		NACA_Thickness_Table(18, 6) = 5.412
		NACA_Thickness_Table(18, 7) = 6.72
		NACA_Thickness_Table(18, 8) = 8.008
		NACA_Thickness_Table(18, 9) = 9.277
		NACA_Thickness_Table(19, 2) = 2.518
		NACA_Thickness_Table(19, 3) = 3.337
		NACA_Thickness_Table(19, 4) = 3.743
		NACA_Thickness_Table(19, 5) = 4.146
		NACA_Thickness_Table(19, 6) = 4.943
		NACA_Thickness_Table(19, 7) = 6.118
		NACA_Thickness_Table(19, 8) = 7.267
		NACA_Thickness_Table(19, 9) = 8.39
		NACA_Thickness_Table(20, 2) = 2.246
		NACA_Thickness_Table(20, 3) = 2.971
		NACA_Thickness_Table(20, 4) = 3.328
		NACA_Thickness_Table(20, 5) = 3.682
		NACA_Thickness_Table(20, 6) = 4.381
		NACA_Thickness_Table(20, 7) = 5.403
		NACA_Thickness_Table(20, 8) = 6.395
		NACA_Thickness_Table(20, 9) = 7.36
		NACA_Thickness_Table(21, 2) = 1.935
		NACA_Thickness_Table(21, 3) = 2.553
		NACA_Thickness_Table(21, 4) = 2.856
		NACA_Thickness_Table(21, 5) = 3.156
		NACA_Thickness_Table(21, 6) = 3.743
		NACA_Thickness_Table(21, 7) = 4.6
		NACA_Thickness_Table(21, 8) = 5.426
		NACA_Thickness_Table(21, 9) = 6.224
		NACA_Thickness_Table(22, 2) = 1.594
		NACA_Thickness_Table(22, 3) = 2.096
		NACA_Thickness_Table(22, 4) = 2.342
		NACA_Thickness_Table(22, 5) = 2.584
		NACA_Thickness_Table(22, 6) = 3.059
		NACA_Thickness_Table(22, 7) = 3.744
		NACA_Thickness_Table(22, 8) = 4.396
		NACA_Thickness_Table(22, 9) = 5.024
		' From row 23 to row 26 the 6 percent column drops by 0.368, 0.355 and 0.315. Like the 63
		' and 64 tails, the 65 tail flattens toward the trailing edge rather than falling in equal
		' steps.
		NACA_Thickness_Table(23, 2) = 1.233
		NACA_Thickness_Table(23, 3) = 1.617
		NACA_Thickness_Table(23, 4) = 1.805
		NACA_Thickness_Table(23, 5) = 1.987
		NACA_Thickness_Table(23, 6) = 2.345
		NACA_Thickness_Table(23, 7) = 2.858
		NACA_Thickness_Table(23, 8) = 3.338
		NACA_Thickness_Table(23, 9) = 3.8
		NACA_Thickness_Table(24, 2) = 0.865
		NACA_Thickness_Table(24, 3) = 1.131
		NACA_Thickness_Table(24, 4) = 1.26
		NACA_Thickness_Table(24, 5) = 1.385
		NACA_Thickness_Table(24, 6) = 1.63
		NACA_Thickness_Table(24, 7) = 1.977
		NACA_Thickness_Table(24, 8) = 2.295
		NACA_Thickness_Table(24, 9) = 2.598
		NACA_Thickness_Table(25, 2) = 0.51
		NACA_Thickness_Table(25, 3) = 0.664
		NACA_Thickness_Table(25, 4) = 0.738
		NACA_Thickness_Table(25, 5) = 0.81
		NACA_Thickness_Table(25, 6) = 0.947
		NACA_Thickness_Table(25, 7) = 1.144
		NACA_Thickness_Table(25, 8) = 1.319
		NACA_Thickness_Table(25, 9) = 1.484
		' Across the columns, row 26 runs from 0.195 to 0.546. That is above the 63 branch's 0.138
		' to 0.392 and the 64 branch's 0.157 to 0.49 at the same row.
		NACA_Thickness_Table(26, 2) = 0.195
		NACA_Thickness_Table(26, 3) = 0.252
		NACA_Thickness_Table(26, 4) = 0.28
		NACA_Thickness_Table(26, 5) = 0.306
		NACA_Thickness_Table(26, 6) = 0.356
		NACA_Thickness_Table(26, 7) = 0.428
		NACA_Thickness_Table(26, 8) = 0.49
		NACA_Thickness_Table(26, 9) = 0.546
		Exit Sub
LNACA65A: 
		
		' This series is written column by column, rows 3 to 26 for each ratio.
		NACA_Thickness_Table(3, 2) = 0.464
		NACA_Thickness_Table(4, 2) = 0.563
		NACA_Thickness_Table(5, 2) = 0.718
		NACA_Thickness_Table(6, 2) = 0.981
		NACA_Thickness_Table(7, 2) = 1.313
		NACA_Thickness_Table(8, 2) = 1.591
		NACA_Thickness_Table(9, 2) = 1.824
		NACA_Thickness_Table(10, 2) = 2.194
		NACA_Thickness_Table(11, 2) = 2.474
		NACA_Thickness_Table(12, 2) = 2.687
		NACA_Thickness_Table(13, 2) = 2.842
		NACA_Thickness_Table(14, 2) = 2.945
		' The peak is at row 15 (40 percent) with 2.996, while row 16 is close behind at 2.992.
		NACA_Thickness_Table(15, 2) = 2.996
		NACA_Thickness_Table(16, 2) = 2.992
		NACA_Thickness_Table(17, 2) = 2.925
		NACA_Thickness_Table(18, 2) = 2.793
		NACA_Thickness_Table(19, 2) = 2.602
		NACA_Thickness_Table(20, 2) = 2.364
		NACA_Thickness_Table(21, 2) = 2.087
		NACA_Thickness_Table(22, 2) = 1.775
		NACA_Thickness_Table(23, 2) = 1.437
		' The aft rows fall almost linearly, 1.083, 0.727, 0.37, in steps of about 0.356 per 5
		' percent of chord.
		NACA_Thickness_Table(24, 2) = 1.083
		NACA_Thickness_Table(25, 2) = 0.727
		NACA_Thickness_Table(26, 2) = 0.37
		
		' Column 3 (8) also peaks at row 15, with 3.995, and keeps 3.988 at row 16, only 0.007
		' lower.
		NACA_Thickness_Table(3, 3) = 0.615
		NACA_Thickness_Table(4, 3) = 0.746
		NACA_Thickness_Table(5, 3) = 0.951
		NACA_Thickness_Table(6, 3) = 1.303
		NACA_Thickness_Table(7, 3) = 1.749
		NACA_Thickness_Table(8, 3) = 2.12
		NACA_Thickness_Table(9, 3) = 2.432
		NACA_Thickness_Table(10, 3) = 2.926
		NACA_Thickness_Table(11, 3) = 3.301
		NACA_Thickness_Table(12, 3) = 3.585
		NACA_Thickness_Table(13, 3) = 3.791
		NACA_Thickness_Table(14, 3) = 3.928
		NACA_Thickness_Table(15, 3) = 3.995
		NACA_Thickness_Table(16, 3) = 3.988
		NACA_Thickness_Table(17, 3) = 3.895
		NACA_Thickness_Table(18, 3) = 3.714
		NACA_Thickness_Table(19, 3) = 3.456
		NACA_Thickness_Table(20, 3) = 3.135
		NACA_Thickness_Table(21, 3) = 2.763
		NACA_Thickness_Table(22, 3) = 2.348
		NACA_Thickness_Table(23, 3) = 1.898
		NACA_Thickness_Table(24, 3) = 1.43
		NACA_Thickness_Table(25, 3) = 0.96
		NACA_Thickness_Table(26, 3) = 0.489
		
		NACA_Thickness_Table(3, 4) = 0.69
		NACA_Thickness_Table(4, 4) = 0.837
		NACA_Thickness_Table(5, 4) = 1.067
		NACA_Thickness_Table(6, 4) = 1.463
		NACA_Thickness_Table(7, 4) = 1.966
		NACA_Thickness_Table(8, 4) = 2.385
		NACA_Thickness_Table(9, 4) = 2.736
		NACA_Thickness_Table(10, 4) = 3.292
		NACA_Thickness_Table(11, 4) = 3.714
		NACA_Thickness_Table(12, 4) = 4.034
		NACA_Thickness_Table(13, 4) = 4.267
		NACA_Thickness_Table(14, 4) = 4.42
		NACA_Thickness_Table(15, 4) = 4.495
		NACA_Thickness_Table(16, 4) = 4.486
		NACA_Thickness_Table(17, 4) = 4.379
		NACA_Thickness_Table(18, 4) = 4.173
		NACA_Thickness_Table(19, 4) = 3.88
		NACA_Thickness_Table(20, 4) = 3.517
		NACA_Thickness_Table(21, 4) = 3.098
		NACA_Thickness_Table(22, 4) = 2.63
		NACA_Thickness_Table(23, 4) = 2.125
		NACA_Thickness_Table(24, 4) = 1.601
		NACA_Thickness_Table(25, 4) = 1.074
		NACA_Thickness_Table(26, 4) = 0.547
		
		NACA_Thickness_Table(3, 5) = 0.765
		NACA_Thickness_Table(4, 5) = 0.928
		NACA_Thickness_Table(5, 5) = 1.183
		NACA_Thickness_Table(6, 5) = 1.623
		NACA_Thickness_Table(7, 5) = 2.182
		NACA_Thickness_Table(8, 5) = 2.65
		NACA_Thickness_Table(9, 5) = 3.04
		NACA_Thickness_Table(10, 5) = 3.658
		NACA_Thickness_Table(11, 5) = 4.127
		NACA_Thickness_Table(12, 5) = 4.483
		NACA_Thickness_Table(13, 5) = 4.742
		NACA_Thickness_Table(14, 5) = 4.912
		NACA_Thickness_Table(15, 5) = 4.995
		NACA_Thickness_Table(16, 5) = 4.983
		NACA_Thickness_Table(17, 5) = 4.863
		NACA_Thickness_Table(18, 5) = 4.632
		NACA_Thickness_Table(19, 5) = 4.304
		NACA_Thickness_Table(20, 5) = 3.899
		NACA_Thickness_Table(21, 5) = 3.432
		NACA_Thickness_Table(22, 5) = 2.912
		' From row 23, the 10 percent column falls by 0.581, 0.583 and 0.584 per row. That is the
		' largest such step for this column among the A branches, against 0.505 in 63A and 0.520
		' in 64A.
		NACA_Thickness_Table(23, 5) = 2.352
		NACA_Thickness_Table(24, 5) = 1.771
		NACA_Thickness_Table(25, 5) = 1.188
		NACA_Thickness_Table(26, 5) = 0.604
		
		NACA_Thickness_Table(3, 6) = 0.913
		NACA_Thickness_Table(4, 6) = 1.106
		NACA_Thickness_Table(5, 6) = 1.414
		NACA_Thickness_Table(6, 6) = 1.942
		NACA_Thickness_Table(7, 6) = 2.614
		NACA_Thickness_Table(8, 6) = 3.176
		NACA_Thickness_Table(9, 6) = 3.647
		NACA_Thickness_Table(10, 6) = 4.392
		NACA_Thickness_Table(11, 6) = 4.956
		NACA_Thickness_Table(12, 6) = 5.383
		NACA_Thickness_Table(13, 6) = 5.693
		NACA_Thickness_Table(14, 6) = 5.897
		NACA_Thickness_Table(15, 6) = 5.995
		NACA_Thickness_Table(16, 6) = 5.977
		NACA_Thickness_Table(17, 6) = 5.828
		NACA_Thickness_Table(18, 6) = 5.54
		NACA_Thickness_Table(19, 6) = 5.143
		NACA_Thickness_Table(20, 6) = 4.654
		NACA_Thickness_Table(21, 6) = 4.091
		NACA_Thickness_Table(22, 6) = 3.467
		NACA_Thickness_Table(23, 6) = 2.798
		NACA_Thickness_Table(24, 6) = 2.106
		NACA_Thickness_Table(25, 6) = 1.413
		NACA_Thickness_Table(26, 6) = 0.719
		
		' Row 3 of this 15 percent column is 1.131. That is below the 63A value of 1.203 and the
		' 64A value of 1.193, so the nose gets finer from the 63A branch to the 65A branch.
		NACA_Thickness_Table(3, 7) = 1.131
		NACA_Thickness_Table(4, 7) = 1.371
		NACA_Thickness_Table(5, 7) = 1.75
		NACA_Thickness_Table(6, 7) = 2.412
		NACA_Thickness_Table(7, 7) = 3.255
		NACA_Thickness_Table(8, 7) = 3.962
		NACA_Thickness_Table(9, 7) = 4.553
		NACA_Thickness_Table(10, 7) = 5.488
		NACA_Thickness_Table(11, 7) = 6.198
		NACA_Thickness_Table(12, 7) = 6.734
		NACA_Thickness_Table(13, 7) = 7.122
		NACA_Thickness_Table(14, 7) = 7.376
		NACA_Thickness_Table(15, 7) = 7.496
		NACA_Thickness_Table(16, 7) = 7.467
		NACA_Thickness_Table(17, 7) = 7.269
		NACA_Thickness_Table(18, 7) = 6.903
		NACA_Thickness_Table(19, 7) = 6.393
		NACA_Thickness_Table(20, 7) = 5.772
		NACA_Thickness_Table(21, 7) = 5.063
		NACA_Thickness_Table(22, 7) = 4.282
		NACA_Thickness_Table(23, 7) = 3.451
		NACA_Thickness_Table(24, 7) = 2.598
		NACA_Thickness_Table(25, 7) = 1.743
		NACA_Thickness_Table(26, 7) = 0.887
		
		NACA_Thickness_Table(3, 8) = 1.349
		NACA_Thickness_Table(4, 8) = 1.636
		NACA_Thickness_Table(5, 8) = 2.086
		NACA_Thickness_Table(6, 8) = 2.882
		NACA_Thickness_Table(7, 8) = 3.896
		NACA_Thickness_Table(8, 8) = 4.748
		NACA_Thickness_Table(9, 8) = 5.459
		NACA_Thickness_Table(10, 8) = 6.584
		NACA_Thickness_Table(11, 8) = 7.44
		NACA_Thickness_Table(12, 8) = 8.085
		NACA_Thickness_Table(13, 8) = 8.551
		NACA_Thickness_Table(14, 8) = 8.855
		NACA_Thickness_Table(15, 8) = 8.997
		NACA_Thickness_Table(16, 8) = 8.957
		NACA_Thickness_Table(17, 8) = 8.71
		NACA_Thickness_Table(18, 8) = 8.266
		NACA_Thickness_Table(19, 8) = 7.643
		NACA_Thickness_Table(20, 8) = 6.89
		NACA_Thickness_Table(21, 8) = 6.035
		NACA_Thickness_Table(22, 8) = 5.097
		NACA_Thickness_Table(23, 8) = 4.104
		NACA_Thickness_Table(24, 8) = 3.09
		NACA_Thickness_Table(25, 8) = 2.073
		NACA_Thickness_Table(26, 8) = 1.055
		
		' Column 9 peaks at 10.498 on row 15 and holds 10.447 on row 16. Its row-26 value, 1.223,
		' is the largest row-26 cell written by any branch in this routine.
		NACA_Thickness_Table(3, 9) = 1.567
		NACA_Thickness_Table(4, 9) = 1.901
		NACA_Thickness_Table(5, 9) = 2.422
		NACA_Thickness_Table(6, 9) = 3.352
		NACA_Thickness_Table(7, 9) = 4.537
		NACA_Thickness_Table(8, 9) = 5.534
		NACA_Thickness_Table(9, 9) = 6.365
		NACA_Thickness_Table(10, 9) = 7.68
		NACA_Thickness_Table(11, 9) = 8.682
		NACA_Thickness_Table(12, 9) = 9.436
		NACA_Thickness_Table(13, 9) = 9.98
		NACA_Thickness_Table(14, 9) = 10.334
		NACA_Thickness_Table(15, 9) = 10.498
		NACA_Thickness_Table(16, 9) = 10.447
		NACA_Thickness_Table(17, 9) = 10.151
		NACA_Thickness_Table(18, 9) = 9.629
		NACA_Thickness_Table(19, 9) = 8.893
		NACA_Thickness_Table(20, 9) = 8.008
		NACA_Thickness_Table(21, 9) = 7.007
		NACA_Thickness_Table(22, 9) = 5.912
		NACA_Thickness_Table(23, 9) = 4.757
		NACA_Thickness_Table(24, 9) = 3.582
		NACA_Thickness_Table(25, 9) = 2.403
		NACA_Thickness_Table(26, 9) = 1.223
		Exit Sub
LNACA66: 
		
		' This series is written column by column, rows 3 to 26 for each ratio.
		NACA_Thickness_Table(3, 2) = 0.461
		NACA_Thickness_Table(4, 2) = 0.554
		NACA_Thickness_Table(5, 2) = 0.693
		NACA_Thickness_Table(6, 2) = 0.918
		NACA_Thickness_Table(7, 2) = 1.257
		NACA_Thickness_Table(8, 2) = 1.524
		NACA_Thickness_Table(9, 2) = 1.752
		NACA_Thickness_Table(10, 2) = 2.119
		NACA_Thickness_Table(11, 2) = 2.401
		NACA_Thickness_Table(12, 2) = 2.618
		NACA_Thickness_Table(13, 2) = 2.782
		NACA_Thickness_Table(14, 2) = 2.899
		NACA_Thickness_Table(15, 2) = 2.971
		' The peak lies further aft than in the other series, at row 16 (45 percent). The values
		' there are 3, 4, 4.499, 5, 6, 7.495, 8.998 and 10.5, each within 0.005 of half the
		' column's ratio.
		NACA_Thickness_Table(16, 2) = 3
		NACA_Thickness_Table(17, 2) = 2.985
		NACA_Thickness_Table(18, 2) = 2.925
		NACA_Thickness_Table(19, 2) = 2.815
		' The aft fall is steep and keeps growing. From 2.815 at row 19, the 6 percent column
		' drops by 0.204, 0.295, 0.363, 0.41 and 0.436 per row to row 24, then by 0.442 and 0.403
		' to rows 25 and 26. The steepest slope lies near 90 percent rather than just behind the
		' peak.
		NACA_Thickness_Table(20, 2) = 2.611
		NACA_Thickness_Table(21, 2) = 2.316
		NACA_Thickness_Table(22, 2) = 1.953
		NACA_Thickness_Table(23, 2) = 1.543
		NACA_Thickness_Table(24, 2) = 1.107
		NACA_Thickness_Table(25, 2) = 0.665
		NACA_Thickness_Table(26, 2) = 0.262
		
		NACA_Thickness_Table(3, 3) = 0.61
		NACA_Thickness_Table(4, 3) = 0.735
		NACA_Thickness_Table(5, 3) = 0.919
		NACA_Thickness_Table(6, 3) = 1.219
		NACA_Thickness_Table(7, 3) = 1.673
		NACA_Thickness_Table(8, 3) = 2.031
		NACA_Thickness_Table(9, 3) = 2.35
		NACA_Thickness_Table(10, 3) = 2.826
		NACA_Thickness_Table(11, 3) = 3.201
		NACA_Thickness_Table(12, 3) = 3.49
		NACA_Thickness_Table(13, 3) = 3.709
		NACA_Thickness_Table(14, 3) = 3.865
		NACA_Thickness_Table(15, 3) = 3.962
		NACA_Thickness_Table(16, 3) = 4
		NACA_Thickness_Table(17, 3) = 3.978
		NACA_Thickness_Table(18, 3) = 3.896
		NACA_Thickness_Table(19, 3) = 3.74
		NACA_Thickness_Table(20, 3) = 3.459
		NACA_Thickness_Table(21, 3) = 3.062
		NACA_Thickness_Table(22, 3) = 2.574
		NACA_Thickness_Table(23, 3) = 2.027
		NACA_Thickness_Table(24, 3) = 1.447
		NACA_Thickness_Table(25, 3) = 0.864
		NACA_Thickness_Table(26, 3) = 0.338
		
		NACA_Thickness_Table(3, 4) = 0.687
		NACA_Thickness_Table(4, 4) = 0.824
		NACA_Thickness_Table(5, 4) = 1.03
		NACA_Thickness_Table(6, 4) = 1.368
		NACA_Thickness_Table(7, 4) = 1.88
		NACA_Thickness_Table(8, 4) = 2.283
		NACA_Thickness_Table(9, 4) = 2.626
		NACA_Thickness_Table(10, 4) = 3.178
		NACA_Thickness_Table(11, 4) = 3.601
		NACA_Thickness_Table(12, 4) = 3.927
		NACA_Thickness_Table(13, 4) = 4.173
		NACA_Thickness_Table(14, 4) = 4.348
		NACA_Thickness_Table(15, 4) = 4.457
		NACA_Thickness_Table(16, 4) = 4.499
		NACA_Thickness_Table(17, 4) = 4.475
		NACA_Thickness_Table(18, 4) = 4.381
		NACA_Thickness_Table(19, 4) = 4.204
		NACA_Thickness_Table(20, 4) = 3.882
		NACA_Thickness_Table(21, 4) = 3.428
		NACA_Thickness_Table(22, 4) = 2.877
		NACA_Thickness_Table(23, 4) = 2.263
		NACA_Thickness_Table(24, 4) = 1.611
		NACA_Thickness_Table(25, 4) = 0.961
		NACA_Thickness_Table(26, 4) = 0.374
		
		' Near 90 percent, this column is thinner than the 65A one at the same ratio. Row 25 of
		' the 10 percent column holds 1.054 here, against 1.188 in the 65A branch.
		NACA_Thickness_Table(3, 5) = 0.759
		NACA_Thickness_Table(4, 5) = 0.913
		NACA_Thickness_Table(5, 5) = 1.141
		NACA_Thickness_Table(6, 5) = 1.516
		NACA_Thickness_Table(7, 5) = 2.087
		NACA_Thickness_Table(8, 5) = 2.536
		NACA_Thickness_Table(9, 5) = 2.917
		NACA_Thickness_Table(10, 5) = 3.53
		NACA_Thickness_Table(11, 5) = 4.001
		NACA_Thickness_Table(12, 5) = 4.363
		NACA_Thickness_Table(13, 5) = 4.636
		NACA_Thickness_Table(14, 5) = 4.832
		NACA_Thickness_Table(15, 5) = 4.953
		NACA_Thickness_Table(16, 5) = 5
		NACA_Thickness_Table(17, 5) = 4.971
		NACA_Thickness_Table(18, 5) = 4.865
		NACA_Thickness_Table(19, 5) = 4.665
		NACA_Thickness_Table(20, 5) = 4.302
		NACA_Thickness_Table(21, 5) = 3.787
		NACA_Thickness_Table(22, 5) = 3.176
		NACA_Thickness_Table(23, 5) = 2.494
		NACA_Thickness_Table(24, 5) = 1.773
		NACA_Thickness_Table(25, 5) = 1.054
		NACA_Thickness_Table(26, 5) = 0.408
		
		NACA_Thickness_Table(3, 6) = 0.906
		NACA_Thickness_Table(4, 6) = 1.087
		NACA_Thickness_Table(5, 6) = 1.358
		NACA_Thickness_Table(6, 6) = 1.808
		NACA_Thickness_Table(7, 6) = 2.496
		NACA_Thickness_Table(8, 6) = 3.037
		NACA_Thickness_Table(9, 6) = 3.496
		NACA_Thickness_Table(10, 6) = 4.234
		NACA_Thickness_Table(11, 6) = 4.801
		NACA_Thickness_Table(12, 6) = 5.238
		NACA_Thickness_Table(13, 6) = 5.568
		NACA_Thickness_Table(14, 6) = 5.803
		NACA_Thickness_Table(15, 6) = 5.947
		NACA_Thickness_Table(16, 6) = 6
		NACA_Thickness_Table(17, 6) = 5.965
		NACA_Thickness_Table(18, 6) = 5.836
		NACA_Thickness_Table(19, 6) = 5.588
		NACA_Thickness_Table(20, 6) = 5.139
		NACA_Thickness_Table(21, 6) = 4.515
		NACA_Thickness_Table(22, 6) = 3.767
		NACA_Thickness_Table(23, 6) = 2.944
		NACA_Thickness_Table(24, 6) = 2.083
		NACA_Thickness_Table(25, 6) = 1.234
		NACA_Thickness_Table(26, 6) = 0.474
		
		' At row 16 this 15 percent column holds 7.495. The plain 67 column holds 7.475 there and
		' peaks one row later, at 7.497.
		NACA_Thickness_Table(3, 7) = 1.122
		NACA_Thickness_Table(4, 7) = 1.343
		NACA_Thickness_Table(5, 7) = 1.675
		NACA_Thickness_Table(6, 7) = 2.235
		NACA_Thickness_Table(7, 7) = 3.1
		NACA_Thickness_Table(8, 7) = 3.781
		NACA_Thickness_Table(9, 7) = 4.358
		NACA_Thickness_Table(10, 7) = 5.286
		NACA_Thickness_Table(11, 7) = 5.995
		NACA_Thickness_Table(12, 7) = 6.543
		NACA_Thickness_Table(13, 7) = 6.956
		NACA_Thickness_Table(14, 7) = 7.25
		NACA_Thickness_Table(15, 7) = 7.43
		NACA_Thickness_Table(16, 7) = 7.495
		NACA_Thickness_Table(17, 7) = 7.45
		NACA_Thickness_Table(18, 7) = 7.283
		NACA_Thickness_Table(19, 7) = 6.959
		NACA_Thickness_Table(20, 7) = 6.372
		NACA_Thickness_Table(21, 7) = 5.576
		NACA_Thickness_Table(22, 7) = 4.632
		NACA_Thickness_Table(23, 7) = 3.598
		NACA_Thickness_Table(24, 7) = 2.53
		NACA_Thickness_Table(25, 7) = 1.489
		NACA_Thickness_Table(26, 7) = 0.566
		
		NACA_Thickness_Table(3, 8) = 1.323
		NACA_Thickness_Table(4, 8) = 1.571
		NACA_Thickness_Table(5, 8) = 1.952
		NACA_Thickness_Table(6, 8) = 2.646
		NACA_Thickness_Table(7, 8) = 3.69
		NACA_Thickness_Table(8, 8) = 4.513
		NACA_Thickness_Table(9, 8) = 5.21
		NACA_Thickness_Table(10, 8) = 6.333
		NACA_Thickness_Table(11, 8) = 7.188
		NACA_Thickness_Table(12, 8) = 7.848
		NACA_Thickness_Table(13, 8) = 8.346
		NACA_Thickness_Table(14, 8) = 8.701
		NACA_Thickness_Table(15, 8) = 8.918
		NACA_Thickness_Table(16, 8) = 8.998
		NACA_Thickness_Table(17, 8) = 8.942
		NACA_Thickness_Table(18, 8) = 8.733
		NACA_Thickness_Table(19, 8) = 8.323
		NACA_Thickness_Table(20, 8) = 7.58
		NACA_Thickness_Table(21, 8) = 6.597
		NACA_Thickness_Table(22, 8) = 5.451
		NACA_Thickness_Table(23, 8) = 4.206
		NACA_Thickness_Table(24, 8) = 2.934
		NACA_Thickness_Table(25, 8) = 1.714
		NACA_Thickness_Table(26, 8) = 0.646
		
		' Row 26 of column 9 holds 0.717 here, against 1.223 in the 65A branch. The 66 tail is
		' much thinner at 95 percent, though both columns peak at 10.5 or just under.
		NACA_Thickness_Table(3, 9) = 1.525
		NACA_Thickness_Table(4, 9) = 1.804
		NACA_Thickness_Table(5, 9) = 2.24
		NACA_Thickness_Table(6, 9) = 3.045
		NACA_Thickness_Table(7, 9) = 4.269
		NACA_Thickness_Table(8, 9) = 5.233
		NACA_Thickness_Table(9, 9) = 6.052
		NACA_Thickness_Table(10, 9) = 7.369
		NACA_Thickness_Table(11, 9) = 8.376
		NACA_Thickness_Table(12, 9) = 9.153
		NACA_Thickness_Table(13, 9) = 9.738
		NACA_Thickness_Table(14, 9) = 10.154
		NACA_Thickness_Table(15, 9) = 10.407
		NACA_Thickness_Table(16, 9) = 10.5
		NACA_Thickness_Table(17, 9) = 10.434
		NACA_Thickness_Table(18, 9) = 10.186
		NACA_Thickness_Table(19, 9) = 9.692
		NACA_Thickness_Table(20, 9) = 8.793
		NACA_Thickness_Table(21, 9) = 7.61
		NACA_Thickness_Table(22, 9) = 6.251
		NACA_Thickness_Table(23, 9) = 4.796
		NACA_Thickness_Table(24, 9) = 3.324
		NACA_Thickness_Table(25, 9) = 1.924
		NACA_Thickness_Table(26, 9) = 0.717
		Exit Sub
LNACA67: 
		
		' When NACA67A is also checked, its values are loaded instead of the plain 67 ones.
		If NACA67A.Checked = True Then GoTo LNACA67A
		
		' The 67 branches load a single 15 percent section. Column 2's header becomes 15, and only
		' column 2 is written. Columns 3 to 9 keep their headers of 8 to 21 and whatever values
		' the previous call left, so only column 2 matches the loaded series. The header goes back
		' to 6 at the top of the next call.
		NACA_Thickness_Table(1, 2) = 15
		NACA_Thickness_Table(2, 2) = 0
		' The 67 nose starts at 1.167. That is lower than the 64A branch's 15 percent column at
		' row 3 (1.193) and higher than the 65A one (1.131).
		NACA_Thickness_Table(3, 2) = 1.167
		NACA_Thickness_Table(4, 2) = 1.394
		NACA_Thickness_Table(5, 2) = 1.764
		NACA_Thickness_Table(6, 2) = 2.395
		NACA_Thickness_Table(7, 2) = 3.245
		NACA_Thickness_Table(8, 2) = 3.9
		NACA_Thickness_Table(9, 2) = 4.433
		NACA_Thickness_Table(10, 2) = 5.283
		NACA_Thickness_Table(11, 2) = 5.94
		NACA_Thickness_Table(12, 2) = 6.454
		NACA_Thickness_Table(13, 2) = 6.854
		NACA_Thickness_Table(14, 2) = 7.155
		NACA_Thickness_Table(15, 2) = 7.359
		NACA_Thickness_Table(16, 2) = 7.475
		' The peak is at row 17 (50 percent): 7.497, against 15 / 2 = 7.5.
		NACA_Thickness_Table(17, 2) = 7.497
		NACA_Thickness_Table(18, 2) = 7.421
		NACA_Thickness_Table(19, 2) = 7.231
		NACA_Thickness_Table(20, 2) = 6.905
		NACA_Thickness_Table(21, 2) = 6.402
		' Aft of the peak the column falls slowly to 6.402 at row 21, then steeply. The per-row
		' drops from row 21 are 0.781, 1.081, 1.213, 1.306 and 1.233.
		NACA_Thickness_Table(22, 2) = 5.621
		NACA_Thickness_Table(23, 2) = 4.54
		NACA_Thickness_Table(24, 2) = 3.327
		NACA_Thickness_Table(25, 2) = 2.021
		NACA_Thickness_Table(26, 2) = 0.788
		NACA_Thickness_Table(27, 2) = 0
		' Without this Exit Sub, the 67A values that follow would overwrite the 67 values just
		' written.
		Exit Sub
		
LNACA67A: 
		' Reached only from the NACA67A test at the top of the 67 branch. This branch writes the
		' same cells as the plain 67 branch, column 2 and its header.
		NACA_Thickness_Table(1, 2) = 15
		NACA_Thickness_Table(2, 2) = 0
		' At 1.199 on row 3, the 67A nose is fuller than the plain 67 one (1.167). By 10 percent
		' the gap has grown: 4.743 against 4.433.
		NACA_Thickness_Table(3, 2) = 1.199
		NACA_Thickness_Table(4, 2) = 1.435
		NACA_Thickness_Table(5, 2) = 1.801
		NACA_Thickness_Table(6, 2) = 2.462
		NACA_Thickness_Table(7, 2) = 3.419
		NACA_Thickness_Table(8, 2) = 4.143
		NACA_Thickness_Table(9, 2) = 4.743
		NACA_Thickness_Table(10, 2) = 5.684
		NACA_Thickness_Table(11, 2) = 6.384
		NACA_Thickness_Table(12, 2) = 6.898
		NACA_Thickness_Table(13, 2) = 7.253
		NACA_Thickness_Table(14, 2) = 7.454
		' The peak is at row 15 (40 percent): 7.494, just under 15 / 2 = 7.5.
		NACA_Thickness_Table(15, 2) = 7.494
		' Behind its 40 percent peak, the 67A column falls while the 67 column is still rising. At
		' row 17, where the 67 column peaks at 7.497, the 67A column is already down to 7.003.
		NACA_Thickness_Table(16, 2) = 7.316
		NACA_Thickness_Table(17, 2) = 7.003
		NACA_Thickness_Table(18, 2) = 6.584
		NACA_Thickness_Table(19, 2) = 6.064
		NACA_Thickness_Table(20, 2) = 5.449
		NACA_Thickness_Table(21, 2) = 4.738
		NACA_Thickness_Table(22, 2) = 3.921
		' Over rows 22 to 26 the 67A drops are 0.901, 0.934, 0.893 and 0.75, each smaller than the
		' 67 branch's drop over the same rows. Row 26 ends at 0.443, a little over half the 67
		' value of 0.788.
		NACA_Thickness_Table(23, 2) = 3.02
		NACA_Thickness_Table(24, 2) = 2.086
		NACA_Thickness_Table(25, 2) = 1.193
		NACA_Thickness_Table(26, 2) = 0.443
		NACA_Thickness_Table(27, 2) = 0
	End Sub
End Class
