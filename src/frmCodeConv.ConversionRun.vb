' Replaces codes in stored records in bulk, using before/after pairs typed into one of two grids.
' The click handler validates the form, picks a grid from the selected tab, disables the controls
' and calls codeConvStart. codeConvStart walks the date range one month at a time, works out that
' month's database and table names, and passes each month to skCodeConv or ysCodeConv inside
' Transaction on the shared myCon connection. skCodeConv reads grid rows through
' spreadToTypeFromSk. spreadToTypeFromYs reads the other grid and also serves ysSpreadCheck before
' any month is touched.
Imports pelnodexVarSetup
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

Partial Public Class frmCodeConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Checks every input before any database work; each failure shows a message and returns with
    ''' the controls unchanged. Both the insert and update rights of cusrR must be "1".
    ''' </summary>
    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        If (cusrR.aInsert <> "1") Or (cusrR.aUpdate <> "1") Then Msg(cusrR.Name & "님은 입력권한이 없습니다.", MessageBoxButtons.OK, 1, "") : Exit Sub

        Dim sSaup As String = ""
        Dim sWeibgu As String = ""
        Dim sChart As String = ""

        ' The business code is the first two characters of the combo text, and a myVal result
        ' below 1 rejects it.
        sSaup = Strings.Left(Me.cmbSaup.Text, 2)
        If myVal(sSaup) < 1 Then
            Msg("사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' sWeibgu is "2" when optWe is checked and "1" otherwise. It later filters js_weibgu and
        ' dd_weibgu and decides whether the ji table name is set.
        sWeibgu = "1"
        If Me.optWe.Checked = True Then sWeibgu = "2"

        ' With chkAll checked, sChart stays empty, which skCodeConv treats as no chart filter.
        If (Me.chkAll.Checked = False) Then
            sChart = Trim(txtChart.Text)
            If (Trim(sChart) = "") Then
                Msg("차트번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If

        Dim sYMD As String
        Dim eYMD As String
        sYMD = Format$(Me.dtpSymd.Value, "yyyyMMdd")
        eYMD = Format$(Me.dtpEymd.Value, "yyyyMMdd")

        ' Both dates are fixed-width yyyyMMdd, so plain string comparison orders them correctly.
        If Trim(sYMD) > Trim(eYMD) Then
            Msg("시작일자가 종료일자보다 큽니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Dim convGubun As String

        ' Tab index 1 selects the sprSk grid and skCodeConv; any other tab selects sprYs and
        ' ysCodeConv.
        convGubun = "1"
        If Me.tabCodeConv.SelectedTabIndex = 1 Then convGubun = "2"      '변환자료
        Dim datGubun As String = "1"

        If Me.optChungData.Checked = True Then datGubun = "2"

        Dim Hanbang As Boolean = False

        If Me.optHanbang.Checked = True Then Hanbang = True

        ' GetLastNonEmptyRow returns a negative value when the grid holds no data, so an empty
        ' grid stops here.
        Select Case Trim(convGubun)
            Case "2"
                If Me.sprSk.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
                    Msg("변환할 코드가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
            Case Else
                If Me.sprYs.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
                    Msg("변환할 코드가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
        End Select
        ' The controls stay disabled for the whole run. Finally re-enables them whether
        ' codeConvStart returns normally or throws.
        Call buttonEnabled(False)

        Try

            codeConvStart(convGubun, datGubun, sSaup, sWeibgu, sYMD, eYMD, sChart, Hanbang)

        Catch ex As YuhyungConvException

        Finally
            Call buttonEnabled(True)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the action buttons and the body panel together, so neither settings nor grids can
    ''' change mid-run.
    ''' </summary>
    Private Sub buttonEnabled(ByVal nEnabled As Boolean)
        Me.cmdChange.Enabled = nEnabled
        Me.cmdCancel.Enabled = nEnabled
        Me.cmdPrint.Enabled = nEnabled
        Me.pnlBody.Enabled = nEnabled
    End Sub

    '원무코드로 변환시 약수가 코드를 검토하여 상병코드로 변환이 되지않으면 종료 시킴 20180607
    Private Function ysSpreadCheck() As Boolean
        ' Returns True only if no filled sprYs row moves the HCode between "03" or "04" and a
        ' different value. For example, "03"→"04" and "03"→"01" fail, while "03"→"03" and
        ' "01"→"02" pass. The first failing row shows its 1-based number and ends the check. Rows
        ' rejected by spreadToTypeFromYs are skipped rather than treated as failures.
        Dim i As Integer
        Dim cvR As New convRecord

        ysSpreadCheck = False

        For i = 0 To Me.sprYs.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            If spreadToTypeFromYs(i, cvR) Then
                If (Trim(cvR.oHCode) = "03" Or Trim(cvR.oHCode) = "04") Or (Trim(cvR.nHCode) = "03" Or Trim(cvR.nHCode) = "04") Then
                    If Trim(cvR.oHCode) <> Trim(cvR.nHCode) Then
                        Msg((i + 1) & "번째줄 `" & clsCalcModule.hCodeNameSeek(cvR.oHCode) & "`를(을) `" & clsCalcModule.hCodeNameSeek(cvR.nHCode) & "`로 변환할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Function
                    End If
                End If
            End If
        Next

        ysSpreadCheck = True

    End Function

    Private Sub codeConvStart(ByVal convGubun As String, ByVal dataGubun As String, ByVal sSaup As String, ByVal sWeibgu As String,
                              ByVal Symd As String, ByVal Eymd As String, ByVal sChart As String, Optional ByVal tHanbang As Boolean = False)
        Dim d As String
        Dim jsDbName As String = ""
        Dim jsyJsTbl As String
        Dim jsyJyTbl As String = ""
        Dim jsyJiTbl As String = ""
        Dim jsyChTbl As String = ""
        Dim jsyLaTbl As String = ""
        Dim InitJsYMD As String = ""
        Dim InitbkJyYMD As String = ""
        Dim codeConved As Boolean = False
        Dim JunGubun As String = ""
        Dim nYear As Integer
        Dim nMonth As Integer

        ' The check runs once up front on the non-"2" path, so a bad row aborts before any month
        ' is changed.
        If Trim(convGubun) <> "2" Then
            If ysSpreadCheck() = False Then Exit Sub
        End If

        ' d holds yyyyMM of the current month; the loop compares it as a string against Eymd's
        ' month.
        d = Strings.Left(Symd, 6)
        Do While Strings.Left(d, 6) <= Strings.Left(Eymd, 6)
            Dim DbGubun As Boolean
            nYear = CInt(myVal(Strings.Left(d, 4)))
            nMonth = CInt(myVal(Mid(d, 5, 2)))
            ' With Setup4 "Y" and dataGubun "2", the cjy table is used (and cjs when JungmyungPrt
            ' is "Y"), and the ji, ch and la names stay empty. Otherwise js and jy are used plus
            ' ch and la, with ji only when sWeibgu is "1" and Setup204 is "Y".
            If UCase(Trim(WSREC.Setup4)) = "Y" And Trim(dataGubun) = "2" Then
                jsDbName = "js" & Strings.Left(d, 6)
                If UCase(WSREC.JungmyungPrt) = "Y" Then jsDbName = "cjs" & Strings.Left(d, 6)
                jsyJyTbl = "cjy" & Strings.Left(d, 6)
            Else
                jsDbName = "js" & Strings.Left(d, 6)
                jsyJyTbl = "jy" & Strings.Left(d, 6)
                If (Trim(sWeibgu) = "1" And UCase(WSREC.Setup204) = "Y") Then      '인사기록관리 사용함으로 되었을경우 20210122
                    jsyJiTbl = "ji" & Strings.Left(d, 6)
                End If
                jsyChTbl = "ch" & Strings.Left(d, 6)
                jsyLaTbl = "la" & Strings.Left(d, 6)
            End If
            ' jsyJsTbl names the database holding the month tables: JinryoDir, or MisDir when
            ' tHanbang, followed by the business code.
            jsyJsTbl = WSREC.JinryoDir & sSaup
            If tHanbang = True Then jsyJsTbl = WSREC.MisDir & sSaup
            ' JunGubun is passed to TableExist: "jinryo" or "chung", prefixed with "h" when
            ' tHanbang.
            JunGubun = "jinryo"
            If UCase(Trim(WSREC.Setup4)) = "Y" And Trim(dataGubun) = "2" Then JunGubun = "chung"
            If tHanbang = True Then
                JunGubun = "h" & JunGubun
            End If
            ' A month is processed only when both its js table and its jy table exist; other
            ' months are skipped silently, even on the sprSk path, which never uses jsyJyTbl.
            If TableExist(myCon, JunGubun, jsyJsTbl, jsDbName, False) = True Then
                If TableExist(myCon, JunGubun, jsyJsTbl, jsyJyTbl, False) = True Then
                    ' Clamps the month to the requested range. For example, Symd on day 15 and
                    ' Eymd on day 10 two months later gives 15..last day, 01..last day, then
                    ' 01..10. When both dates fall in one month, the range is exactly Symd..Eymd.
                    If Strings.Left(d, 6) = Strings.Left(Symd, 6) Then
                        InitJsYMD = Symd
                        If Strings.Left(d, 6) = Strings.Left(Eymd, 6) Then
                            InitbkJyYMD = Eymd
                        Else
                            InitbkJyYMD = Strings.Left(d, 6) & Date.DaysInMonth(nYear, nMonth)
                        End If
                    Else
                        If Strings.Left(d, 6) = Strings.Left(Eymd, 6) Then
                            InitJsYMD = Strings.Left(d, 6) & "01"
                            InitbkJyYMD = Eymd
                        Else
                            InitJsYMD = Strings.Left(d, 6) & "01"
                            InitbkJyYMD = Strings.Left(d, 6) & Date.DaysInMonth(nYear, nMonth)
                        End If
                    End If
                    ' DbGubun is reset each month and passed by reference through the lambda, so
                    ' after Transaction returns it tells whether that month changed rows.
                    ' codeConved stays True once any month has.
                    DbGubun = False
                    Select Case Trim(convGubun)
                        Case "2"
                            lblInfor.Text = Format$(nYear, "0000") & "년 " & Format$(nMonth, "00") & "월 상병코드 변환... "
                            ' The arguments cross by position: jsyJsTbl fills skCodeConv's dbName
                            ' and jsDbName fills its jsTbl.
                            Call Transaction(myCon, Sub() skCodeConv(dataGubun, jsyJsTbl, jsDbName, sSaup, sWeibgu, InitJsYMD, InitbkJyYMD, sChart, tHanbang, DbGubun))
                            If DbGubun = True Then codeConved = True
                        Case Else
                            lblInfor.Text = Format$(nYear, "0000") & "년 " & Format$(nMonth, "00") & "월 약수가코드 변환... "
                            Call Transaction(myCon, Sub() ysCodeConv(dataGubun, jsyJsTbl, jsyJyTbl, jsyJiTbl, jsyChTbl, jsyLaTbl, sSaup, sWeibgu, InitJsYMD, InitbkJyYMD, sChart, tHanbang, DbGubun))
                            If DbGubun = True Then codeConved = True
                    End Select
                End If
            End If
            ' December rolls over to January of the next year. d is rebuilt as zero-padded yyyyMM
            ' so the loop's string comparison stays valid.
            nMonth = nMonth + 1
            If nMonth > 12 Then
                nYear = nYear + 1
                nMonth = 1
            End If
            d = Format$(nYear, "0000") & Format$(nMonth, "00")
        Loop

        ' No message appears when nothing matched in any month.
        If codeConved = True Then Msg("변환이 완료되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    ''' <summary>
    ''' For each filled sprSk row, selects jsTbl rows in dbName that carry the old code within the
    ''' business code, sWeibgu and the Fymd..Lymd range, plus the optional chart, subject and
    ''' sanghae filters. It then updates each match and its row in the chart's history table.
    ''' converted turns True on the first match and is never reset, so the result is True if any row
    ''' was updated.
    ''' </summary>
    Private Function skCodeConv(ByVal dataGubun As String, ByVal dbName As String, ByVal jsTbl As String, ByVal sSaup As String, ByVal sWeibgu As String,
        ByVal Fymd As String, ByVal Lymd As String, ByVal sChart As String, Optional ByVal tHanbang As Boolean = False, Optional ByRef monthConved As Boolean = False) As Boolean
        Dim stmt As String
        Dim convR As New convRecord
        Dim i As Integer
        Dim converted As Boolean = False
        Dim recCNT As Integer
        Dim jsRCNT As Integer

        Dim Chart As String
        Dim Yuhyung As String
        Dim Jinchal As String
        Dim sYMD As String
        Dim Dup As Integer
        Dim ilyungTbl As String

        For i = 0 To Me.sprSk.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            Application.DoEvents()
            If spreadToTypeFromSk(i, convR) Then
                stmt = " SELECT * FROM " & jsTbl & " "
                stmt = stmt & " WHERE js_saup = '" & SqlText(sSaup) & "' "
                stmt = stmt & " AND js_weibgu = '" & SqlText(sWeibgu) & "' "
                If Trim(sChart) <> "" Then
                    stmt = stmt & " AND js_chart = '" & SqlText(sChart) & "' "
                End If
                stmt = stmt & " AND js_skcode = '" & SqlText(convR.oCode) & "' "
                ' A blank oKwamok or oSangHae leaves that column unfiltered, so the grid row
                ' matches any value there.
                If Trim(convR.oKwamok) <> "" Then
                    stmt = stmt & " AND js_kwamok = '" & SqlText(convR.oKwamok) & "' "
                End If

                If convR.oSangHae <> "" Then
                    stmt = stmt & String.Format(" AND js_sanghae = '{0}'", SqlText(convR.oSangHae))
                End If

                stmt = stmt & " AND js_ymd >= '" & SqlText(Fymd) & "' "
                stmt = stmt & " AND js_ymd <= '" & SqlText(Lymd) & "' "

                Dim dt As DataTable = My_SELECT(myCon, stmt, dbName)
                ' No matches for this grid row, so it jumps straight to the next one.
                If dt.Rows.Count = 0 Then
                    dt.Dispose()
                    dt = Nothing
                    GoTo NXT_R
                End If

                ' The progress bar restarts for each grid row.
                Me.Bar.Value = 0
                jsRCNT = 0
                recCNT = dt.Rows.Count

                For Each dr As DataRow In dt.Rows
                    Application.DoEvents()
                    jsRCNT = jsRCNT + 1
                    converted = True
                    Chart = Trim(dr("js_chart") & "")
                    Yuhyung = Trim(dr("js_yuhyung") & "")
                    Jinchal = Trim(dr("js_jinchal") & "")
                    sYMD = Trim(dr("js_ymd") & "")
                    ' These columns plus js_dup form the UPDATE's WHERE clause, so the update
                    ' targets the selected row by its own values rather than only by the old code.
                    Dup = dr("js_dup")
                    ' The history table name depends on the chart and tHanbang, so it is looked up
                    ' for every row.
                    ilyungTbl = HistoryTableNameSeek(Chart, tHanbang)

                    ' convR is filled once per grid row, so a blank new name is looked up only for
                    ' the first match. The lookup takes the hsk or sk entry for nCode with the
                    ' latest sk_ymd not after that row's date, and reuses it for the remaining
                    ' rows.
                    If convR.nName = "" Then
                        convR.nName = SkData.GetModel(If(tHanbang, "hsk", "sk"), "sk_kormyung", String.Format("AND sk_code = '{0}' AND sk_ymd <= '{1}' ORDER BY sk_ymd DESC ", SqlText(convR.nCode), SqlText(sYMD))).kormyung
                    End If

                    'js Table Update
                    stmt = " UPDATE " & jsTbl & " SET "
                    ' Subject and sanghae are written only when they differ. Each optional
                    ' assignment ends with a comma because js_skcode always follows.
                    If Trim(convR.oKwamok) <> Trim(convR.nKwamok) Then
                        stmt = stmt & " js_kwamok = '" & SqlText(convR.nKwamok) & "', "
                    End If
                    If convR.oSangHae <> convR.nSangHae Then
                        stmt = stmt & String.Format(" js_sanghae = '{0}', ", SqlText(convR.nSangHae))
                    End If
                    stmt = stmt & " js_skcode = '" & SqlText(convR.nCode) & "', "
                    stmt = stmt & " js_etc4 = '" & SqlText(convR.nName) & "' "
                    stmt = stmt & " WHERE js_saup = '" & SqlText(sSaup) & "' "
                    stmt = stmt & " AND js_weibgu = '" & SqlText(sWeibgu) & "' "
                    stmt = stmt & " AND js_chart = '" & SqlText(Chart) & "' "
                    stmt = stmt & " AND js_yuhyung = '" & SqlText(Yuhyung) & "' "
                    stmt = stmt & " AND js_jinchal = '" & SqlText(Jinchal) & "' "
                    stmt = stmt & " AND js_ymd = '" & SqlText(sYMD) & "' "
                    stmt = stmt & " AND js_dup = " & Dup & " "
                    My_EXECUTE(myCon, stmt, dbName)

                    'ilyung Table Update
                    stmt = " UPDATE " & ilyungTbl & " SET "
                    ' Uses the same conditional pattern as the js update, mapped to dd_chongto and
                    ' dd_gupyeo.
                    If Trim(convR.oKwamok) <> Trim(convR.nKwamok) Then
                        stmt = stmt & " dd_chongto = '" & SqlText(convR.nKwamok) & "', "
                    End If
                    If convR.oSangHae <> convR.nSangHae Then
                        stmt = stmt & String.Format(" dd_gupyeo = '{0}', ", SqlText(convR.nSangHae))
                    End If
                    stmt = stmt & " dd_code = '" & SqlText(convR.nCode) & "', "
                    stmt = stmt & " dd_myung = '" & SqlText(convR.nName) & "' "
                    stmt = stmt & " WHERE dd_saup = '" & SqlText(sSaup) & "' "
                    stmt = stmt & " AND dd_weibgu = '" & SqlText(sWeibgu) & "' "
                    stmt = stmt & " AND dd_chart = '" & SqlText(Chart) & "' "
                    stmt = stmt & " AND dd_yuhyung = '" & SqlText(Yuhyung) & "' "
                    stmt = stmt & " AND dd_jinchal = '" & SqlText(Jinchal) & "' "
                    stmt = stmt & " AND dd_ymd = '" & SqlText(sYMD) & "' "
                    ' The history row must still carry the old code, so history rows with other
                    ' codes on the same date and chart are left alone.
                    stmt = stmt & " AND dd_code = '" & SqlText(convR.oCode) & "' "
                    ' The history update runs against WSREC.DBDir, not dbName.
                    My_EXECUTE(myCon, stmt, WSREC.DBDir)

                    lblInfo.Text = Trim(convR.oCode) & ":" & Trim(sYMD) & " => " & Trim(convR.nCode) & ":" & Trim(sYMD)
                    ' Shows the percentage of this grid row's matches done; for example, 3 of 4
                    ' rows gives 75.
                    Me.Bar.Value = jsRCNT / recCNT * 100
                    Me.Bar.Text = Me.Bar.Value & " %"

                Next
                dt.Dispose()
                dt = Nothing
            End If
NXT_R:
        Next

        ' Returned through the ByRef argument so the Transaction lambda can pass it back to
        ' codeConvStart.
        monthConved = converted

        skCodeConv = converted

    End Function

    ''' <summary>
    ''' Copies one sprYs row into cvR, reading cells by column header name. The _전 columns feed the
    ''' o fields and the _후 columns the n fields.
    ''' </summary>
    Private Function spreadToTypeFromYs(ByVal Row As Integer, ByRef cvR As convRecord) As Boolean
        Dim nR As Integer

        '-------------------
        nR = Row
        '-------------------
        cvR.Initialize()

        Dim GetColumnText As Func(Of String, String) = Function(cName As String) sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns(cName).Index).Text

        ' Codes pass through NumFormat, and several fields keep only a leading slice of the cell
        ' text (1, 2 or 5 characters).
        cvR.oCode = NumFormat(Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("구코드").Index).Text))
        cvR.oName = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("약수가명칭_전").Index).Text)
        cvR.oGu = Strings.Left(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("G_전").Index).Text, 1)
        cvR.oYewe = Strings.Left(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("예_전").Index).Text, 2)
        cvR.oIlto = 0
        ' When the 일투 cell text is not numeric, the value stays 0.
        If IsNumeric(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("일투_전").Index).Text) Then
            cvR.oIlto = sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("일투_전").Index).Text
        End If
        cvR.odpCode = Strings.Left(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("위탁기관_전").Index).Text, 5)
        cvR.oHCode = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("항_전").Index).Text)
        cvR.oMCode = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("목_전").Index).Text)
        cvR.oYakgu = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("약구_전").Index).Text)
        cvR.oGasan = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("가산_전").Index).Text)
        cvR.oGiwang = GetColumnText("타상병_전")

        cvR.nCode = NumFormat(Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("신코드").Index).Text))
        cvR.nName = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("약수가명칭_후").Index).Text)
        cvR.nGu = Strings.Left(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("G_후").Index).Text, 1)
        cvR.nYewe = Strings.Left(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("예_후").Index).Text, 2)
        cvR.nIlto = 0
        If IsNumeric(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("일투_후").Index).Text) Then
            cvR.nIlto = sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("일투_후").Index).Text
        End If
        cvR.ndpCode = Strings.Left(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("위탁기관_후").Index).Text, 5)
        cvR.nHCode = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("항_후").Index).Text)
        cvR.nMCode = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("목_후").Index).Text)
        cvR.nYakgu = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("약구_후").Index).Text)
        cvR.nGasan = Trim(sprYs.ActiveSheet.Cells(nR, sprYs.ActiveSheet.Columns("가산_후").Index).Text)
        cvR.nGiwang = GetColumnText("타상병_후")

        ' ndpYoyangkiho is looked up only when an after-conversion 위탁기관 code is present.
        If Trim(cvR.ndpCode) <> "" Then
            cvR.ndpYoyangkiho = dpYoyangkihoSeek("01", cvR.ndpCode)
        End If

        ' A row with both codes blank counts as empty and returns False without a message. A row
        ' with only one code blank shows a message with its 1-based row number. Either way, the
        ' caller skips the row.
        If cvR.oCode = "" And cvR.nCode = "" Then
            spreadToTypeFromYs = False
            Exit Function
        End If

        If Trim(cvR.oCode) = "" Then
            Msg((nR + 1) & "번째 줄의 변환전 코드를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            spreadToTypeFromYs = False
            Exit Function
        End If

        If Trim(cvR.nCode) = "" Then
            Msg((nR + 1) & "번째 줄의 변환후 코드를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            spreadToTypeFromYs = False
            Exit Function
        End If

        spreadToTypeFromYs = True

    End Function

    ''' <summary>
    ''' Reads one sprSk row the same way; the subject keeps two characters and the sanghae one
    ''' trimmed character, matching the filters and SET clauses built in skCodeConv.
    ''' </summary>
    Private Function spreadToTypeFromSk(ByVal Row As Integer, ByRef cvR As convRecord) As Boolean
        Dim nR As Integer

        '-------------------
        nR = Row
        '-------------------

        cvR.Initialize()

        With sprSk.ActiveSheet
            cvR.oCode = Trim(.Cells(nR, .Columns("구코드").Index).Text)
            cvR.oName = Trim(.Cells(nR, .Columns("상병명칭_전").Index).Text)
            cvR.oKwamok = Strings.Left(.Cells(nR, .Columns("과목_전").Index).Text, 2)
            cvR.oSangHae = Trim(Strings.Left(.Cells(nR, .Columns("상_전").Index).Text, 1))

            cvR.nCode = Trim(.Cells(nR, .Columns("신코드").Index).Text)
            cvR.nName = Trim(.Cells(nR, .Columns("상병명칭_후").Index).Text)
            cvR.nKwamok = Strings.Left(.Cells(nR, .Columns("과목_후").Index).Text, 2)
            cvR.nSangHae = Trim(Strings.Left(.Cells(nR, .Columns("상_후").Index).Text, 1))
        End With

        ' Applies the same empty-row and missing-code rules as spreadToTypeFromYs.
        If cvR.oCode = "" And cvR.nCode = "" Then
            spreadToTypeFromSk = False
            Exit Function
        End If

        If Trim(cvR.oCode) = "" Then
            Msg((nR + 1) & "번째 줄의 변환전 코드를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            spreadToTypeFromSk = False
            Exit Function
        End If

        If Trim(cvR.nCode) = "" Then
            Msg((nR + 1) & "번째 줄의 변환후 코드를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
            spreadToTypeFromSk = False
            Exit Function
        End If

        spreadToTypeFromSk = True


    End Function


End Class
