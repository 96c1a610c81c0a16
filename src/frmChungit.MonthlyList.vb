' Loads one tab of ItemSheet with records for the month of the picked date, or of CloseYmd, and
' tallies per-type counters in Total for the summary grid. Listgo first clears the target tab and
' the summary. It then builds a SQL query from the insurance-type combo, the tab index and an
' optional search mode, and runs it through My_SELECT. For each row it builds a file key, checks
' it with CheckJrExists, writes and colours the grid row, adds to the counters and advances Bar.
' TotalSetting and, for tabs other than the first, Inwon run last.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CustomMessageBox
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports pelnodexCalculateStructure.clsCalculate
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modSpdCommon
Imports pelnodexRefInterface.clsInput
Imports pelnodexRefInterface.clsInterface
Imports System.Data.OleDb
Imports pelnodexDrawPrint.clsRemote
Imports pelnodexDrawPrint.clsDbInfo


Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' ActiveSheet chooses both the tab being filled and the date rule in the WHERE clause. Gubu
    ''' selects which column Ogot filters on. A non-empty CloseYmd replaces the picker date.
    ''' </summary>
    Private Sub Listgo(Optional Gubu As String = "",
                       Optional Ogot As String = "",
                       Optional ActiveSheet As Integer = 0,
                       Optional CloseYmd As String = "")
        Dim strSelect As String = ""
        Dim dt As DataTable = Nothing

        Dim iTeyn As String
        Dim iGubun As String
        Dim iYuhyung As String, iSaup As String, iJinchal As String
        Dim Fn_qn As String, Fn_r As String
        Dim Msp As String

        Dim cjrekey As String

        ' dblI starts at 0 and counts every fetched row, including rows skipped for display, so
        ' the progress bar reaches 100 on the last row.
        Dim dblI As Long
        Dim dblCnt As Long

        Dim tmpCha As String

        Dim tckind As String

        Call InitGo()

        txtChart.Text = ""


        Dim Fn_ymd As String

        ' Fn_ymd is an eight-character yyyyMMdd string. Only its first six characters, year and
        ' month, are used in the query and in the file key.
        Fn_ymd = Format(YmdPicker.Value, "yyyyMMdd")

        If CloseYmd <> "" And CloseYmd <> Fn_ymd Then

            Fn_ymd = CloseYmd

        End If


        ' The first two characters of the combo text serve as the type code matched against
        ' ch_yuhyung, so each combo entry must begin with its code.
        iYuhyung = Trim(Left(InsuranceTypeCombo.Text, 2))


        Dim ug As SheetView = ItemSheet.Sheets(ActiveSheet)

        ' Removes rows left by an earlier run, because new rows are written by index from row 0.
        If ug.RowCount > 0 Then

            ug.RemoveRows(0, ug.RowCount)

        End If

        ug.SetActiveCell(0, 0)
        ug = Nothing

        Dim ug2 As SheetView = sprTotal.ActiveSheet

        ' The summary grid is cleared only when its last data row index is exactly 2. With
        ' dataOnly False, ClearRange wipes values and formatting in 16 rows by 4 columns from the
        ' top-left cell.
        If ug2.GetLastNonEmptyRow(NonEmptyItemFlag.Data) = 2 Then

            ug2.ClearRange(0, 0, 16, 4, False)

        End If

        ug2.SetActiveCell(0, 0)
        ug2 = Nothing

        Call TotalClear()

        Try


            ' The join pairs it and ich rows on chart and it_ibymd. The start-month test keeps
            ' periods that began in or before the target month, comparing fixed-width yyyyMM text.
            strSelect = " SELECT DISTINCT it_chart, it_suname, it_ibymd, it_teymd, it_bscode, it_jinchal, ch_saup, it_ibtime, it_tetime, ch_yuhyung, ch_gubun, ch_jabo, ch_startymd, ch_endymd, it_fymd, ch_kwamok, ch_etc4 "
            strSelect = strSelect & " FROM it, ich "
            strSelect = strSelect & " WHERE it_chart = ch_chart "
            strSelect = strSelect & " AND it_ibymd = ch_ibymd "
            strSelect = strSelect & " AND LEFT(ch_startymd, 6) <= '" & Left(Fn_ymd, 6) & "' "

            ' Selecting the first combo entry adds no type filter.
            If InsuranceTypeCombo.SelectedIndex > 0 Then
                strSelect = strSelect & " AND ch_yuhyung = '" & iYuhyung & "' "
            End If

            ' Tabs 0 and 2 need the period to end in the target month, and tab 2 also needs
            ' ch_gubun '2'. Tab 1 and any higher tab also accept open periods with an empty
            ' ch_endymd, and higher tabs need ch_jabo other than '0'.
            If ActiveSheet = 0 Then
                strSelect = strSelect & " AND LEFT(ch_endymd,6) = '" & Left(Fn_ymd, 6) & "'  "
            ElseIf ActiveSheet = 1 Then
                strSelect = strSelect & " AND ((ch_endymd = '' ) OR (ch_endymd <> '' AND LEFT(ch_endymd,6) = '" & Left(Fn_ymd, 6) & "' )) "
            ElseIf ActiveSheet = 2 Then
                strSelect = strSelect & " AND LEFT(ch_endymd,6) = '" & Left(Fn_ymd, 6) & "'  "
                strSelect = strSelect & " AND ch_gubun = '2' "
            Else
                strSelect = strSelect & " AND ((ch_endymd = '' ) OR (ch_endymd <> '' AND LEFT(ch_endymd,6) = '" & Left(Fn_ymd, 6) & "' )) "
                strSelect = strSelect & " AND ch_jabo <> '0' "
            End If


            ' Gubu "1" matches the chart exactly, "2" matches a name substring, "3" matches
            ' it_ibymd and "4" matches ch_endymd. Ogot is escaped with MySqlHelper.EscapeString
            ' before it is quoted. Any other Gubu value, or an empty Ogot, adds no filter.
            If Gubu = "1" And Ogot <> "" Then
                strSelect = strSelect & " AND it_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Ogot) & "' "
            End If

            If Gubu = "2" And Ogot <> "" Then
                strSelect = strSelect & " AND it_suname LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Ogot) & "%' "
            End If

            If Gubu = "3" And Ogot <> "" Then
                strSelect = strSelect & " AND it_ibymd = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Ogot) & "' "
            End If

            If Gubu = "4" And Ogot <> "" Then
                strSelect = strSelect & " AND ch_endymd = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Ogot) & "' "
            End If

            ' Rows of the same chart come out adjacent, ordered by admission date and then start
            ' date.
            strSelect = strSelect & " ORDER BY it_chart ASC, it_ibymd ASC, ch_startymd ASC , ch_jabo  ASC "

            dt = My_SELECT(myCon, strSelect, WSREC.DBDir)

        Catch ex As Exception

            ' The SQL text is logged. dt stays Nothing, so the fill loop is skipped, but
            ' TotalSetting still runs below.
            Call ErrLog2(strSelect, True)

        End Try

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

            ' Presets the tab to the fetched count. The count then shrinks as rows are written,
            ' because RowCount is reset to Fn_rows + 1 for each displayed row.
            ItemSheet.Sheets(ActiveSheet).RowCount = dt.Rows.Count

            Dim Fn_rows As Integer = -1

            dblCnt = dt.Rows.Count

            Bar.Value = 0

            Dim sprit2 As SheetView = ItemSheet.ActiveSheet

            For Each dr As DataRow In dt.Rows

                ' Lets the form repaint the progress bar and handle other UI events during a long
                ' fill.
                Application.DoEvents()

                dblI = dblI + 1

                iSaup = dr("ch_saup") & ""
                iJinchal = dr("it_jinchal") & ""
                tmpCha = dr("ch_endymd") & ""
                tmpCha = dr("ch_startymd") & ""
                tckind = Trim(dr("ch_gubun") & "")
                iGubun = Trim(dr("ch_jabo") & "")

                Msp = Trim(dr("ch_etc4") & "")


                Dim ch_kwamok As String

                ch_kwamok = Trim(dr("ch_kwamok") & "")

                If WSREC.Setup4 = "Y" Then
                    ' With Setup4 not "Y" and ch_saup "01", the key becomes JinryoDir & "01.jr"
                    ' followed by the year-month. With Setup4 "Y" the prefix is "cjr" instead.
                    cjrekey = "cjr" & Left(Fn_ymd, 6)
                Else
                    cjrekey = "jr" & Left(Fn_ymd, 6)
                End If

                ' ch_kwamok codes of 80 or higher take their key from MisDir, and lower codes take
                ' it from JinryoDir.
                If Int(ch_kwamok) >= 80 Then
                    cjrekey = WSREC.MisDir & iSaup & "." & cjrekey
                Else
                    cjrekey = WSREC.JinryoDir & iSaup & "." & cjrekey
                End If

                iTeyn = ""
                Fn_qn = ""
                Fn_r = ""

                ' ch_gubun "2" gives the label 퇴 and "1" gives 분. Any other value leaves column 11
                ' blank and the background white.
                If tckind = "2" Then
                    iTeyn = "퇴"
                ElseIf tckind = "1" Then
                    iTeyn = "분"
                End If

                ' Looks up the display name of the ch_jabo code under the group 협진 for column 7.
                Fn_qn = CodeMyungSeek("협진", iGubun)

                If Msp = "1" Then
                    Fn_r = "정액"
                ElseIf Msp = "3" Then
                    Fn_r = "특정"
                Else
                    Fn_r = ""
                End If

                ' On tabs 1 and 2, rows whose ch_jabo is not "0" are neither displayed nor
                ' counted. The same test at the totals keeps grid rows and counters in step.
                If (ActiveSheet = 1 Or ActiveSheet = 2) And iGubun <> "0" Then

                Else


                    With ItemSheet.Sheets(ActiveSheet)
                        Fn_rows = Fn_rows + 1
                        .RowCount = Fn_rows + 1

                        Dim tmpKey As Boolean

                        ' The result only sets the text colour below. False turns the whole row
                        ' red.
                        tmpKey = CheckJrExists(cjrekey, iSaup, Trim(dr("it_chart") & ""), Trim(dr("ch_yuhyung") & ""), iJinchal)

                        .Cells(Fn_rows, 0).Value = Trim(dr("it_chart") & "")
                        .Cells(Fn_rows, 1).Value = CodeMyungSeek("유형", Trim(dr("ch_yuhyung") & ""))
                        .Cells(Fn_rows, 2).Value = Trim(dr("it_suname") & "")
                        ' Format(Val(...), "0000-00-00") turns 12345678 into 1234-56-78. An empty
                        ' value gives 0 and shows 0000-00-00, whereas columns 5 and 10 stay blank
                        ' when empty.
                        .Cells(Fn_rows, 3).Value = Format(Val(Trim(dr("it_ibymd") & "")), "0000-00-00")
                        .Cells(Fn_rows, 4).Value = Format(Val(Trim(dr("ch_startymd") & "")), "0000-00-00")

                        .Cells(Fn_rows, 5).Value = ""
                        If Trim(dr("ch_endymd") & "") <> "" Then
                            .Cells(Fn_rows, 5).Value = Format(Val(Trim(dr("ch_endymd") & "")), "0000-00-00")
                        End If

                        .Cells(Fn_rows, 6).Value = Trim(dr("ch_kwamok") & "")
                        .Cells(Fn_rows, 7).Value = Trim(Fn_qn)
                        .Cells(Fn_rows, 8).Value = Trim(Fn_r)

                        .Cells(Fn_rows, 9).Value = Format(Val(Trim(dr("it_fymd") & "")), "0000-00-00")

                        .Cells(Fn_rows, 10).Value = ""
                        If Trim(dr("it_bscode") & "") <> "" Then
                            ' A value of 123456789 is shown as 123/4567/89.
                            .Cells(Fn_rows, 10).Value = Format(Val(Trim(dr("it_bscode") & "")), "000/0000/00")
                        End If

                        .Cells(Fn_rows, 11).Value = Trim(iTeyn)
                        .Cells(Fn_rows, 12).Value = Trim(dr("it_jinchal") & "")

                        .Cells(Fn_rows, 13).Value = Trim(dr("ch_saup") & "")

                        If Trim(iTeyn) = "퇴" Then
                            .Cells(Fn_rows, 0, Fn_rows, .ColumnCount - 1).BackColor = Color.FromArgb(223, 202, 145)
                        ElseIf Trim(iTeyn) = "분" Then
                            ' On tab 0, rows labelled 분 get no background set and keep the sheet
                            ' default.
                            If ActiveSheet <> 0 Then
                                .Cells(Fn_rows, 0, Fn_rows, .ColumnCount - 1).BackColor = Color.FromArgb(223, 192, 254)
                            End If
                        Else

                            .Cells(Fn_rows, 0, Fn_rows, .ColumnCount - 1).BackColor = Color.White

                        End If

                        If tmpKey = False Then
                            .Cells(Fn_rows, 0, Fn_rows, .ColumnCount - 1).ForeColor = Color.Red
                        Else
                            .Cells(Fn_rows, 0, Fn_rows, .ColumnCount - 1).ForeColor = Color.Black
                        End If

                    End With
                End If


                If (ActiveSheet = 1 Or ActiveSheet = 2) And iGubun <> "0" Then

                Else
                    ' This compares text with text. Two-digit codes such as "79" and "80" sort
                    ' here as they would numerically.
                    If Trim(dr("ch_kwamok") & "") < "80" Then
                        ' Trim turns the Boolean result into "True" or "False", which converts
                        ' back when compared with True, so this branch runs when ch_jabo is "0".
                        If Trim(iGubun = "0") = True Then
                            If Trim(dr("ch_yuhyung") & "") = "04" Then
                                ' Type codes 04 to 09 map to counter indexes 0 to 5. Rows with
                                ' other type codes are counted nowhere.
                                Total.ib_yang_cnt(0) = Total.ib_yang_cnt(0) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "05" Then
                                Total.ib_yang_cnt(1) = Total.ib_yang_cnt(1) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "06" Then
                                Total.ib_yang_cnt(2) = Total.ib_yang_cnt(2) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "07" Then
                                Total.ib_yang_cnt(3) = Total.ib_yang_cnt(3) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "08" Then
                                Total.ib_yang_cnt(4) = Total.ib_yang_cnt(4) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "09" Then
                                Total.ib_yang_cnt(5) = Total.ib_yang_cnt(5) + 1
                            End If
                        Else
                            If Trim(dr("ch_yuhyung") & "") = "04" Then
                                Total.hyup_yang_cnt(0) = Total.hyup_yang_cnt(0) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "05" Then
                                Total.hyup_yang_cnt(1) = Total.hyup_yang_cnt(1) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "06" Then
                                Total.hyup_yang_cnt(2) = Total.hyup_yang_cnt(2) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "07" Then
                                Total.hyup_yang_cnt(3) = Total.hyup_yang_cnt(3) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "08" Then
                                Total.hyup_yang_cnt(4) = Total.hyup_yang_cnt(4) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "09" Then
                                Total.hyup_yang_cnt(5) = Total.hyup_yang_cnt(5) + 1
                            End If
                        End If


                        ' Compares numerically, so a ch_jabo of "0" converts to 0 and matches.
                        If iGubun = 0 Then

                            ' ch_etc4 "1" adds to jang_yang_cnt for types 04, 05 and 07, at
                            ' indexes 0, 1 and 2. "3" adds to teuk_yang_cnt for types 04, 05 and
                            ' 08.
                            If Msp = "1" Then

                                If Trim(dr("ch_yuhyung") & "") = "04" Then
                                    Total.jang_yang_cnt(0) = Total.jang_yang_cnt(0) + 1
                                ElseIf Trim(dr("ch_yuhyung") & "") = "05" Then
                                    Total.jang_yang_cnt(1) = Total.jang_yang_cnt(1) + 1
                                ElseIf Trim(dr("ch_yuhyung") & "") = "07" Then
                                    Total.jang_yang_cnt(2) = Total.jang_yang_cnt(2) + 1
                                End If

                            ElseIf Msp = "3" Then

                                If Trim(dr("ch_yuhyung") & "") = "04" Then
                                    Total.teuk_yang_cnt(0) = Total.teuk_yang_cnt(0) + 1
                                ElseIf Trim(dr("ch_yuhyung") & "") = "05" Then
                                    Total.teuk_yang_cnt(1) = Total.teuk_yang_cnt(1) + 1
                                ElseIf Trim(dr("ch_yuhyung") & "") = "08" Then
                                    Total.teuk_yang_cnt(2) = Total.teuk_yang_cnt(2) + 1
                                End If

                            Else

                                ' Every other ch_etc4 value, including empty, counts into
                                ' jea_yang_cnt for types 04, 05 and 08.
                                If Trim(dr("ch_yuhyung") & "") = "04" Then
                                    Total.jea_yang_cnt(0) = Total.jea_yang_cnt(0) + 1
                                ElseIf Trim(dr("ch_yuhyung") & "") = "05" Then
                                    Total.jea_yang_cnt(1) = Total.jea_yang_cnt(1) + 1
                                ElseIf Trim(dr("ch_yuhyung") & "") = "08" Then
                                    Total.jea_yang_cnt(2) = Total.jea_yang_cnt(2) + 1
                                End If

                            End If
                        End If
                    Else
                        ' Codes "80" and above go to the han counters, using the same ch_jabo
                        ' split and the same 04 to 09 index mapping.
                        If Trim(iGubun = "0") = True Then
                            If Trim(dr("ch_yuhyung") & "") = "04" Then
                                Total.ib_han_cnt(0) = Total.ib_han_cnt(0) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "05" Then
                                Total.ib_han_cnt(1) = Total.ib_han_cnt(1) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "06" Then
                                Total.ib_han_cnt(2) = Total.ib_han_cnt(2) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "07" Then
                                Total.ib_han_cnt(3) = Total.ib_han_cnt(3) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "08" Then
                                Total.ib_han_cnt(4) = Total.ib_han_cnt(4) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "09" Then
                                Total.ib_han_cnt(5) = Total.ib_han_cnt(5) + 1
                            End If
                        Else
                            If Trim(dr("ch_yuhyung") & "") = "04" Then
                                Total.hyup_han_cnt(0) = Total.hyup_han_cnt(0) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "05" Then
                                Total.hyup_han_cnt(1) = Total.hyup_han_cnt(1) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "06" Then
                                Total.hyup_han_cnt(2) = Total.hyup_han_cnt(2) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "07" Then
                                Total.hyup_han_cnt(3) = Total.hyup_han_cnt(3) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "08" Then
                                Total.hyup_han_cnt(4) = Total.hyup_han_cnt(4) + 1
                            ElseIf Trim(dr("ch_yuhyung") & "") = "09" Then
                                Total.hyup_han_cnt(5) = Total.hyup_han_cnt(5) + 1
                            End If
                        End If

                    End If
                End If
                ' After 3 of 12 rows the bar shows 25.
                Bar.Value = (dblI / dblCnt) * 100

            Next

        End If

        ' Runs even when the query failed or returned nothing.
        Call TotalSetting()

        If dt IsNot Nothing Then dt.Dispose()
        dt = Nothing

        ' This checks the tab currently shown in ItemSheet, not the ActiveSheet argument. Inwon is
        ' skipped when that tab is the first.
        If ItemSheet.ActiveSheetIndex <> 0 Then

            Call Inwon(ItemSheet.ActiveSheetIndex)

        End If

    End Sub


End Class
