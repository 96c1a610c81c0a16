' Draws a ward board on the sprShort3 grid for the rooms in table bs whose bs_symd..bs_eymd range
' covers a given date. One query counts rooms per bs_dong, a second finds each dong's highest bed
' number, and a third lists each dong's rooms in bs_sil order. The sheet is split into
' columnNumber blocks of seven columns, and each room fills one block down as many rows as it has
' beds. Rooms wrap to a new band of vBe+1 rows when the blocks run out, with Lvl and SRow carrying
' the current band's top row from one dong to the next.
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

	''' <summary>
	''' 건물기준 목록 조회2
	''' </summary>
	Private Function spreadBedSetting3(Ymd As String, Optional ByVal subSql As String = "", Optional ByVal columnNumber As Integer = 5) As Boolean
		' vBun, arrHo and vBe run in parallel, one slot per dong: its code, its room count and its
		' highest bed number, all held as strings and converted implicitly in the row arithmetic
		' below.
		Dim vBun() As String
		Dim vBe() As String

		Dim comma As String = ","

		Dim oDS As DataTable
		Dim oDS1 As DataTable
		Dim oRecordSet As DataTable
		Dim SQL, sqls As String

		Dim arrHo() As String

		Dim ix As Integer

		Dim SRow As Integer
		Dim ERow As Integer
		Dim Lvl As Integer
		Dim Lvl1 As Integer

		Dim arr() As String
		Dim arr2() As String
		Dim TmpRow As Integer

		SQL = ""
		sqls = ""

		' Ymd is escaped once here and then placed quoted into every date comparison below.
		If Ymd IsNot Nothing Then Ymd = MySqlHelper.EscapeString(Ymd)

		sqls = String.Format(" select bs_dong, count(bs_sil) as HO_count from bs where bs_symd <= '{0}' AND 
                 bs_eymd >= '{1}'", Ymd, Ymd)

		Dim k As Integer
		Dim arr1() As String

		' subSql is a comma-separated dong list, for example "A,B,C", which gives k = 2 and
		' produces " AND ( bs_dong = 'A' OR bs_dong = 'B' OR bs_dong = 'C' ) "; a single value
		' with no comma takes the plain AND branch.
		If subSql <> "" Then
			k = UBound(Split(subSql, comma))
			If k <> 0 Then
				arr1 = Split(subSql, ",")
				For i As Integer = 0 To k
					If i = 0 And i <> k Then
						sqls &= " AND ( bs_dong = " & DongLiteral(arr1(i)) & " "
					ElseIf i <> 0 And i <> k Then
						sqls &= " OR bs_dong = " & DongLiteral(arr1(i)) & " "
					ElseIf i <> 0 And i = k Then
						sqls &= " OR bs_dong = " & DongLiteral(arr1(i)) & " ) "
					End If
				Next
			Else
				sqls &= String.Format(" AND bs_dong = {0} ", DongLiteral(subSql))
			End If
		End If

		sqls &= " GROUP BY bs_dong ORDER BY bs_dong, bs_sil "

		oRecordSet = modCommon.My_SELECT(myCon, sqls, wsrec.DBDir)

		If oRecordSet.Rows.Count <> 0 Then
			ReDim vBun(oRecordSet.Rows.Count - 1)
			ReDim arrHo(oRecordSet.Rows.Count - 1)
			' ReDim Preserve on an array that is still Nothing simply allocates it.
			ReDim Preserve vBe(oRecordSet.Rows.Count - 1)

			For Each oRow As DataRow In oRecordSet.Rows
				vBun(ix) = oRow.Item("bs_dong")
				arrHo(ix) = oRow.Item("HO_count")
				' LPAD to two characters makes the string MAX agree with numeric order, so '9' and
				' '10' compare as '09' < '10'; IFNULL yields 0 when the dong has no row.
				SQL = String.Format(" SELECT IFNULL(MAX(LPAD(bs_bed, 2, 0)), 0) AS beds FROM bs 
                         WHERE bs_symd <= '{0}'
                         And bs_eymd >= '{1}' 
                         AND bs_dong = '{2}' ", Ymd, Ymd, MySqlHelper.EscapeString(vBun(ix)))

				oDS = My_SELECT(myCon, SQL, wsrec.DBDir)
				If oDS.Rows.Count <> 0 Then
					vBe(ix) = Val(Trim(oDS.Rows(0).Item("Beds") & ""))
				End If

				ix = ix + 1
			Next
		Else
			' With no matching dong the arrays get one empty slot, and the drawing loop below then
			' runs zero times, leaving an empty sheet.
			ReDim vBun(0)
			ReDim arrHo(0)
			ReDim Preserve vBe(0)
		End If

		SQL = Nothing
		oDS = Nothing

		sprShort3.SuspendLayout()

		With sprShort3.ActiveSheet
			' Clearing RowCount removes the previous board before rows are added again with
			' AddRows.
			.RowCount = 0
			.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
			.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

			' This check ignores subSql, so False is returned only when no room at all is active
			' on Ymd, not when the filter alone matches nothing.
			Dim SQL_MAX As String = String.Format(" SELECT count(bs_sil) FROM bs where bs_symd <= '{0}' AND bs_eymd >= '{1}'  GROUP BY bs_dong ORDER BY count(bs_sil) desc limit 1", Ymd, Ymd)

			Dim rs_MAX As DataTable = modCommon.My_SELECT(myCon, SQL_MAX, wsrec.DBDir)

			If rs_MAX.Rows.Count = 0 Then
				' Both exits resume layout to balance the SuspendLayout call.
				sprShort3.ResumeLayout()
				Return False
			Else
				Dim MAX_CNT As String = rs_MAX.Rows(0).Item("count(bs_sil)")
			End If

			.ColumnCount = 7 * columnNumber

			' SRow is still 0 here, so the headers go on header row 0; with columnNumber 5, i
			' takes 0, 7, 14, 21, 28, filling columns 0 through 34.
			For i As Integer = 0 To (6 * columnNumber) Step 7
				.ColumnHeader.Cells(SRow, i).Value = "병동"
				.ColumnHeader.Cells(SRow, i + 1).Value = "호"
				.ColumnHeader.Cells(SRow, i + 2).Value = "Bed"
				.ColumnHeader.Cells(SRow, i + 3).Value = "이 름"
				.ColumnHeader.Cells(SRow, i + 4).Value = "성"
				.ColumnHeader.Cells(SRow, i + 5).Value = "나 이"
				.ColumnHeader.Cells(SRow, i + 6).Value = ""
			Next

			For i As Integer = 0 To oRecordSet.Rows.Count - 1

				SQL = " SELECT bs_dong, bs_sil, bs_bed FROM bs WHERE bs_symd <= '" & Ymd & "' AND bs_eymd >= '" & Ymd & "' AND bs_dong = '" & MySqlHelper.EscapeString(vBun(i)) & "' ORDER BY bs_sil "

				oDS1 = My_SELECT(myCon, SQL, wsrec.DBDir)

				' Each band is vBe bed rows plus one spacer row, and a dong needs one band per
				' columnNumber rooms, rounded up. For example, 12 rooms, columnNumber 5 and vBe 4
				' give 3 bands and 4*3+3 = 15 rows.
				If arrHo(i) > columnNumber Then
					If Lvl = 0 Then
						If arrHo(i) Mod columnNumber = 0 Then
							.AddRows(Lvl, vBe(i) * (arrHo(i) \ columnNumber) + arrHo(i) \ columnNumber)
						Else
							.AddRows(Lvl, vBe(i) * ((arrHo(i) \ columnNumber) + 1) + ((arrHo(i) \ columnNumber) + 1))
						End If
					Else
						If arrHo(i) Mod columnNumber = 0 Then
							' After the first dong, rows are inserted at Lvl-1, before the
							' previous dong's trailing spacer row, which moves to the end of the
							' sheet.
							.AddRows(Lvl - 1, vBe(i) * (arrHo(i) \ columnNumber) + arrHo(i) \ columnNumber)
						Else
							.AddRows(Lvl - 1, vBe(i) * ((arrHo(i) \ columnNumber) + 1) + ((arrHo(i) \ columnNumber) + 1))
						End If
					End If
				Else
					.AddRows(Lvl, vBe(i) + 1)
				End If

                If oDS1.Rows.Count <> 0 Then
                    ReDim Preserve arr(oDS1.Rows.Count - 1)
                    ReDim Preserve arr2(oDS1.Rows.Count - 1)

                    TmpRow = 0
                    ' The bound of this loop does not end it, because ix is reset on each wrap;
                    ' the TmpRow check is what leaves once every room has been placed.
                    For ix = 0 To oDS1.Rows.Count * 7 Step 7
                        If oDS1.Rows.Count <= TmpRow Then GoTo NextDong
                        ' Once ix passes the last block, 7*columnNumber Mod columnNumber is always
                        ' 0, so placement returns to the first block. Lvl also moves down one
                        ' band, so with vBe 4 the next rooms start 5 rows lower.
                        If ix > (columnNumber * 7) - 1 Then
                            ix = ix Mod columnNumber
                            Lvl = Lvl + (vBe(i) + 1)
                            SRow = Lvl
                        End If

                        Dim TmpCell = New FarPoint.Win.Spread.CellType.TextCellType
                        TmpCell.Multiline = True
                        .Cells(SRow, ix).CellType = TmpCell

                        ' The first column of the block shows the dong's name from bsBaseNameSeek
                        ' with its code below it, and the Tag keeps the raw code for later
                        ' lookups.
                        .Cells(SRow, ix).Value = modCommon.bsBaseNameSeek(0, vBun(i)) & vbNewLine & "(" & vBun(i) & ")"
                        .Cells(SRow, ix).Font = New Font("gulim", 9, FontStyle.Bold)

                        .Cells(SRow, ix).Tag = vBun(i)
                        .Cells(SRow, ix).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        .Cells(SRow, ix).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

                        arr(TmpRow) = oDS1.Rows(TmpRow).Item("bs_sil")
                        arr2(TmpRow) = oDS1.Rows(TmpRow).Item("bs_bed")

                        .Cells(SRow, ix + 1).Value = arr(TmpRow)

                        ' Bed numbers are written as "01", "02" and so on down the room's rows, up
                        ' to that room's own bs_bed, which can be below vBe, and those rows are
                        ' tinted.
                        For Jx As Integer = 1 To Val(arr2(TmpRow))
                            .Cells(SRow - 1 + Jx, ix + 2).Value = Format(Val(Jx), "00")
                            .Cells(SRow - 1 + Jx, ix + 1).BackColor = Color.AliceBlue
                            .Cells(SRow - 1 + Jx, ix + 2).BackColor = Color.AliceBlue
                            .Cells(SRow - 1 + Jx, ix + 3).BackColor = Color.AliceBlue
                            .Cells(SRow - 1 + Jx, ix + 4).BackColor = Color.AliceBlue
                            .Cells(SRow - 1 + Jx, ix + 5).BackColor = Color.AliceBlue
                            .Cells(SRow - 1 + Jx, ix + 5).Value = " "
                        Next

                        .Columns(ix + 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        .Columns(ix + 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        .Columns(ix + 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        .Columns(ix + 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        .Columns(ix + 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        .Columns(ix + 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        .Columns(ix + 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        .Columns(ix + 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        .Columns(ix + 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        .Columns(ix + 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

                        .Columns(ix).Width = 40
                        .Columns(ix + 1).Width = 40
                        .Columns(ix + 2).Width = 35
                        .Columns(ix + 3).Width = 45
                        .Columns(ix + 4).Width = 30
                        .Columns(ix + 5).Width = 35
                        If ix <= (columnNumber * 7) - 7 Then
                            .Columns(ix + 6).Width = 20
                        End If

                        '건물 구분 짓기
                        .AddSpanCell(SRow, ix, vBe(i), 1)
                        ' The span just added covers vBe rows of the name column, so it matches
                        ' the band height rather than this room's bed count.
                        .Cells(SRow, ix).BackColor = Color.Pink

                        '건물 여부 판단후 건물테두리
                        If Lvl <> 0 Then
                            'Row 대입
                            If i = 1 Then
                                ' The border box runs from Lvl, the top of the current band,
                                ' through its vBe bed rows, and across the room's six data
                                ' columns.
                                Lvl1 = Lvl - 1
                                ERow = Lvl1 + Val(vBe(i))
                            Else
                                Lvl1 = Lvl - 1
                                ERow = Lvl1 + Val(vBe(i))
                            End If
                            'column 대입
                            If ix - 1 = 0 Then
                                modComSpread.BorderSet(sprShort3.Sheets(0), Lvl1 + 1, 0, ERow, 6, Nothing, True, True, True, True)
                            Else
                                modComSpread.BorderSet(sprShort3.Sheets(0), Lvl1 + 1, ix, ERow, ix + 5, Nothing, True, True, True, True)
                            End If
                        Else
                            'column대입
                            If ix - 1 = 0 Then
                                ' The first band starts at row 0, so its box spans rows 0 through
                                ' vBe-1.
                                modComSpread.BorderSet(sprShort3.Sheets(0), 0, 0, vBe(i) - 1, 6, Nothing, True, True, True, True)
                            Else
                                modComSpread.BorderSet(sprShort3.Sheets(0), 0, ix, vBe(i) - 1, ix + 5, Nothing, True, True, True, True)
                            End If
                        End If

                        TmpRow += 1
                    Next

                    '건물 테두리 다음 인덱스 처리
                    If Lvl <> 0 Then
                        Lvl1 = Lvl1 + (Val(vBe(i)) + 1)
                        If i < oRecordSet.Rows.Count - 1 Then
                            ERow = Lvl1 + Val(vBe(i + 1))
                        End If
                    End If
                End If

NextDong:
				' Each dong ends by advancing past its last band and spacer, so the next dong
				' starts on a fresh band.
				Lvl = Lvl + (vBe(i) + 1)
				SRow = Lvl
			Next

			' SRow-1 drops the spacer after the final band. One dong with vBe 4 and 3 rooms gives
			' SRow 5 and leaves 4 rows.
			.RowCount = Math.Max(SRow - 1, 0)

		End With

		sprShort3.ResumeLayout()
		Return True

	End Function

	Private Shared Function DongLiteral(ByVal value As String) As String
		Dim v As String = Trim(value)
		' Only one pair of surrounding single quotes is stripped before escaping, so " 'A1' " and
		' "A1" both become 'A1'.
		If v.Length >= 2 AndAlso v.StartsWith("'") AndAlso v.EndsWith("'") Then v = v.Substring(1, v.Length - 2)
		Return "'" & MySqlHelper.EscapeString(v) & "'"
	End Function

End Class
