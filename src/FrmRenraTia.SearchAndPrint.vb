' Builds the search and print side of the patient-list form. listLoad reads the filter controls,
' checks the business or clinic code and the date order, and then runs the query routine that
' matches the selected tab. PrintToPaper uses the same tab index to choose a grid and a title, and
' hands tab 5 to FrmBDList. Tab 5's query and print both get their period from RefSymdEymd and
' GetBungiYmds. SaupAdd fills cmbGubun with business codes and puts an "all" entry last, which the
' tab 2 loop relies on. spreadInsert and spreadToType write and read sprList3 rows in the same
' six-column groups.
Option Explicit On


Imports pelnodexCalculateStructure
Imports pelnodexRefInterface
Imports pelnodexVarSetup.VarSetup
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar
Imports ConvenientLib.Conv
Imports ConvenientLib.StrTool

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports GrapeCity.Win.PluginInputMan

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    '조 회
    Private Function listLoad() As Boolean
        ' The first two characters of the ward combo go to Get_ListWard, and the resulting list is
        ' passed only to the tab 0–2 queries.
        Dim hp As String = Strings.Left(cmbWard.Text, 2)
        Dim WardList As List(Of String) = Get_ListWard(hp)


        Dim SaupKiho As String
        Dim Gubun As String

        ' The radio buttons decide which of Gubun or SaupKiho takes the combo's two-character
        ' code, and the other is fixed to "00". A blank code stops the search with a message, but
        ' the "00" all entry passes this check.
        If optSaup.Checked = True Then
            Gubun = Strings.Left(cmbGubun.Text, 2)
            SaupKiho = "00"
            If Trim(Gubun) = "" Then
                Msg("사업자를 선택해주세요.!!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
        Else
            SaupKiho = Strings.Left(cmbGubun.Text, 2)
            Gubun = "00"
            If Trim(SaupKiho) = "" Then
                Msg("진료실을 선택해주세요.!!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
        End If


        ' Dates in yyyyMMdd form sort correctly as plain strings, so the comparison below is
        ' chronological; for example "20240131" > "20240201" is False.
        Dim Symd As String = Format(StartDateInput.Value, "yyyyMMdd")
        Dim Eymd As String = Format(dtpEymd.Value, "yyyyMMdd")

        If Trim(Symd) > Trim(Eymd) Then
            Msg("기간 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False

        End If

        ' Hours and minutes are each padded to two digits, so an hour of "9" and a minute of "5"
        ' give "0905".
        Dim STime As String
        Dim ETime As String

        Dim QueryTime As String
        '입원시간
        STime = Format(myVal(txtSi1.Text), "00") & Format(myVal(txtBun1.Text), "00")
        '퇴원시간
        ETime = Format(myVal(txtSi2.Text), "00") & Format(myVal(txtBun2.Text), "00")

        Dim Sex As String = Strings.Left(cmbSex.Text, 1)
        Dim Yuhyung As String = Strings.Left(cmbYuhyung.Text, 2)
        Dim Gongsang As String = Strings.Left(cmbGongsang.Text, 1)
        Dim Bohun As String = Strings.Left(cmbBohun.Text, 1)
        ' A sex-style code of "0" in the Bohun combo means no filter, so the queries get an empty
        ' string instead.
        If Bohun = "0" Then
            Bohun = ""
        End If

        ' UCase is used only for this comparison, so a kept code is passed on in its original
        ' case; any unlisted code is cleared to no filter.
        Select Case UCase(Gongsang)
            Case "1", "4", "7", "8", "9", "C", "E", "F", "H", "G"
            Case Else
                Gongsang = ""
        End Select

        Select Case TabList.SelectedTabIndex
            Case 0
                ' chkNotDuplicate wins over DischargedCheck, and ITQuery runs when neither is
                ' checked. On failure, focus moves back to a date picker so the user can correct
                ' the period.
                If (chkNotDuplicate.Checked = True) Then
                    If Not IbwonList(Gubun, SaupKiho, Symd, Eymd, STime, ETime, Sex, Yuhyung, Gongsang, Bohun, WardList) Then
                        StartDateInput.Focus()
                        Return False
                    End If
                ElseIf (DischargedCheck.Checked = True) Then
                    If Not TeQuery(Gubun, SaupKiho, Symd, Eymd, STime, ETime, Sex, Yuhyung, Gongsang, Bohun, WardList) Then
                        dtpEymd.Focus()
                        Return False
                    End If

                Else
                    If Not ITQuery(Gubun, SaupKiho, Symd, Eymd, STime, ETime, Sex, Yuhyung, Gongsang, Bohun, WardList) Then
                        dtpEymd.Focus()
                        Return False
                    End If

                End If
            Case 1
                ' ZoomQuery is the only tab 0–1 query that does not receive Bohun.
                If Not ZoomQuery(Gubun, SaupKiho, Symd, Eymd, STime, ETime, Sex, Yuhyung, Gongsang, WardList) Then
                    StartDateInput.Focus()
                    Return False
                End If
            Case 2
                If optSaup.Checked = True Then
                    If Trim(Gubun) = "00" Then
                        ' The loop stops at Count - 2 to skip the last item, which SaupAdd adds as
                        ' the "00" all entry. SumQuery then runs once for each business code,
                        ' labelled "사업자".
                        For i = 0 To cmbGubun.Items.Count - 2
                            Call SumQuery(Strings.Left(cmbGubun.Items(i), 2), "사업자", Symd, Eymd, STime, ETime, WardList)
                        Next
                    Else
                        ' For a single selection, the label is the combo text after the
                        ' two-character code, trimmed.
                        Call SumQuery(Gubun, Trim(Mid(cmbGubun.Text, 3)), Symd, Eymd, STime, ETime, WardList)
                    End If

                ElseIf optJinchal.Checked = True Then
                    If Trim(SaupKiho) = "00" Then
                        ' Unlike the business branch, this loop covers every combo item and takes
                        ' each label from that item's own text.
                        For i = 0 To cmbGubun.Items.Count - 1
                            Call SumQuery(Strings.Left(cmbGubun.Items(i), 2), Trim(Mid(cmbGubun.Items(i), 3)), Symd, Eymd, STime, ETime, WardList)
                        Next
                    Else
                        Call SumQuery(SaupKiho, Trim(Mid(cmbGubun.Text, 3)), Symd, Eymd, STime, ETime, WardList)
                    End If
                End If
            Case 3
                ' Tabs 3 and 4 get only Gubun and the dates, so in clinic mode they always receive
                ' "00".
                Call DateInCount(Gubun, Symd, Eymd)
            Case 4
                Call wDateInCount(Gubun, Symd, Eymd)
            Case 5
                ' Tab 5 builds extra SQL conditions as text, doubling backslashes and single
                ' quotes in the code before embedding it. Sex "1" maps to 'M' and "2" to 'F', and
                ' any other code adds no condition.
                Dim WhereList = New List(Of String)
                If Strings.Left(cmbGubun.Text, 2) <> "00" Then
                    If optSaup.Checked = True Then
                        WhereList.Add(" AND c.ch_saup = '" & Replace(Replace(Strings.Left(cmbGubun.Text, 2), "\", "\\"), "'", "''") & "' ")
                    Else
                        WhereList.Add(" AND b.bsh_jinchal = '" & Replace(Replace(Strings.Left(cmbGubun.Text, 2), "\", "\\"), "'", "''") & "' ")
                    End If
                End If
                If Strings.Left(cmbSex.Text, 1) <> "0" Then
                    If Strings.Left(cmbSex.Text, 1) = "1" Then
                        WhereList.Add(" AND a.it_sex = 'M' ")
                    ElseIf Strings.Left(cmbSex.Text, 1) = "2" Then
                        WhereList.Add(" AND a.it_sex = 'F' ")
                    End If
                End If
                Dim Symd1 As String = Nothing
                Dim Eymd1 As String = Nothing
                ' Tab 5 takes its period from the quarter or custom-term pickers, not from the
                ' main date pickers checked above.
                If Not RefSymdEymd(Symd1, Eymd1) Then
                    Msg("기간 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
                FrmBDList.LoadTemp(Year, cmbBungi.Text, Symd1, Eymd1, WhereList)


        End Select

        ' For tabs 2–4 the results of the called routines are not checked, so reaching this line
        ' means only that the input validation passed.
        Return True
    End Function

    '1/4분기 2/4분기
    Friend Shared Function GetBungiYmds(y As Integer, bungi As String) As String()
        ' Each quarter runs from the 15th of one month to the 14th three months later, and Q1
        ' starts in December of the previous year. For example, y = 2024 with "1/4분기" gives
        ' "20231215" to "20240314". An unrecognised label leaves both elements Nothing.
        Dim result(1) As String


        Select Case bungi
            Case "1/4분기"

                result(0) = $"{y - 1}1215"
                result(1) = $"{y}0314"
            Case "2/4분기"

                result(0) = $"{y}0315"
                result(1) = $"{y}0614"
            Case "3/4분기"
                result(0) = $"{y}0615"
                result(1) = $"{y}0914"
            Case "4/4분기"
                result(0) = $"{y}0915"
                result(1) = $"{y}1214"
        End Select
        Return result
    End Function

    ''' <summary>
    ''' With chkTerm checked, the custom pickers are used and the function fails if the start is
    ''' after the end. Otherwise the quarter comes from Year (Val turns non-numeric text into 0) and
    ''' this path always returns True.
    ''' </summary>
    Private Function RefSymdEymd(ByRef symd As String, ByRef eymd As String) As Boolean
        If chkTerm.Checked Then
            symd = dtpQSymd.Value.ToString("yyyyMMdd")
            eymd = dtpQEymd.Value.ToString("yyyyMMdd")

            If symd > eymd Then
                Return False
            End If
        Else
            Dim resultYmds As String() = GetBungiYmds(CInt(Val(Year)), cmbBungi.Text)
            symd = resultYmds(0)
            eymd = resultYmds(1)
        End If

        Return True

    End Function
    ''' <summary>
    ''' tTab follows TabList's index. Tabs 0–4 pick a grid and a title and share the print setup at
    ''' the end, tab 5 hands off to FrmBDList, and any other index prints nothing.
    ''' </summary>
    Private Sub PrintToPaper(tTab As Integer, Optional prtdialog As Boolean = False)
        Dim Symd As String = ""
        Dim Eymd As String = ""
        Dim STime As String = ""
        Dim ETime As String = ""
        Dim PTime As String
        Dim PrtTitle As String = ""
        Dim PrtSpread As FarPoint.Win.Spread.FpSpread

        ' These strings are only for the printed header; the times use the raw textbox text
        ' without the zero padding that listLoad applies.
        Symd = Format(StartDateInput.Value, "yyyy년 MM월 dd일")
        Eymd = Format(dtpEymd.Value, "yyyy년 MM월 dd일")

        STime = txtSi1.Text & "시 " & txtBun1.Text & "분"
        ETime = txtSi2.Text & "시 " & txtBun2.Text & "분"
        PTime = Format(Date.Now, "yyyy년 MM월 dd일")

        Select Case tTab
            Case 0
                ' Only tab 0 writes a PRINT log entry, and printing is abandoned if that insert
                ' fails.
                If Not programLogInsert("PRINT") Then Exit Sub
                PrtSpread = sprList
                ' The tab 0 title is chosen by AdmissionDateCheck, then DischargedCheck, and
                ' otherwise falls back to the in-patient (재원) title.
                If (AdmissionDateCheck.Checked = True) Then
                    PrtTitle = "입 원 환 자 명 부"
                ElseIf (DischargedCheck.Checked = True) Then
                    PrtTitle = "퇴 원 환 자 명 부"
                Else
                    PrtTitle = "재 원 환 자 명 부"
                End If
            Case 1
                PrtSpread = sprList1
                PrtTitle = "재 원 환 자 배 치 명 부"
            Case 2
                PrtSpread = sprList2
                PrtTitle = "재 원 환 자 집 계 표"
            Case 3
                PrtSpread = sprList3
                PrtTitle = "요 양 병 원 일 자 별 건 수"
            Case 4
                PrtSpread = sprList4
                PrtTitle = "완 화 의 료 일 자 별 건 수"

            Case 5

                Dim RET As Integer
                ' MyMsg returns 1, 2 or 3 for its three buttons. 3 cancels, and 1 or 2 is passed
                ' to FrmBDList.printToPaper to choose which list to print.
                RET = MyMsg("인쇄 할 내역을 선택해 주세요.", "재원환자수", "유형별환자수", "취소", 1, "가 온 정 보 (주)")
                Select Case RET
                    Case 1
                        PrtTitle = "입원환자 재원일수(일자별)"
                    Case 2
                        PrtTitle = "보험유형별 입원환자 재원일수(월별)"
                    Case 3
                        Exit Sub
                End Select
                Dim QSymd As String = Nothing
                Dim QEymd As String = Nothing
                ' The return value is ignored. The yyyyMMdd results are sliced into Korean date
                ' text, so "20240315" becomes "2024년 03월 15일".
                Call RefSymdEymd(QSymd, QEymd)
                Symd = Strings.Left(QSymd, 4) & "년 " & Mid(QSymd, 5, 2) & "월 " & Mid(QSymd, 7, 2) & "일"
                Eymd = Strings.Left(QEymd, 4) & "년 " & Mid(QEymd, 5, 2) & "월 " & Mid(QEymd, 7, 2) & "일"
                ' The header uses Spread print codes: /c, /l and /r set alignment, /fn and /fz set
                ' font name and size, /n starts a new line and /p inserts the page number.
                Dim Header = "/c/fn""돋움""/fz""18""/fb0/fu0/fs1/f1" & cmbBungi.Text & " " & PrtTitle & "/n/r/fn""돋움""/fz""11""/fb0/fu0/fs1/f1#Page :/p/n/l/fn""돋움""/fz""11""/fb0/fu0/fs1/f1출력일자  " & PTime & "    * " & cmbGubun.Text & _
                             "/n/l/fn""돋움""/fz""11""/fb0/fu0/fs1/f1기간 : " & Symd & "  " & STime & " ~ " & Eymd & "  " & ETime & "/n"
                FrmBDList.printToPaper(RET, Header, prtdialog)
                Exit Sub
            Case Else
                Exit Sub
        End Select

        ' Settings are applied to the active sheet of the chosen grid, and then sheet index 0 is
        ' printed.
        With PrtSpread.ActiveSheet.PrintInfo
            .Header = "/c/fn""돋움""/fz""18""/fb0/fu0/fs1/f1" & PrtTitle & "/l/fz""15"" /n /n/l/fn""돋움""/fz""11""/fb0/fu0/fs1/f1출력일자  " & PTime & "    * " & cmbGubun.Text & _
                      "/fn/c/fn""돋움""/fz""11""/fb0/fu0/fs1/f1              기간 : " & Symd & "  " & STime & " ~ " & Eymd & "  " & ETime & "/fn/r/fn""돋움""/fz""11""/fb0/fu0/fs1/f1#Page :/p/n"
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowBorder = True
            .ShowGrid = True
            .UseMax = True
            .Margin.Left = 5
            .Margin.Right = 5
            .Margin.Top = 5
            .Margin.Bottom = 5
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .PrintType = FarPoint.Win.Spread.PrintType.All
            ' Smart print first best-fits the columns, then scales from 1 down to 0.3 in steps of
            ' 0.01 until the sheet is one page wide. 1000 pages tall leaves the height effectively
            ' unlimited.
            Dim strategy As New FarPoint.Win.Spread.SmartPrintRulesCollection()

            strategy.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            strategy.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.3, 0.01))

            .SmartPrintPagesTall = 1000
            .SmartPrintPagesWide = 1
            .SmartPrintRules = strategy
            .UseSmartPrint = True
            .ShowPrintDialog = prtdialog
            PrtSpread.PrintSheet(0)
        End With
    End Sub


    '사업자 종류 추가
    Private Sub SaupAdd()
        Dim READSQL As String = ""
        Dim DS As DataSet = Nothing
        Dim DT As DataTable = Nothing

        ' If the query fails, the combo stays empty with only the SQL logged. An empty result
        ' disables the combo and adds no all entry.
        cmbGubun.Items.Clear()
        Try
            READSQL = " SELECT DISTINCT doctor_saup FROM doctor "
            READSQL = READSQL + " ORDER BY doctor_saup ASC "
            DT = My_SELECT(myCon, READSQL, WSREC.DBDir)
        Catch ex As System.Exception
            ErrLog2(READSQL, True)
            Exit Sub
        End Try
        If DT.Rows.Count = 0 Then
            cmbGubun.Enabled = False
            Exit Sub
        End If
        For Each Dr As DataRow In DT.Rows
            cmbGubun.Items.Add(Dr.Item("doctor_saup") & " 사업자")
        Next
        DT.Dispose()
        DT = Nothing
        ' The "00" entry must stay last, because listLoad's business-mode loop skips the final
        ' item.
        cmbGubun.Items.Add("00 전  체")
        cmbGubun.SelectedIndex = 0
    End Sub

    '사업자 가져온다
    Private Sub SaupQuery(ByVal Chart As String, ByVal Ymd As String, ByRef SaupKiho As String, ByRef SaupMyung As String)
        Dim READSQL As String = ""
        Dim WDS As DataSet = Nothing
        Dim WDT As DataTable = Nothing
        Dim WDT2 As DataTable = Nothing

        Try
            ' The newest bh row on or before Ymd is used (any date if Ymd is blank), by sorting
            ' bh_chymd in descending order and taking the first row. The chart and date are
            ' escaped by doubling backslashes and quotes.
            READSQL = " SELECT bh_saupkiho FROM bh WHERE bh_chart = '" & Replace(Replace(Chart, "\", "\\"), "'", "''") & "' "
            If Trim(Ymd) <> "" Then READSQL = READSQL & " AND bh_chymd <= '" & Replace(Replace(Ymd, "\", "\\"), "'", "''") & "' "
            READSQL = READSQL & " ORDER BY bh_chymd DESC "
            WDT = My_SELECT(myCon, READSQL, WSREC.DBDir)
        Catch ex As System.Exception
            ErrLog2(READSQL, True)
            Exit Sub
        End Try

        ' The ByRef outputs keep their incoming values when no row exists, the code is blank or a
        ' query fails. SaupMyung is set only when jh has a matching row.
        If WDT.Rows.Count > 0 AndAlso Not String.IsNullOrEmpty(WDT.Rows(0).Item("bh_saupkiho") & "") Then
            SaupKiho = WDT.Rows(0).Item("bh_saupkiho") & ""
            Try
                READSQL = " SELECT jh_saupmyung FROM jh WHERE jh_saupkiho = '" & Replace(Replace(SaupKiho, "\", "\\"), "'", "''") & "' "
                WDT2 = My_SELECT(myCon, READSQL, WSREC.DBDir)
            Catch ex As System.Exception
                ErrLog2(READSQL, True)
                Exit Sub
            End Try
            If WDT2.Rows.Count > 0 Then
                SaupMyung = WDT2.Rows(0).Item("jh_saupmyung") & ""
            End If
            WDT2 = Nothing
        End If
        WDT.Dispose()
        WDT = Nothing
    End Sub

    '재원시합
    Private Function SiChk(ByVal Si As String) As Boolean
        SiChk = True
        ' Hours 0 through 23 return True. Non-numeric text makes CDbl throw instead of returning
        ' False.
        If CDbl(Si) > 23 Or CDbl(Si) < 0 Then
            SiChk = False
        End If
    End Function


    Private Sub spreadInsert(ByVal Col1 As String, ByVal dcR As DateCountRecord, Optional Aver As Boolean = False)
        Dim iRow As Integer
        Dim Bi As Integer
        Dim cIdx As Integer
        Dim tFormat As String
        ' Averages show two decimals. With "#,###" a zero formats as an empty string, and
        ' spreadToType reads that back as 0.
        If Aver Then
            tFormat = "#,##0.00"
        Else
            tFormat = "#,###"
        End If

        With sprList3.ActiveSheet
            ' The new row goes just below the last row that holds data, and the row count grows by
            ' one to fit it.
            iRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .RowCount = iRow + 1
            .Cells(iRow, 0).Value = Col1

            Bi = 0
            ' Skipping 6 leaves five type groups. i = 4, 5, 7, 8, 9 gives Bi = 1–5 and start
            ' columns 1, 7, 13, 19, 25, so for example i = 7 fills columns 13–18. Totals follow in
            ' columns 31–36.
            For i As Integer = 4 To 9
                If i = 6 Then Continue For '2016.03.29
                Bi += 1
                cIdx = (Bi - 1) * 6 + 1
                .Cells(iRow, cIdx).Value = Format(myVal(dcR.YuhyungCounts(i).prevCount), tFormat)
                .Cells(iRow, cIdx + 1).Value = Format(myVal(dcR.YuhyungCounts(i).noonCount), tFormat)
                .Cells(iRow, cIdx + 2).Value = Format(myVal(dcR.YuhyungCounts(i).teCount), tFormat)
                .Cells(iRow, cIdx + 3).Value = Format(myVal(dcR.YuhyungCounts(i).ibCount), tFormat)
                .Cells(iRow, cIdx + 4).Value = Format(myVal(dcR.YuhyungCounts(i).icuCount), tFormat)
                ' The ICU admission and discharge sub-counts have no columns of their own, so they
                ' ride in the Tag of the ICU and current-count cells, where spreadToType reads
                ' them back.
                .Cells(iRow, cIdx + 4).Tag = Format(dcR.YuhyungCounts(i).ibICUCount, tFormat)
                .Cells(iRow, cIdx + 5).Value = Format(myVal(dcR.YuhyungCounts(i).curCount), tFormat)
                .Cells(iRow, cIdx + 5).Tag = Format(dcR.YuhyungCounts(i).teICUCount, tFormat)
            Next
            .Cells(iRow, 31).Value = Format(myVal(dcR.TotalCount.prevCount), tFormat)
            .Cells(iRow, 32).Value = Format(myVal(dcR.TotalCount.noonCount), tFormat)
            .Cells(iRow, 33).Value = Format(myVal(dcR.TotalCount.teCount), tFormat)
            .Cells(iRow, 34).Value = Format(myVal(dcR.TotalCount.ibCount), tFormat)
            .Cells(iRow, 35).Value = Format(myVal(dcR.TotalCount.icuCount), tFormat)
            .Cells(iRow, 35).Tag = Format(dcR.TotalCount.ibICUCount, tFormat)
            .Cells(iRow, 36).Value = Format(myVal(dcR.TotalCount.curCount), tFormat)
            .Cells(iRow, 36).Tag = Format(dcR.TotalCount.teICUCount, tFormat)


            ' The previous-day comparison skips the first row, the 합계 total row and average rows,
            ' so it only sees consecutive daily rows.
            If (iRow > 0 And Trim(Col1) <> "합계" And Aver = False) Then
                Call prevDateCompare(iRow, dcR.TotalCount)
            End If

        End With
    End Sub



    Private Function spreadToType(ByVal Row As Long, ByVal Col As Long) As YuhyungCountRecord
        Dim tycR As YuhyungCountRecord
        With sprList3.ActiveSheet
            ' This reverses spreadInsert for one six-column group starting at Col, reading both
            ' ICU sub-counts from the cell Tags. Any non-numeric or empty cell becomes 0.
            tycR.prevCount = IIf(IsNumeric(.Cells(Row, Col).Value), Val(.Cells(Row, Col).Value), 0)
            tycR.noonCount = IIf(IsNumeric(.Cells(Row, (Col + 1)).Value), Val(.Cells(Row, (Col + 1)).Value), 0)
            tycR.teCount = IIf(IsNumeric(.Cells(Row, (Col + 2)).Value), Val(.Cells(Row, (Col + 2)).Value), 0)
            tycR.ibCount = IIf(IsNumeric(.Cells(Row, (Col + 3)).Value), Val(.Cells(Row, (Col + 3)).Value), 0)
            tycR.icuCount = IIf(IsNumeric(.Cells(Row, (Col + 4)).Value), Val(.Cells(Row, (Col + 4)).Value), 0)
            tycR.ibICUCount = IIf(IsNumeric(.Cells(Row, (Col + 4)).Tag), Val(.Cells(Row, (Col + 4)).Tag), 0)
            tycR.curCount = IIf(IsNumeric(.Cells(Row, (Col + 5)).Value), Val(.Cells(Row, (Col + 5)).Value), 0)
            tycR.teICUCount = IIf(IsNumeric(.Cells(Row, (Col + 5)).Tag), Val(.Cells(Row, (Col + 5)).Tag), 0)
        End With
        spreadToType = tycR
    End Function

End Class
