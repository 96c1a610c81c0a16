' Counts problem rows in payadded for the selected business and date range, opens the error list,
' and saves a payslist header with its paysubmit detail rows. Each method here cuts the business
' number and yoyang code from the same fixed positions of cmbSaup's text. DataSave writes the
' header first, then reads its psl_no back. In mode "0" it then writes one paysubmit row per grid
' row and updates the header totals. CountMakeE checks the contact phone, saves the header only in
' mode "1", reloads the lists and exports to a chosen folder, while ReCount lets a caller rerun
' the load and the error count.
Imports pelnodexModCommon.modCommon
Imports welvaVik.modPaySubmit

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Counts the payadded rows that the checks below treat as errors and shows the count in
    ''' lblError. An empty label means counting was skipped, and comError_Click treats that like
    ''' zero.
    ''' </summary>
    Private Sub ErrCount()
        Dim SqlQuery As String = ""
        Dim dt As DataTable = Nothing
        Dim Symd As String
        Dim Eymd As String
        Dim SaupNo As String
        Dim YoyangNo As String

        ' When chkJumin's value is "Y", counting is skipped and the label is blanked. This is the
        ' bypass the warning at the end of this method tells the user to use.
        If chkJumin.CheckValue = "Y" Then
            lblError.Text = ""
            Exit Sub
        End If

        ' Left takes the first 12 characters and Mid takes 8 characters from position 16, each
        ' passed through NumericConcat. comError_Click, DataSave and CountMakeE repeat the same
        ' cut, so a change to the combo text layout must be made in all of them.
        SaupNo = NumericConcat(Strings.Left(cmbSaup.Text, 12))
        YoyangNo = NumericConcat(Mid(cmbSaup.Text, 16, 8))
        ' Depends on the picker value's string form containing dashes; removing them gives a
        ' compact date string that is compared as text against pa_ymd.
        Symd = Replace(StartDatePicker.Value, "-", "")
        Eymd = Replace(EndDatePicker.Value, "-", "")

        Dim Yymd As String
        Dim Jiyeok As String
        Dim Bigup As Double
        Dim Errer As Long

        ' notBigup is a String holding "0" or "1", and only "1" adds the NOT filter below.
        Dim notBigup As String = 0
        If chkNotBigup.Checked = True Then notBigup = 1

        SqlQuery = " SELECT pa_no, pa_ymd, pa_jiyeok, pa_bigup "
        SqlQuery = SqlQuery & " FROM payadded "
        SqlQuery = SqlQuery & " WHERE pa_ymd >= '" & Symd & "' "
        SqlQuery = SqlQuery & " AND pa_ymd <= '" & Eymd & "' "
        SqlQuery = SqlQuery & " AND pa_etc2 = '" & SaupNo & "' "
        SqlQuery = SqlQuery & " AND pa_etc3 = '" & YoyangNo & "' "
        SqlQuery = SqlQuery & " AND pa_etc4 <> '' " ''IsDate에러
        ' Rows with pa_jiyeok '1' are excluded unless IncludeRegionalCheck is ticked. With
        ' chkNotBigup ticked, rows with pa_sunap 0 and a nonzero pa_bigup are excluded too.
        If IncludeRegionalCheck.Checked = False Then SqlQuery = SqlQuery & " AND pa_jiyeok <>'1'"
        If Trim(notBigup) = "1" Then SqlQuery = SqlQuery & " AND NOT ( pa_sunap = 0 AND pa_bigup <> 0 ) "
        dt = My_SELECT(myCon, SqlQuery, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then
            For Each LnRow As DataRow In dt.Rows
                Yymd = LnRow.Item("pa_ymd")
                Jiyeok = LnRow.Item("pa_jiyeok")
                Bigup = LnRow.Item("pa_bigup")
                ' Every row dated on or after 20081001 counts, and so does every pa_jiyeok "2"
                ' row. A row is skipped only if it is dated before 20081001, chkBoHeom is
                ' unchecked, pa_bigup is 0 or less and pa_jiyeok is not "2". Example: with
                ' chkBoHeom unchecked, a row dated 20080915 with jiyeok "0" and bigup 0 is
                ' skipped, but the same row with bigup 1500 counts. yyyymmdd text sorts in date
                ' order.
                If (Yymd < "20081001" And chkBoHeom.Checked = False And Bigup > 0 And Jiyeok <> "2") Or _
                    (Yymd < "20081001" And chkBoHeom.Checked = True) Or _
                    Yymd >= "20081001" Or _
                    Jiyeok = "2" Then
                    ' Errer starts at 0, the Long default.
                    Errer = Errer + 1
                End If
            Next

            lblError.Text = Errer
        Else
            lblError.Text = "0"
        End If

        dt.Dispose()
        dt = Nothing

        ' Warns only on a nonzero count. The message tells the user to tick the resident-number
        ' no-check option to save despite the errors.
        If lblError.Text <> "" And lblError.Text <> "0" Then
            Msg("오류건수가 " & lblError.Text & " 건 존재합니다. 오류확인을 해 주십시오." & vbNewLine & _
                "※ 오류를 무시하고 저장할 시, 주민번호 체크안함을 체크하시고 집계하시기 바랍니다.", MessageBoxButtons.OK, 1, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens frmPayError only when the last count was nonzero, passing the same business number,
    ''' yoyang code, dates and notBigup flag that ErrCount uses. Me goes in as PublicMain, and
    ''' ReCount below takes exactly these five values.
    ''' </summary>
    Private Sub comError_Click(sender As Object, e As EventArgs) Handles comError.Click
        Dim Frm As frmPayError = New frmPayError
        Dim SaupNO As String
        Dim YoyangNO As String
        Dim Symd As String
        Dim Eymd As String
        Dim notBigup As String

        SaupNO = NumericConcat(Strings.Left(cmbSaup.Text, 12))
        YoyangNO = NumericConcat(Mid(cmbSaup.Text, 16, 8))
        Symd = Replace(StartDatePicker.Value, "-", "")
        Eymd = Replace(EndDatePicker.Value, "-", "")
        notBigup = 0
        If chkNotBigup.Checked = True Then notBigup = 1

        If Trim(lblError.Text) <> "" And lblError.Text <> "0" Then
            Frm.Owner = Me
            Frm.PublicMain = Me
            Frm.SaupNO = SaupNO
            Frm.YoyangNO = YoyangNO
            Frm.Symd = Symd
            Frm.Eymd = Eymd
            Frm.notBigup = notBigup
            Frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the added list for the given range in mode "0" and recounts errors, keeping
    ''' panelmain disabled until both finish.
    ''' </summary>
    Public Sub ReCount(Symd As String, Eymd As String, SaupNo As String, YoyangNo As String, notBigup As String)
        Dim PaySList As PaySList = New PaySList
        PaySListRead(PaySList)

        panelmain.Enabled = False
        AddedListLoad(Symd, Eymd, "", SaupNo, YoyangNo, notBigup, "0")

        ErrCount()
        panelmain.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the error state and loads the business chosen in cmbSaup, whose last two characters
    ''' must be numeric and become SaupLoad's argument. On a non-numeric value it stops after the
    ''' warning and leaves the grid rows in place.
    ''' </summary>
    Private Sub Clear()
        ErrPan.Enabled = False
        lblError.Text = ""
        chkJumin.Checked = False
        Dim iSaup As String = Strings.Right(cmbSaup.Text, 2)
        If Not IsNumeric(iSaup) Then
            Msg("사업자 선택이 잘못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If

        SaupLoad(iSaup)

        sprPaySubmit1.Sheets(0).RowCount = 0
    End Sub

    ''' <summary>
    ''' Returns the highest ps_no under the given header, or 0 when there is none, because IFNULL
    ''' turns MAX over no rows into 0 instead of NULL. Example: existing ps_no 1 to 5 gives 5, so
    ''' DataSave numbers the next new row 6.
    ''' </summary>
    Private Function getMaxPsNo(pslNo As Integer) As Integer
        Dim sql As String
        Dim dt As DataTable
        Dim maxPsNo As Integer

        sql = $" SELECT IFNULL(MAX(ps_no), 0) AS psno 
      FROM paysubmit 
      WHERE ps_pslno = {pslNo} "

        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count < 1 Then
            maxPsNo = 0
        Else
            maxPsNo = dt.Rows(0)("psno")
        End If

        Return maxPsNo
    End Function

    ''' <summary>
    ''' Converts any value to text (Nothing becomes an empty string) and escapes it with
    ''' MySqlHelper.EscapeString, so it can sit between single quotes in the concatenated SQL.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' Gubun "0" writes the header and every grid row, while Gubun "1" writes only the header.
    ''' Returns False when the grid is empty in mode "0", when PaySListRead fails, or when the user
    ''' declines to overwrite; every other path returns True.
    ''' </summary>
    Private Function DataSave(Gubun As String) As Boolean
        Dim SqlQuery As String
        Dim dt As DataTable
        Dim Sunpyun As String
        Dim Sunsu As String

        Dim iJumin As String
        Dim SoSunap As Double
        Dim SoBigup As Double
        Dim TotGunsu As Double
        Dim TotSunap As Double

        Dim PaySList As PaySList = New PaySList
        Dim FndJumin As Double
        Dim Suname As String
        Dim StdFndJumin As String
        Dim Jiyeok As String
        Dim NewJumin As String
        Dim SaupNO As String
        Dim YoyangNO As String
        Dim PsMaxNo As Integer
        Dim E As Double

        SaupNO = NumericConcat(Strings.Left(cmbSaup.Text, 12))
        YoyangNO = NumericConcat(Mid(cmbSaup.Text, 16, 8))

        TotGunsu = 0
        TotSunap = 0

        ' The empty-grid check applies only to mode "0". CountMakeE's mode "1" saves a header
        ' without grid rows.
        If Gubun = "0" Then
            If sprPaySubmit1.Sheets(0).RowCount = 0 Then
                Return False
            End If
        End If
        If PaySListRead(PaySList) = False Then
            Return False
        End If

        ' Department, contact person and contact phone are stored as setup rows 028, 029 and 030
        ' for this business. Each is written only when it differs from the cached WKSREC value,
        ' and the cache is then updated, so saving again issues no UPDATE.
        If PaySList.Buseo <> Trim(WKSREC(PaySList.Saup).kSetup6) Then
            SqlQuery = " UPDATE setup SET "
            SqlQuery = SqlQuery & " su_value = '" & SqlText(PaySList.Buseo) & "' "
            SqlQuery = SqlQuery & " WHERE su_kwamok = '" & SqlText(PaySList.Saup) & "' "
            SqlQuery = SqlQuery & " AND su_no = '028' "
            My_EXECUTE(myCon, SqlQuery, WSREC.DBDir)
            WKSREC(PaySList.Saup).kSetup6 = PaySList.Buseo
        End If
        If PaySList.Damdang <> Trim(WKSREC(PaySList.Saup).kSetup7) Then
            SqlQuery = " UPDATE setup SET "
            SqlQuery = SqlQuery & " su_value = '" & SqlText(PaySList.Damdang) & "' "
            SqlQuery = SqlQuery & " WHERE su_kwamok = '" & SqlText(PaySList.Saup) & "' "
            SqlQuery = SqlQuery & " AND su_no = '029' "
            My_EXECUTE(myCon, SqlQuery, WSREC.DBDir)
            WKSREC(PaySList.Saup).kSetup7 = PaySList.Damdang
        End If
        If PaySList.DamdangTel <> Trim(WKSREC(PaySList.Saup).kSetup8) Then
            SqlQuery = " UPDATE setup SET "
            SqlQuery = SqlQuery & " su_value = '" & SqlText(PaySList.DamdangTel) & "' "
            SqlQuery = SqlQuery & " WHERE su_kwamok = '" & SqlText(PaySList.Saup) & "' "
            SqlQuery = SqlQuery & " AND su_no = '030' "
            My_EXECUTE(myCon, SqlQuery, WSREC.DBDir)
            WKSREC(PaySList.Saup).kSetup8 = PaySList.DamdangTel
        End If

        ' An existing header is matched on year, chasu, business number and yoyang code.
        SqlQuery = " SELECT psl_no FROM payslist "
        SqlQuery = SqlQuery & " WHERE psl_year = '" & SqlText(PaySList.Yy) & "' "
        SqlQuery = SqlQuery & " AND psl_chasu = '" & SqlText(PaySList.Chasu) & "' "
        SqlQuery = SqlQuery & " AND psl_saupno = '" & SqlText(PaySList.SaupNO) & "' "
        SqlQuery = SqlQuery & " AND psl_yoyangkiho = '" & SqlText(PaySList.Yoyangkiho) & "' "
        dt = My_SELECT(myCon, SqlQuery, WSREC.DBDir)

        ' On overwrite, REPLACE INTO reuses the found psl_no, so the header keeps its key.
        ' psl_fymd and psl_lymd get a single space here, and mode "0" fills them in later.
        If dt.Rows.Count > 0 Then
            PaySList.No = dt.Rows(0).Item("psl_no")
            If Msg("사업자기호 : " & SaupNO & "     " & PaySList.Yy & "년 차수 : " & PaySList.Chasu & "차  자료가 이미 존재합니다.!!" & vbNewLine & _
                " ※ 덮어 쓰시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                dt.Dispose()
                dt = Nothing
                cmbChasu.Focus()
                Return False
            Else
                SqlQuery = " REPLACE INTO payslist "
                SqlQuery = SqlQuery & " ( psl_no, psl_saup, psl_year, psl_chasu, psl_chasuilyun, psl_addchasu, psl_saupno, psl_yoyangkiho, psl_sangho, psl_daepyo, psl_tel, psl_ymd, psl_buseo, psl_damdang, psl_damdangtel, "
                SqlQuery = SqlQuery & " psl_symd, psl_eymd, psl_fymd, psl_lymd, psl_gunsu, psl_cash, psl_card, psl_cashyong, psl_sunap, psl_Jaryo, psl_Jiyeok, psl_etc1, psl_etc2, psl_etc3, psl_etc4, psl_etc5 ) "
                SqlQuery = SqlQuery & " VALUES ( "
                SqlQuery = SqlQuery & " " & PaySList.No & ", '" & SqlText(PaySList.Saup) & "', '" & SqlText(PaySList.Yy) & "', '" & SqlText(PaySList.Chasu) & "', '" & SqlText(PaySList.ChasuIlyun) & "', '',  "
                SqlQuery = SqlQuery & " '" & SqlText(PaySList.SaupNO) & "', '" & SqlText(PaySList.Yoyangkiho) & "', '" & SqlText(PaySList.Sangho) & "', '" & SqlText(PaySList.Daepyo) & "', "
                SqlQuery = SqlQuery & " '" & SqlText(PaySList.Tel) & "', '" & SqlText(PaySList.Ymd) & "', '" & SqlText(PaySList.Buseo) & "', '" & SqlText(PaySList.Damdang) & "', "
                SqlQuery = SqlQuery & " '" & SqlText(PaySList.DamdangTel) & "', '" & SqlText(PaySList.Symd) & "', '" & SqlText(PaySList.Eymd) & "', ' ', ' ', " & PaySList.Gunsu & ", "
                SqlQuery = SqlQuery & " 0, 0, 0, " & PaySList.Sunap & ", '" & SqlText(PaySList.Jaryo) & "', '" & SqlText(PaySList.Jiyeok) & "','" & SqlText(PaySList.notBigup) & "', '" & SqlText(PaySList.BigupChong) & "', ' ', ' ', ' ' ) "
                My_EXECUTE(myCon, SqlQuery, WSREC.DBDir)
            End If
        Else
            ' With no header yet, psl_no is sent as NULL and the key is read back by the SELECT
            ' that follows.
            PaySList.No = 0
            SqlQuery = " REPLACE INTO payslist "
            SqlQuery = SqlQuery & " ( psl_no, psl_saup, psl_year, psl_chasu, psl_chasuilyun, psl_addchasu, psl_saupno, psl_yoyangkiho, psl_sangho, psl_daepyo, psl_tel, psl_ymd, psl_buseo, psl_damdang, psl_damdangtel, "
            SqlQuery = SqlQuery & " psl_symd, psl_eymd, psl_fymd, psl_lymd, psl_gunsu, psl_cash, psl_card, psl_cashyong, psl_sunap, psl_Jaryo, psl_Jiyeok, psl_etc1, psl_etc2, psl_etc3, psl_etc4, psl_etc5 ) "
            SqlQuery = SqlQuery & " VALUES ( "
            SqlQuery = SqlQuery & " NULL, '" & SqlText(PaySList.Saup) & "', '" & SqlText(PaySList.Yy) & "', '" & SqlText(PaySList.Chasu) & "', " & PaySList.ChasuIlyun & ", '', "
            SqlQuery = SqlQuery & " '" & SqlText(PaySList.SaupNO) & "', '" & SqlText(PaySList.Yoyangkiho) & "', '" & SqlText(PaySList.Sangho) & "', '" & SqlText(PaySList.Daepyo) & "', "
            SqlQuery = SqlQuery & " '" & SqlText(PaySList.Tel) & "', '" & SqlText(PaySList.Ymd) & "', '" & SqlText(PaySList.Buseo) & "', '" & SqlText(PaySList.Damdang) & "', "
            SqlQuery = SqlQuery & " '" & SqlText(PaySList.DamdangTel) & "', '" & SqlText(PaySList.Symd) & "', '" & SqlText(PaySList.Eymd) & "', ' ', ' ', " & PaySList.Gunsu & ", "
            SqlQuery = SqlQuery & " 0, 0, 0, " & PaySList.Sunap & ", '" & SqlText(PaySList.Jaryo) & "', '" & SqlText(PaySList.Jiyeok) & "', '" & SqlText(PaySList.notBigup) & "', " & "'" & SqlText(PaySList.BigupChong) & "', ' ', ' ', ' ' ) "
            My_EXECUTE(myCon, SqlQuery, WSREC.DBDir)
        End If
        dt.Dispose()
        dt = Nothing
        ' The result is already True here; the steps after this do not change it.
        DataSave = True

        ''payslist 마지막 pslno
        PsMaxNo = 0

        ' Reads the header key back using the number and code cut from cmbSaup, not PaySList's
        ' fields. If nothing is found, PaySList.No falls back to 1 and PsMaxNo stays 0.
        SqlQuery = " SELECT psl_no FROM payslist "
        SqlQuery = SqlQuery & " WHERE psl_year = '" & SqlText(PaySList.Yy) & "' "
        SqlQuery = SqlQuery & " AND psl_chasu = '" & SqlText(PaySList.Chasu) & "' "
        SqlQuery = SqlQuery & " AND psl_saupno = '" & SqlText(SaupNO) & "' "
        SqlQuery = SqlQuery & " AND psl_yoyangkiho = '" & SqlText(YoyangNO) & "' "
        dt = My_SELECT(myCon, SqlQuery, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            PaySList.No = 1
        Else
            PaySList.No = dt.Rows(0).Item("psl_no")
            PsMaxNo = getMaxPsNo(CInt(PaySList.No))
        End If
        dt.Dispose()
        dt = Nothing

        If Gubun = "1" Then

        Else
            Sunpyun = ""
            Sunsu = ""
            SoSunap = 0
            SoBigup = 0
            With sprPaySubmit1.Sheets(0)
                ' Grid columns: 0 becomes ps_ymd without dashes, 1 becomes ps_chart, and 2 becomes
                ' ps_suname without spaces. Column 10 is stored in ps_jumin through Encryptsql, 4
                ' is a region mark, 5 and 6 are amounts, and 8 is an existing ps_no.
                For E = 0 To .RowCount - 1
                    iJumin = Replace(.Cells(E, 0).Value, "-", "")
                    Suname = Trim(.Cells(E, 1).Value)
                    StdFndJumin = Replace(Trim(.Cells(E, 2).Value), " ", "")
                    NewJumin = Replace(.Cells(E, 10).Value, "-", "")

                    ' ○ maps to "1" and △ to "2"; anything else maps to "0". These are the same
                    ' codes ErrCount tests on pa_jiyeok.
                    If Trim(.Cells(E, 4).Value) = "○" Then
                        Jiyeok = "1"
                    ElseIf Trim(.Cells(E, 4).Value) = "△" Then
                        Jiyeok = "2"
                    Else
                        Jiyeok = "0"
                    End If

                    ' A non-numeric amount or ps_no cell counts as 0.
                    SoSunap = 0
                    If IsNumeric(.Cells(E, 5).Value) Then
                        SoSunap = .Cells(E, 5).Value
                    End If

                    SoBigup = 0
                    If IsNumeric(.Cells(E, 6).Value) Then
                        SoBigup = .Cells(E, 6).Value
                    End If

                    FndJumin = 0
                    If IsNumeric(.Cells(E, 8).Value) Then
                        FndJumin = .Cells(E, 8).Value
                    End If

                    ' Sunpyun and Sunsu track the smallest and largest column-0 text, which are
                    ' saved as psl_fymd and psl_lymd. Example: rows 20240312, 20240105 and
                    ' 20240220 give 20240105 and 20240312.
                    If Trim(Sunpyun) = "" Or Trim(iJumin) < Trim(Sunpyun) Then Sunpyun = Trim(iJumin)
                    If Trim(Sunsu) = "" Or Trim(iJumin) > Trim(Sunsu) Then Sunsu = Trim(iJumin)

                    ' TotGunsu is the 1-based row number written to ps_ilyun. TotSunap adds both
                    ' amount columns of every row.
                    TotGunsu = TotGunsu + 1
                    TotSunap = TotSunap + SoSunap + SoBigup

                    ' A row without a stored ps_no gets the next number after the current maximum;
                    ' with a maximum of 5, two such rows become 6 and 7. Rows that carry a number
                    ' are rewritten under it by REPLACE INTO.
                    If FndJumin = 0 Then
                        PsMaxNo = PsMaxNo + 1
                        FndJumin = PsMaxNo
                    End If

                    SqlQuery = " REPLACE INTO paysubmit "
                    SqlQuery = SqlQuery & " ( ps_pslno, ps_no, ps_ilyun, ps_yoyangkiho, ps_chart, ps_suname, ps_jumin, ps_ymd, ps_jiyeok, ps_cash, ps_card, ps_cashyong, ps_sunap, ps_bigup, ps_status, ps_etc1, ps_etc2, "
                    SqlQuery = SqlQuery & " ps_etc3, ps_etc4, ps_etc5, ps_enctype ) "
                    SqlQuery = SqlQuery & " VALUES ( "
                    SqlQuery = SqlQuery & " " & PaySList.No & ", " & FndJumin & ", " & TotGunsu & ", '" & SqlText(PaySList.Yoyangkiho) & "', '" & SqlText(Suname) & "', "
                    ' Encryptsql's result is concatenated without quotes, as an SQL expression,
                    ' and ps_enctype stores WSREC.Setup237 beside it.
                    SqlQuery = SqlQuery & " '" & SqlText(StdFndJumin) & "', " & Encryptsql(NewJumin) & ", '" & SqlText(iJumin) & "', '" & Jiyeok & "', 0, 0, 0, " & SoSunap & ", " & SoBigup & ", "
                    SqlQuery = SqlQuery & " '', '', '', '', '', '', '" & SqlText(WSREC.Setup237) & "' ) "

                    My_EXECUTE(myCon, SqlQuery, WSREC.DBDir)
                Next
            End With

            ' Overwrites the placeholder dates and totals written with the header using the values
            ' gathered in the loop.
            SqlQuery = " UPDATE payslist SET "
            SqlQuery = SqlQuery & " psl_fymd = '" & SqlText(Sunpyun) & "', "
            SqlQuery = SqlQuery & " psl_lymd = '" & SqlText(Sunsu) & "', "
            SqlQuery = SqlQuery & " psl_gunsu = " & TotGunsu & ", "
            SqlQuery = SqlQuery & " psl_sunap = " & TotSunap & ", "
            SqlQuery = SqlQuery & " psl_jaryo = '" & SqlText(PaySList.Jaryo) & "', "
            SqlQuery = SqlQuery & " psl_jiyeok = '" & SqlText(PaySList.Jiyeok) & "', "
            SqlQuery = SqlQuery & " psl_etc1 = '" & SqlText(PaySList.notBigup) & "' "
            SqlQuery = SqlQuery & " WHERE psl_no = " & PaySList.No & " "
            My_EXECUTE(myCon, SqlQuery, WSREC.DBDir)
        End If
    End Function

    ''' <summary>
    ''' Checks the contact phone, confirms with the user and refuses a year and chasu that
    ''' paysListSeek already finds. It then saves the header only, reloads the lists and exports to
    ''' a folder the user picks.
    ''' </summary>
    Private Sub CountMakeE()
        Dim PaySList As PaySList = New PaySList
        Dim iPsList As psList = New psList
        Dim Gubun As String
        Dim fileName As String
        Dim savedFile As String

        Dim SaupNO As String
        Dim YoyangNO As String

        SaupNO = NumericConcat(Strings.Left(cmbSaup.Text, 12))
        YoyangNO = NumericConcat(Mid(cmbSaup.Text, 16, 8))

        ' Gubun here holds confirmation text that says whether regional subscribers are included.
        If IncludeRegionalCheck.Checked = True Then
            Gubun = "지역가입자를 포함하여 집계가 됩니다." & vbCrLf & vbCrLf & "계속 하시겠습니까?"
        Else
            Gubun = "지역가입자를 포함하지 않고 집계됩니다." & vbCrLf & "지역가입자의 소득공제자료를 요청할수도 있습니다." & vbCrLf & vbCrLf & "계속 하시겠습니까?"
        End If

        ' The phone must start with "0". For numbers not starting "02", the fourth character must
        ' be a digit or "-"; for "02" numbers the third must be. Example: "031-123-4567" and
        ' "02-123-4567" pass, while "031)123-4567" fails.
        If Strings.Left(lblDamdangTel.Text, 1) <> "0" Then
            Msg("담당자 전화번호를 지역번호 포함하여 입력하십시오!", MessageBoxButtons.OK, 1, "")
            lblDamdangTel.Focus()
            Exit Sub
        End If
        If (Not Strings.Left(lblDamdangTel.Text, 2) = "02" And Not IsNumeric(Mid(lblDamdangTel.Text, 4, 1)) And Not Mid(lblDamdangTel.Text, 4, 1) = _
            "-") Or (Strings.Left(lblDamdangTel.Text, 2) = "02" And Not IsNumeric(Mid(lblDamdangTel.Text, 3, 1)) And Not Mid(lblDamdangTel.Text, 3, 1) = _
            "-") Then
            Msg("전화번호와 지역번호를 구분하는 기호는 '-'로만 사용할 수 있습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        If Msg(Gubun, MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
        If PaySListRead(PaySList) = False Then Exit Sub


        ' Buttons stay disabled until the early exit for an existing round or the end of the
        ' method.
        ButtonsEnabled(False, "1")
        If paysListSeek(PaySList) = True Then
            Msg(PaySList.Yy & "년 " & PaySList.Chasu & "차수는 이미 존재합니다.!!" & vbNewLine & vbNewLine & _
                "이전차수를 삭제 후 집계하시거나 다른 차수로 집계하십시오.!!", MessageBoxButtons.OK, 1, "")
            ButtonsEnabled(True, "1")
            Exit Sub
        End If

        ' Mode "1" writes only the header row, so no paysubmit rows are written here.
        DataSave("1")
        AddedListLoad(PaySList.Symd, PaySList.Eymd, "", SaupNO, YoyangNO, PaySList.notBigup, "1")

        PaySListLoad(PaySList.Saup)

        ' The dialog opens at a fixed default folder. Cancelling leaves savedFile empty, so
        ' PayMake and PaySListMakeRead are skipped.
        Dim FileDlg As New FolderBrowserDialog
        FileDlg.Description = "의료비수납내역 자료 저장 폴더 선택"
        FileDlg.SelectedPath = "c:\talnetro\bin\PAYSUB"

        savedFile = ""
        If FileDlg.ShowDialog() = DialogResult.OK Then savedFile = FileDlg.SelectedPath
        If savedFile <> "" Then
            If PayMake(PaySList, FileDlg.SelectedPath, "1", "0", savedFile, "") = False Then
                ButtonsEnabled(True, "1")
            End If
            PaySListMakeRead(PaySList.Saup, SaupNO, YoyangNO, PaySList.Yy, PaySList.Chasu, _
                             PaySList.ChasuIlyun, PaySList.AddChasu, iPsList)
            If PaySList.Yy < "2015" Then
                fileName = "B01_" & SaupNO & YoyangNO & iPsList.Symd
            End If
        End If

        ButtonsEnabled(True, "1")
    End Sub

End Class
