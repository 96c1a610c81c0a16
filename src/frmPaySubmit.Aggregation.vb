' Aggregates payadded amount records for one business and date range into a submission list.
' DataCountE writes blank setup entries from the labels, asks for confirmation, reads the form
' into a PaySList through PaySListRead and refuses a year/chasu that paysListSeek already finds.
' It then calls AddedListLoad with Gubun "0", which only previews the rows in sprPaySubmit1 and
' fills the count and total labels. With Gubun "1", AddedListLoad instead saves each qualifying
' row into paysubmit under the list found by PayListMakeRead, then updates that payslist header.
' Both modes rely on the fixed layout of cmbSaup.Text and on the chkBoHeom, chkNotBigup and
' IncludeRegionalCheck boxes.
Imports pelnodexCalculateStructure.strChungGu
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.PayAdded
Imports pelnodexModels.Setup
Imports pelnodexRefInterface.iReceipt
Imports DevComponents.DotNetBar
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub DataCountE()
        Dim PSL As PaySList
        Dim tmpSql As String
        Dim TempString1 As String
        Dim TempData2 As String
        Dim TempData1 As String
        Dim MsgBoxString As String

        PSL = New PaySList
        ' PSL.Saup is characters 27–28 of the combo text and TempString1 its last two characters,
        ' so both depend on the combo text keeping a fixed layout.
        PSL.Saup = Mid(cmbSaup.Text, 27, 2)
        TempString1 = Strings.Right(cmbSaup.Text, 2)
        lblError.Text = ""

        ' The first 12 characters and characters 16–23 of the combo, reduced by NumericConcat,
        ' become the SaupNO and YoyangNO filters that AddedListLoad matches against pa_etc2 and
        ' pa_etc3.
        TempData1 = NumericConcat(Strings.Left(cmbSaup.Text, 12))
        TempData2 = NumericConcat(Mid(cmbSaup.Text, 16, 8))
        ' Setup entries 028, 029 and 030 are written from the labels only when the matching
        ' kSetup6/7/8 value is blank, so a stored value is never overwritten here.
        If Trim(WKSREC(PSL.Saup).kSetup6) = "" Then
            tmpSql = " UPDATE setup SET "
            tmpSql = tmpSql & " su_value = '" & MySqlHelper.EscapeString(lblBuseo.Text) & "' "
            tmpSql = tmpSql & " WHERE su_kwamok = '" & MySqlHelper.EscapeString(TempString1) & "' "
            tmpSql = tmpSql & " AND su_no = '028' "
            My_EXECUTE((myCon), tmpSql, WSREC.DBDir)
        End If
        If Trim(WKSREC(PSL.Saup).kSetup7) = "" Then
            tmpSql = " UPDATE setup SET "
            tmpSql = tmpSql & " su_value = '" & MySqlHelper.EscapeString(lblDamdang.Text) & "' "
            tmpSql = tmpSql & " WHERE su_kwamok = '" & MySqlHelper.EscapeString(TempString1) & "' "
            tmpSql = tmpSql & " AND su_no = '029' "
            My_EXECUTE((myCon), tmpSql, WSREC.DBDir)
        End If
        If Trim(WKSREC(PSL.Saup).kSetup8) = "" Then
            tmpSql = " UPDATE setup SET "
            tmpSql = tmpSql & " su_value = '" & MySqlHelper.EscapeString(lblDamdangTel.Text) & "' "
            tmpSql = tmpSql & " WHERE su_kwamok = '" & MySqlHelper.EscapeString(TempString1) & "' "
            tmpSql = tmpSql & " AND su_no = '030' "
            My_EXECUTE((myCon), tmpSql, WSREC.DBDir)
        End If
        SaupLoad((TempString1))

        If IncludeRegionalCheck.Checked Then
            MsgBoxString = "지역가입자를 포함하여 집계가 됩니다." & vbCrLf & vbCrLf & "계속 하시겠습니까?"
        Else
            MsgBoxString = "지역가입자를 포함하지 않고 집계됩니다." & vbCrLf & "지역가입자의 소득공제자료를 요청할수도 있습니다." & vbCrLf & vbCrLf & "계속 하시겠습니까?"
        End If
        ' The separator after the area code is expected at position 4, or at position 3 for
        ' numbers starting with "02"; for example "031)123-4567" has ")" at position 4 and
        ' triggers the warning. This is only a warning and processing continues.
        If (Strings.Left(lblDamdangTel.Text, 2) <> "02" And Not IsNumeric(Mid(lblDamdangTel.Text, 4, 1)) And (Mid(lblDamdangTel.Text, 4, 1) <> "-")) Or
           (Strings.Left(lblDamdangTel.Text, 2) = "02" And Not IsNumeric(Mid(lblDamdangTel.Text, 3, 1)) And (Mid(lblDamdangTel.Text, 3, 1) <> "-")) Then
            Msg("전화번호와 지역번호를 구분하는 기호는 '-'로만 사용할 수 있습니다.", MessageBoxButtons.OK, 1, "")
        End If

        ' Answering No stops before anything is aggregated, but the setup updates above have
        ' already been executed.
        If Msg(MsgBoxString, MessageBoxButtons.YesNo, 1, "") = System.Windows.Forms.DialogResult.No Then Exit Sub
        If SubmitChange Then
            lblReTotal.Visible = False
            SubmitChange = False
        End If
        ' PaySListRead returns False only when the start date is after the end date, and it shows
        ' its own message, so nothing further happens in that case. Buttons stay disabled from
        ' here until the duplicate exit or the end of loading.
        If PaySListRead(PSL) Then
            ButtonsEnabled(False, ("0"))
            ' An existing payslist row for the same year, chasu, business number and yoyangkiho
            ' blocks aggregation.
            If paysListSeek(PSL) Then
                Msg((PSL.Yy) & "년 " & PSL.Chasu & "차수는 이미 존재합니다.!!" & vbCrLf & vbCrLf & "이전차수를 삭제 후 집계하시거나 다른 차수로 집계하십시오.!!", MessageBoxButtons.OK, 1, "")
                ButtonsEnabled(True, ("0"))
                Exit Sub
            End If
            panelmain.Enabled = False

            ' Gubun "0" makes AddedListLoad fill the grid and labels without writing to paysubmit
            ' or payslist.
            Call AddedListLoad((PSL.Symd), (PSL.Eymd), (""),
                               TempData1, TempData2,
                               PSL.notBigup,
                               "0"
                               )

            ErrCount()
            ErrPan.Enabled = True

            ButtonsEnabled(True, ("0"))

            panelmain.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the form into psl. Non-numeric ilyun falls back to 1 and non-numeric totals fall back
    ''' to 0, while Chasu and AddChasu take only the first character of their combos. Dates are
    ''' formatted as yyyyMMdd, so the plain string comparison below orders them chronologically:
    ''' "20240105" &gt; "20231231". Returns True unless the start date is later than the end date.
    ''' </summary>
    Private Function PaySListRead(ByRef psl As PaySList) As Boolean
        PaySListRead = False
        psl.No = 0
        psl.Saup = Mid(cmbSaup.Text, 27, 2)
        psl.Yy = Strings.Left(YearSelector.Text, 4)
        psl.Chasu = Strings.Left(cmbChasu.Text, 1)
        If IsNumeric(txtChasuIlyun.Text) Then
            psl.ChasuIlyun = CInt(txtChasuIlyun.Text)
        Else
            psl.ChasuIlyun = 1
        End If
        psl.AddChasu = Strings.Left(cmbAddChasu.Text, 1)
        psl.SaupNO = NumericConcat(Trim(lblSaupNO.Text))
        psl.Yoyangkiho = NumericConcat(Trim(lblYoyangKiho.Text))
        psl.Sangho = (Trim(lblSangho.Text))
        psl.Daepyo = (Trim(RepresentativeBox.Text))
        psl.Tel = (Trim(PhoneBox.Text))
        psl.Ymd = Format((PaymentDatePicker.Value), ("yyyyMMdd"))
        psl.Buseo = Trim(lblBuseo.Text)
        psl.Damdang = Trim(lblDamdang.Text)
        psl.DamdangTel = Trim(lblDamdangTel.Text)
        psl.Symd = Format((StartDatePicker.Value), ("yyyyMMdd"))
        psl.Eymd = Format((EndDatePicker.Value), ("yyyyMMdd"))
        If IsNumeric(lblGunsu.Text) Then
            psl.Gunsu = CDbl(lblGunsu.Text)
        Else
            psl.Gunsu = 0.0#
        End If
        If IsNumeric(lblSunap.Text) Then
            psl.Sunap = CDbl(lblSunap.Text)
        Else
            psl.Sunap = 0.0#
        End If
        ' Jaryo is 1 or 2 as a number, while Jiyeok and notBigup are "1"/"0" strings.
        ' AddedListLoad later stores these values into psl_jaryo, psl_jiyeok and psl_etc1.
        If chkBoHeom.Checked Then
            psl.Jaryo = 1
        Else
            psl.Jaryo = 2
        End If
        If IncludeRegionalCheck.Checked Then
            psl.Jiyeok = "1"
        Else
            psl.Jiyeok = "0"
        End If
        If chkNotBigup.Checked Then
            psl.notBigup = "1"
        Else
            psl.notBigup = "0"
        End If
        If IsNumeric(lblBigupChong.Text) Then
            psl.BigupChong = CDbl(lblBigupChong.Text)
        Else
            psl.BigupChong = 0.0#
        End If
        If Trim(psl.Symd) > Trim(psl.Eymd) Then
            MsgBox("시작일자가 종료일자보다 큽니다.!!", MsgBoxStyle.Information, "예시상사")
            Exit Function
        End If

        PaySListRead = True

    End Function

    ''' <summary>
    ''' On a match, psl.No is set to the first row's psl_no and the function returns True. With no
    ''' match, No keeps the 0 set by PaySListRead.
    ''' </summary>
    Private Function paysListSeek(ByRef psl As PaySList) As Boolean

        '급여지급관리에서 불러온 정보를 이용하여 급여 지급 기본테이블에 있는지?를 검색

        Dim SwOk As Boolean
        Dim Dt2 As DataTable, TmpSql As String

        SwOk = False
        '초기 데이타 불러오기
        Dt2 = Nothing
        TmpSql = ""
        TmpSql = " SELECT psl_no FROM payslist "
        TmpSql = TmpSql & " WHERE psl_year = '" & MySqlHelper.EscapeString(psl.Yy) & "' "
        TmpSql = TmpSql & " AND psl_chasu = '" & MySqlHelper.EscapeString(psl.Chasu) & "' "
        TmpSql = TmpSql & " AND psl_saupno = '" & MySqlHelper.EscapeString(psl.SaupNO) & "' "
        TmpSql = TmpSql & " AND psl_yoyangkiho = '" & MySqlHelper.EscapeString(psl.Yoyangkiho) & "' "
        Dt2 = My_SELECT((myCon), (TmpSql), WSREC.DBDir)
        If Dt2.Rows.Count = 0 Then
        Else
            psl.No = CLng(Dt2.Rows(0).Item("psl_no"))
            SwOk = True
        End If
        Dt2.Dispose()
        Dt2 = Nothing

        Return SwOk

    End Function

    ''' <summary>
    ''' Two modes, chosen by Gubun. "0" previews the rows and sets the labels. Any other value runs
    ''' the else branches, which save rows and update payslist with totals for MakePsl.No.
    ''' </summary>
    Private Sub AddedListLoad(ByVal Symd As String,
                              ByVal Eymd As String,
                              ByVal AddChasu As String,
                              ByVal SaupNO As String,
                              ByVal YoyangNO As String,
                              Optional ByVal notBigup As String = "",
                              Optional ByVal Gubun As String = "")
        Dim Dt1 As DataTable = Nothing
        Dim TmpSql As String = ""
        Dim mRow As Integer
        Dim sCnt As Integer
        Dim tPoint As Integer
        Dim tGunsu As Integer
        Dim tYmd As String
        Dim tChart As String
        Dim tSuname As String
        Dim tJumin As String
        Dim tSunap As Double
        Dim tBigup As Double
        Dim Tjiyeok As String
        Dim sSymd As String = ""
        Dim sEymd As String = ""
        Dim SaveSql As String
        Dim SbCHK As String = ""
        Dim TotSunap As Double = 0
        Dim TotBigup As Double = 0
        Dim tIlyun As Double = 0
        Dim PSL As PaySList
        Dim MakePsl As psList

        PSL = New PaySList
        MakePsl = New psList

        ' Only in preview mode is sprPaySList1 emptied and SbCHK read from chkJumin. In other
        ' modes SbCHK stays blank, so the pa_etc4 = '' filter always applies.
        If Gubun = "0" Then
            sprPaySList1.Sheets(0).RowCount = 0
            SbCHK = chkJumin.CheckValue
        End If
        Bar1.Value = 0

        ' Rows are grouped by date and chart and their amounts summed. Under MySQL's loose GROUP
        ' BY, pa_no, name, jumin, jiyeok and enctype come from one row of each group. Source rows
        ' with both amounts zero are excluded.
        TmpSql = " SELECT pa_no, pa_ymd, pa_chart, pa_suname, " & Decryptsql("pa_jumin", "pa_jumin") &
                 ", SUM(pa_sunap) AS sunap1, SUM(pa_bigup) AS bigup1, pa_jiyeok, pa_enctype "
        TmpSql = TmpSql & " FROM payadded "
        TmpSql = TmpSql & " WHERE pa_etc2 = '" & MySqlHelper.EscapeString(SaupNO) & "' "
        TmpSql = TmpSql & " AND pa_etc3 = '" & MySqlHelper.EscapeString(YoyangNO) & "' "
        TmpSql = TmpSql & " AND pa_ymd >= '" & MySqlHelper.EscapeString(Symd) & "' "
        TmpSql = TmpSql & " AND pa_ymd <= '" & MySqlHelper.EscapeString(Eymd) & "' "
        TmpSql = TmpSql & " AND NOT ( pa_sunap = 0 AND pa_bigup = 0 ) "
        If Trim(SbCHK) <> "Y" Then TmpSql = TmpSql & " AND pa_etc4 = '' "

        If IncludeRegionalCheck.Checked = False Then
            TmpSql = TmpSql & " AND pa_jiyeok <> '1' "
        End If
        ' This row-level filter runs before grouping and drops rows with zero sunap but nonzero
        ' bigup.
        If Trim(notBigup) = "1" Then
            TmpSql = TmpSql & " AND NOT(pa_sunap = 0 AND pa_bigup <> 0 ) "
        End If
        TmpSql = TmpSql & " GROUP BY pa_ymd, pa_chart "
        TmpSql = TmpSql & " ORDER BY pa_ymd ASC, pa_chart ASC "
        Dt1 = My_SELECT(myCon, TmpSql, WSREC.DBDir)
        ' When no rows match, the method exits without touching the labels or payslist, so a
        ' preview leaves the previous totals on screen.
        If Dt1.Rows.Count = 0 Then
            Dt1.Dispose()
            Dt1 = Nothing
            Exit Sub
        End If

        sCnt = 0
        tPoint = 0
        ' Save mode re-reads the form and lets PayListMakeRead fill MakePsl. MakePsl.No becomes
        ' ps_pslno and the key of the final payslist update. The PaySListRead result is not
        ' checked here.
        If Gubun = "1" Then
            PaySListRead(PSL)
            PayListMakeRead(PSL.Saup, PSL.SaupNO, PSL.Yoyangkiho, PSL.Yy, PSL.Chasu, PSL.ChasuIlyun, PSL.AddChasu,
                            MakePsl)
        End If
        With sprPaySubmit1.Sheets(0)
            mRow = Dt1.Rows.Count
            ' RowCount starts at the query row count and drops by one for each skipped row, while
            ' tPoint advances only on written rows, so the grid ends with exactly the written
            ' rows.
            .RowCount = mRow
            For Each nrow As DataRow In Dt1.Rows
                Bar1.Visible = True
                Application.DoEvents()
                sCnt += 1
                Dim tNO As Integer = CInt(nrow.Item("pa_no"))
                tYmd = Trim(nrow.Item("pa_ymd") & "")         '지급일자
                tChart = Trim(nrow.Item("pa_chart") & "")     '차트번호
                tSuname = Trim(nrow.Item("pa_suname") & "")  '수진자명
                tJumin = DecryptValue(Trim(nrow.Item("pa_jumin") & ""), Trim(nrow.Item("pa_enctype") & ""))     '주민번호
                tSunap = CDbl(nrow.Item("sunap1"))  '급여금
                tBigup = CDbl(nrow.Item("bigup1"))  '본인부담금
                Tjiyeok = nrow.Item("pa_jiyeok")
                ' Sums are zeroed only when both are negative; a single negative sum is kept.
                If tSunap < 0 And tBigup < 0 Then
                    tSunap = 0
                    tBigup = 0
                End If
                ' Dates from 20081001 onward and jiyeok "2" rows always qualify. Earlier rows
                ' qualify when chkBoHeom is checked, or when bigup is positive and jiyeok is not
                ' "2". For example, 20080915 with bigup 0 and chkBoHeom off is skipped.
                If (tYmd < "20081001" And Not chkBoHeom.Checked And tBigup > 0 And Tjiyeok <> "2") Or
                   (tYmd < "20081001" And chkBoHeom.Checked) Or
                   (tYmd >= "20081001") Or
                   (Tjiyeok = "2") Then
                    tGunsu += 1
                    If Gubun = "0" Then
                        .Cells(tPoint, 0).Value = Format(Val(tYmd), "0000-00-00")  '지급일자
                        .Cells(tPoint, 1).Value = tChart     '차트번호
                        .Cells(tPoint, 2).Value = tSuname     '수급자명
                        ' The seventh jumin character picks the suffix, odd for 남 and even for 여.
                        ' A shorter or non-digit value leaves the cell empty.
                        Select Case Mid(tJumin, 7, 1)
                            Case "1", "3", "5", "7", "9"
                                .Cells(tPoint, 3).Value = Strings.Left(tJumin, 6) & "/남"
                            Case "2", "4", "6", "8", "0"
                                .Cells(tPoint, 3).Value = Strings.Left(tJumin, 6) & "/여"
                        End Select
                        ' Column 4 shows ○ for "1", blank for "0" and △ for any other value.
                        If Trim(nrow.Item("pa_jiyeok")) = "1" Then
                            .Cells(tPoint, 4).Value = "○"
                        ElseIf Trim(nrow.Item("pa_jiyeok")) = "0" Then
                            .Cells(tPoint, 4).Value = ""
                        Else
                            .Cells(tPoint, 4).Value = "△"
                        End If

                        ' For earlier non-"2" rows, sunap 10000 and bigup 3000 add 13000 to
                        ' TotSunap when chkBoHeom is checked. Otherwise the row adds 3000 and
                        ' shows 0 as sunap. TotBigup is not increased in this branch.
                        If tYmd < "20081001" And Tjiyeok <> "2" Then
                            If chkBoHeom.Checked Then
                                .Cells(tPoint, 5).Value = Format(Val(tSunap), "#,###")   '급여금
                                .Cells(tPoint, 6).Value = Format(Val(tBigup), "#,###")   '본인부담금
                                TotSunap = TotSunap + tSunap + tBigup
                            Else
                                .Cells(tPoint, 5).Value = 0
                                .Cells(tPoint, 6).Value = tBigup
                                TotSunap = TotSunap + tBigup
                            End If
                        Else
                            .Cells(tPoint, 5).Value = Format(Val(tSunap), "#,###")   '급여금
                            .Cells(tPoint, 6).Value = Format(Val(tBigup), "#,###")   '본인부담금
                            TotSunap = TotSunap + tSunap + tBigup
                            ' Bigup is added unless chkNotBigup is checked and sunap equals bigup.
                            ' For example, 5000/5000 with the box checked is left out of TotBigup.
                            If Not chkNotBigup.Checked Or (chkNotBigup.Checked And (tSunap <> tBigup)) Then
                                TotBigup = TotBigup + tBigup
                            End If
                        End If
                        .Cells(tPoint, 5).BackColor = Color.FromArgb(242, 254, 233)  '급여금
                        .Cells(tPoint, 5).Font = New Font("돋움", 10, FontStyle.Bold)
                        '
                        .Cells(tPoint, 6).BackColor = Color.FromArgb(230, 242, 255)  '본인부담금
                        .Cells(tPoint, 6).Font = New Font("돋움", 10, FontStyle.Bold)
                        .Cells(tPoint, 10).Value = tJumin '주민번호
                        tPoint += 1
                    Else
                        ' The earliest and latest saved dates are tracked; a blank value means the
                        ' first saved row sets both. These become psl_fymd and psl_lymd.
                        If Trim(sSymd) = "" Or Trim(tYmd) < Trim(sSymd) Then
                            sSymd = Trim(tYmd)
                        End If
                        If Trim(sEymd) = "" Or Trim(tYmd) > Trim(sEymd) Then
                            sEymd = Trim(tYmd)
                        End If
                        If tYmd < "20081001" And Tjiyeok <> "2" Then
                            If chkBoHeom.Checked Then
                                TotSunap = TotSunap + tSunap + tBigup
                            Else
                                TotSunap = TotSunap + tBigup
                            End If
                        Else
                            TotSunap = TotSunap + tSunap + tBigup
                            If Not chkNotBigup.Checked Or (chkNotBigup.Checked And (tSunap <> tBigup)) Then
                                TotBigup = TotBigup + tBigup
                            End If
                        End If
                        ' tIlyun numbers saved rows 1, 2, 3… in query order. REPLACE INTO
                        ' overwrites an existing row with the same primary or unique key instead
                        ' of failing. Cash, card and cashyong are stored as 0, the etc fields as
                        ' blanks, and jumin goes through Encryptsql with Setup237 as ps_enctype.
                        tIlyun = tIlyun + 1

                        SaveSql = " REPLACE INTO paysubmit "
                        SaveSql = SaveSql & " ( ps_pslno, ps_no, ps_ilyun, ps_yoyangkiho, ps_chart, ps_suname, ps_jumin, ps_ymd, ps_jiyeok, ps_cash, ps_card, ps_cashyong, ps_sunap, ps_bigup, ps_status, ps_etc1, "
                        SaveSql = SaveSql & " ps_etc2, ps_etc3, ps_etc4, ps_etc5, ps_enctype ) "
                        SaveSql = SaveSql & " VALUES ( "
                        SaveSql = SaveSql & " " & MakePsl.No & ", " & tNO & ", " & tIlyun & ", '" & MySqlHelper.EscapeString(MakePsl.Yoyangkiho) & "', '" & MySqlHelper.EscapeString(tChart) & "', "
                        SaveSql = SaveSql & " '" & MySqlHelper.EscapeString(tSuname) & "', " & Encryptsql(tJumin) & ", '" & MySqlHelper.EscapeString(tYmd) & "', '" & MySqlHelper.EscapeString(Tjiyeok) & "', 0, 0, 0, " & tSunap & ", " & tBigup & ", "
                        SaveSql = SaveSql & " '', '', '', '', '', '', '" & WSREC.Setup237 & "' ) "
                        My_EXECUTE(myCon, (SaveSql), WSREC.DBDir)
                    End If
                Else
                    .RowCount = .RowCount - 1
                End If
                ' mRow is at least 1 here because of the early exit, so the percentage never
                ' divides by zero.
                Bar1.Value = sCnt / mRow * 100
            Next
        End With
        Dt1.Dispose()
        Dt1 = Nothing
        Bar1.Visible = False
        ' PaySListRead reads these labels back. A zero formatted with "#,###" gives an empty
        ' string, which IsNumeric rejects, so it is read back as 0.
        If Gubun = "0" Then
            lblGunsu.Text = Format(Val(tGunsu), "#,###")
            lblSunap.Text = Format(Val(TotSunap), "#,###")
            lblBigupChong.Text = Format(Val(TotBigup), "#,###")
        Else
            ' TotBigup is not part of this update; only count, total, date range and the three
            ' flags from PSL are stored.
            SaveSql = " UPDATE payslist SET "
            SaveSql = SaveSql & " psl_fymd = '" & MySqlHelper.EscapeString(sSymd) & "', "
            SaveSql = SaveSql & " psl_lymd = '" & MySqlHelper.EscapeString(sEymd) & "', "
            SaveSql = SaveSql & " psl_gunsu = " & tGunsu & ", "
            SaveSql = SaveSql & " psl_sunap = " & TotSunap & ", "
            SaveSql = SaveSql & " psl_jaryo = '" & PSL.Jaryo & "', "
            SaveSql = SaveSql & " psl_jiyeok = '" & PSL.Jiyeok & "', "
            SaveSql = SaveSql & " psl_etc1 = '" & PSL.notBigup & "' "
            SaveSql = SaveSql & " WHERE psl_no = " & MakePsl.No & " "
            My_EXECUTE((myCon), (SaveSql), WSREC.DBDir)

        End If

    End Sub

End Class
