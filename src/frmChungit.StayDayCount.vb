' Handlers and lookups for the frmChungit form: reprinting a receipt by launching an external
' loader, loading the current inpatient from the wj and bh tables, and counting stay days. Most
' lookups build a SQL string, run it through modCommon.My_SELECT and read the first row, returning
' an empty or zero result when the query throws or finds nothing. Stay-day counting runs in two
' stages. IbwonIlsuSeek walks the ich periods and hands each clipped period to npIlsuSeek, which
' adds the qualifying bsh segments to the same ByRef counters. Every date is an eight-digit
' yyyyMMdd string, compared as text and turned into a date with Format(Val(x), "0000-00-00").
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reprints the receipt for one row of sprSunap. It needs CurrentInpatient.Chart to be filled,
    ''' so injukSeek_It has to have loaded a patient first.
    ''' </summary>
    Private Sub yongsuPrint(ByVal Row As Integer)
        ' With a blank chart the user is warned and focus goes back to txtChart before any cell is
        ' read.
        If Trim(CurrentInpatient.Chart) = "" Then
            Msg("차트번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            txtChart.Focus()
            Exit Sub
        End If

        Dim Auto As Double
        Dim suDrug As String
        Dim suIchung As String
        Dim flag As Boolean

        With sprSunap.ActiveSheet
            suDrug = Replace(.Cells(Row, 0).Value, "-", "")
            Call Strings.Left(.Cells(Row, 1).Value, 2)

            Auto = 0
            ' Column 15 holds the receipt key; a blank or non-numeric cell leaves Auto at 0, and
            ' then nothing is launched.
            If IsNumeric(.Cells(Row, 15).Value) Then Auto = CDec(.Cells(Row, 15).Value)

            suIchung = Strings.Left(.Cells(Row, 16).Value, 2)
        End With

        If Auto <> 0 Then
            flag = False
            ' The test is a text comparison, so flag is True when the first two characters of
            ' column 16 sort at or after "80".
            If Trim(suIchung) >= "80" Then flag = True
            Try
                ' The loader receives one comma-joined argument string, so none of these values
                ' may contain a comma or a space without shifting the fields it parses.
                Dim clparam As String = "영수증재발행," & CurrentUser.ID & "," & Auto & "," & suDrug & "," & flag & "," & BasePath
                ' Shell is called with Wait set to False, so the external process runs on its own;
                ' only a failure to start it reaches the Catch.
                Shell(BasePath & "\prjLoading.exe " & clparam, AppWinStyle.NormalFocus, False)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills CurrentInpatient from the patient's newest insurance row dated on or before Ymd and
    ''' returns True. When no row matches or the query throws, it returns False and leaves
    ''' CurrentInpatient unchanged.
    ''' </summary>
    Private Function injukSeek_It(ByVal Chart As String, ByVal Ymd As String) As Boolean
        Dim result As Boolean
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        Dim SaveMansung As String

        Try
            sql = " SELECT *, " & modCommon.Decryptsql("wj_jumin", "wjjumin") & " FROM wj, bh "
            sql = sql & " WHERE wj_chart = bh_chart "
            sql = sql & " AND wj_chart = '" & SqlText(Chart) & "' "
            sql = sql & " AND bh_chymd <= '" & SqlText(Ymd) & "' "
            ' Newest bh_chymd first, with ties broken by the lowest bh_yuhyung, so row 0 is the
            ' record that is used.
            sql = sql & " ORDER BY bh_chymd DESC, bh_yuhyung ASC "

            dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog("welvaVik", "AdmissionForm.injukSeek_It()", sql, True)
            Return False
        End Try

        With CurrentInpatient
            If dt.Rows.Count = 0 Then
                dt.Dispose()
                dt = Nothing

                result = False
            Else
                ' Auto is reset to 0 and both Fymd and Ibymd are set to Ymd, so the patient is
                ' loaded as a fresh entry dated Ymd.
                .Auto = 0
                .Chart = Chart
                .Fymd = Ymd
                .Ibymd = Ymd
                .IbTime = Format(Date.Now, "HHmm")
                .Suname = Trim(dt.Rows(0)("wj_suname") & "")
                ' The decrypted column is read through the wjjumin alias added by Decryptsql in
                ' the SELECT, and wj_enctype decides how it is decoded.
                .Jumin = DecryptValue(Trim(dt.Rows(0)("wjjumin") & ""), Trim(dt.Rows(0)("wj_enctype") & ""))
                .Jinchal = Trim(dt.Rows(0)("wj_jinchal") & "")
                .Yuhyung = Trim(dt.Rows(0)("bh_yuhyung") & "")
                .doLoad = "3"
                .ibLoad = "2"
                .Jongbl = Trim(dt.Rows(0)("bh_jongbl") & "")

                SaveMansung = Trim(dt.Rows(0)("wj_mansung") & "")

                ' JinchalCheck3 is called before ChojaeSeek, which takes .Saup, so keep this
                ' order.
                JinchalCheck3(.Jinchal, .Ibymd, .Saup, .Kwamok, "0")
                .Chojae = ChojaeSeek(.Saup, .Chart, .Yuhyung, .Ibymd, SaveMansung, False)
                If WSREC.HanbangYn Then
                    ' Only when WSREC.HanbangYn is set and the first pass returns "1" does
                    ' ChojaeSeek run again with its last argument True, and that second result
                    ' replaces the first.
                    If Trim(.Chojae) = "1" Then
                        .Chojae = ChojaeSeek(.Saup, .Chart, .Yuhyung, .Ibymd, SaveMansung, True)
                    End If
                End If
                Dim Yuhyung1 = Trim(.Yuhyung)
                ' Gongsang is only assigned for types "04" and "05"; for any other type it keeps
                ' whatever value CurrentInpatient already held.
                If Yuhyung1 = "04" OrElse Yuhyung1 = "05" Then
                    .Gongsang = GongsangSeek(.Chart, .Jumin, .Suname, .Ibymd)
                End If

                .Gubun = "0"
                .teDaegi = "0"
                .Sex = sexSeek(.Jumin)
                .birthDay = birthDaySeek(.Jumin)

                dt.Dispose()
                dt = Nothing

                result = True
            End If
        End With

        Return result
    End Function

    ''' <summary>
    ''' Clears the form and the chart box so the next patient starts from empty fields.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Clear()
        txtChart.Text = ""
    End Sub

    ''' <summary>
    ''' The delete, refresh, save and separation handlers all remember the active sheet index first
    ''' and pass it to Listgo, so the list reloads on the same tab.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim Index As Integer = ItemSheet.ActiveSheetIndex

        DeleteGo()

        Listgo("", "", Index, "")
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Listprint()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim Index As Integer = ItemSheet.ActiveSheetIndex

        Listgo("", "", Index, "")
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim Index As Integer = ItemSheet.ActiveSheetIndex

        itSave()

        Listgo("", "", Index, "")
    End Sub

    Private Sub btnSeparation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeparation.Click
        Dim Index As Integer = ItemSheet.ActiveSheetIndex

        BunriGo()

        Listgo("", "", Index, "")
    End Sub

    ''' <summary>
    ''' Builds an eight-character date by prefixing the first six characters of Jumin with a century
    ''' picked from its seventh character. For example, "000101" followed by "3" gives "20000101".
    ''' </summary>
    Private Function birthDaySeek(ByVal Jumin As String) As String
        Dim result As String
        Dim tempDay As String
        Dim gubun As String

        tempDay = Strings.Left(Jumin, 6)
        gubun = Mid(Jumin, 7, 1)

        ' Any seventh character outside the listed ones, including a hyphen at that position,
        ' falls to Case Else and gets "19".
        Select Case gubun
            Case "0", "9"
                tempDay = "18" & tempDay
            Case "3", "4"
                tempDay = "20" & tempDay
            Case "5", "6"
                tempDay = "19" & tempDay
            Case "7", "8"
                tempDay = "20" & tempDay
            Case Else
                tempDay = "19" & tempDay
        End Select

        result = tempDay
        Return result

    End Function

    ''' <summary>
    ''' Counts inclusive stay days for one admission, identified by Chart and FIbymd. It returns
    ''' four counts: days from Ibymd up to Eymd, the part of those inside Symd..Eymd, and the
    ''' npIlsuSeek equivalents. Teymd, when not blank, excludes periods that start after it.
    ''' </summary>
    Private Sub IbwonIlsuSeek(ByVal Chart As String, ByVal FIbymd As String, _
                         ByVal Ibymd As String, ByVal Teymd As String, ByVal Symd As String, ByVal Eymd As String, _
                         ByRef ibIlsu As Long, ByRef ibTermIlsu As Long,
                         ByRef npIlsu As Long, ByRef npTermIlsu As Long)
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        Dim tChoymd, tJaboym As String
        Dim bk_choymd, bk_jaboym As String

        ' All four outputs are zeroed up front, so a failed query returns zeros, not stale values
        ' from the caller.
        ibIlsu = 0
        ibTermIlsu = 0
        npIlsu = 0
        npTermIlsu = 0

        '입원내역확인...
        Try
            sql = " SELECT ch_startymd, ch_endymd FROM ich "
            sql = sql & " WHERE ch_chart = '" & SqlText(Chart) & "' "
            sql = sql & " AND ch_ibymd = '" & SqlText(FIbymd) & "' "
            sql = sql & " AND ch_startymd <= '" & SqlText(Eymd) & "' "
            ' Only periods with ch_jabo = '0' are counted, and the newest start comes first.
            sql = sql & " AND ch_jabo = '0' "
            sql = sql & " ORDER BY ch_startymd DESC "

            dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Exit Sub
        End Try

        If dt.Rows.Count > 0 Then
            For Each tRow As DataRow In dt.Rows
                bk_choymd = Trim(tRow("ch_startymd") & "")
                bk_jaboym = Trim(tRow("ch_endymd") & "")

                If IsDate(Format(Val(bk_choymd), "0000-00-00")) Then
                    ' An open period with a blank end date is treated as lasting until Eymd.
                    If Trim(bk_jaboym) = "" OrElse IsDate(Format(Val(bk_jaboym), "0000-00-00")) Then
                        If Trim(bk_jaboym) = "" Then
                            bk_jaboym = Eymd
                        End If

                        If Trim(Teymd) = "" OrElse Trim(bk_choymd) <= Trim(Teymd) Then
                            ' Rows arrive newest first, so the first period that ends before Ibymd
                            ' stops the loop, and any older rows are skipped.
                            If Trim(bk_jaboym) < Trim(Ibymd) Then Exit For

                            If Trim(bk_choymd) < Trim(Ibymd) Then bk_choymd = Ibymd
                            If Trim(bk_jaboym) > Trim(Eymd) Then bk_jaboym = Eymd

                            ' The day count is inclusive: a period whose end is four days after
                            ' its start counts 5 days.
                            ibIlsu = ibIlsu + DateDiff("d", Format(Val(bk_choymd), "0000-00-00"), _
                                                  Format(Val(bk_jaboym), "0000-00-00")) + 1

                            ' The in-term part is the overlap with Symd..Eymd. The end needs no
                            ' clipping here because it is already at or before Eymd.
                            If Trim(bk_choymd) <= Trim(Eymd) And _
                               Trim(bk_jaboym) >= Trim(Symd) Then
                                If Trim(bk_choymd) < Trim(Symd) Then
                                    ibTermIlsu = ibTermIlsu + DateDiff("d", Format(Val(Symd), "0000-00-00"), _
                                                                          Format(Val(bk_jaboym), "0000-00-00")) + 1
                                Else
                                    ibTermIlsu = ibTermIlsu + DateDiff("d", Format(Val(bk_choymd), "0000-00-00"), _
                                                                          Format(Val(bk_jaboym), "0000-00-00")) + 1
                                End If
                            End If

                            tChoymd = Trim(bk_choymd)
                            If Trim(tChoymd) < Trim(Symd) Then tChoymd = Symd
                            tJaboym = Trim(bk_jaboym)
                            If Trim(tJaboym) > Trim(Eymd) Then tJaboym = Eymd

                            ' The full clipped period and its term-clipped copy go to npIlsuSeek,
                            ' which keeps adding to npIlsu and npTermIlsu across every period in
                            ' this loop.
                            npIlsuSeek(Chart, FIbymd, Ibymd, bk_choymd, bk_jaboym, tChoymd, tJaboym, npIlsu, npTermIlsu)
                        End If
                    End If
                End If
            Next
        End If

        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Splits Fymd..Lymd into segments taken from bsh rows. It adds the days of each segment whose
    ''' KwamokSeek result is "03" to npIlsu, and the part inside Ftymd..Ltymd to npTermIlsu. The
    ''' counters are not reset here, so callers can accumulate across calls.
    ''' </summary>
    Private Sub npIlsuSeek(ByVal Chart As String, ByVal FIbymd As String, _
                         ByVal Ibymd As String, ByVal Fymd As String, ByVal Lymd As String, _
                         ByVal Ftymd As String, ByVal Ltymd As String,
                         ByRef npIlsu As Long, ByRef npTermIlsu As Long)
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        Dim Jinchal, tYmd As String
        Dim LastLymd As String = ""
        Dim LastFymd As String = ""

        '본원입원관련..
        Try
            sql = " SELECT bsh_jinchal, bsh_ymd FROM bsh "
            sql = sql & " WHERE bsh_chart  = '" & SqlText(Chart) & "' "
            sql = sql & " AND bsh_ibymd = '" & SqlText(FIbymd) & "' "
            ' Newest first, so the walk goes backwards in time from Lymd.
            sql = sql & " AND bsh_ymd <= '" & SqlText(Lymd) & "' "
            sql = sql & " ORDER BY bsh_ymd DESC "

            dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Exit Sub
        End Try

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        For Each tRow As DataRow In dt.Rows
            Jinchal = Trim(tRow("bsh_jinchal") & "")
            tYmd = Trim(tRow("bsh_ymd") & "")

            ' Despite the names, LastFymd is the segment end and LastLymd is its start. The first
            ' segment ends at Lymd, and each later one ends the day before the previous row's
            ' date. Example: with Lymd on day 10 and rows on days 8 and 4, the segments are 8..10
            ' (3 days) and 4..7 (4 days).
            If Trim(LastFymd) = "" Then
                LastFymd = Lymd
            Else
                LastFymd = Format(DateAdd("d", -1, Format(Val(LastLymd), "0000-00-00")), "yyyyMMdd")
            End If

            LastLymd = tYmd


            ' Once a segment ends before Fymd, every older row would as well, so the loop stops.
            If Trim(LastFymd) < Trim(Fymd) Then
                Exit For
            Else
                ' A segment that starts before Fymd is clipped to start at Fymd.
                If Trim(LastLymd) < Trim(Fymd) Then LastLymd = Fymd

                If Trim(KwamokSeek(modCommon.myCon, Jinchal, tYmd)) = "03" Then
                    npIlsu = npIlsu + DateDiff("d", Format(Val(LastLymd), "0000-00-00"), _
                                                        Format(Val(LastFymd), "0000-00-00")) + 1

                    ' The caller passes Lymd equal to Ltymd, so segment ends never pass Ltymd, and
                    ' only the start has to be clipped to Ftymd.
                    If Trim(LastLymd) <= Trim(Ltymd) And _
                       Trim(LastFymd) >= Trim(Ftymd) Then
                        If Trim(LastLymd) < Trim(Ftymd) Then
                            npTermIlsu = npTermIlsu + DateDiff("d", Format(Val(Ftymd), "0000-00-00"), _
                                                                  Format(Val(LastFymd), "0000-00-00")) + 1
                        Else
                            npTermIlsu = npTermIlsu + DateDiff("d", Format(Val(LastLymd), "0000-00-00"), _
                                                                  Format(Val(LastFymd), "0000-00-00")) + 1
                        End If
                    End If
                End If
            End If
        Next

        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Returns True when the patient's newest nmessage2 entry on or before Ymd carries the
    ''' restriction code "02". The entry is matched on encrypted Jumin, Yuhyung and Suname. A
    ''' warning is shown unless nonMessage is set.
    ''' </summary>
    Private Function patientRestrictSeek(ByVal Ymd As String, ByVal Jumin As String, _
                                ByVal Yuhyung As String, ByVal Suname As String, _
                                Optional ByVal nonMessage As Boolean = False) As Boolean
        Dim result As Boolean
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        Dim msg2 As String

        Try
            sql = " SELECT * FROM nmessage2 "
            sql = sql & " WHERE msg2_ymd <= '" & SqlText(Ymd) & "' "
            sql = sql & " AND msg2_jumin = " & Encryptsql(Jumin) & " "
            sql = sql & " AND msg2_yuhyung = '" & SqlText(Yuhyung) & "' "
            sql = sql & " AND msg2_suname = '" & SqlText(Suname) & "' "
            sql = sql & " ORDER BY msg2_ymd DESC "

            dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return False
        End Try

        If dt.Rows.Count = 0 Then
            result = False
        Else
            msg2 = Trim(dt.Rows(0)("msg2_etc17") & "")
            ' Values whose numeric value falls outside 1..2 are blanked. Of the remaining values,
            ' only the exact text "02" counts below, so a stored "2" gives False.
            If Val(msg2) < 1 Or Val(msg2) > 2 Then msg2 = ""

            dt.Dispose()
            dt = Nothing

            Dim tmpstr As String = Trim(msg2)
            Select Case tmpstr
                Case "02"
                    result = True
                    If Not nonMessage Then
                        ' The message tells the user that the patient is under a benefit
                        ' restriction and must pay 100% themselves, though a claim can still be
                        ' made.
                        Msg(Suname & "님은 급여제한 대상자입니다.!!" & vbCrLf & _
                            "환자가 100%본인부담하여야 합니다.!!" & vbCrLf & _
                            "단, 청구는 가능합니다.!!", MessageBoxButtons.OK, 1, "")
                    End If
                Case Else
                    result = False
            End Select
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns the smallest non-blank it_etc12, compared as text, from it rows with the same Chart
    ''' and Fymd and an Ibymd before the one given. It returns "" when there is none or the query
    ''' fails.
    ''' </summary>
    Private Function firstWDRGDateSeek(ByVal Chart As String, ByVal Fymd As String, _
                                ByVal Ibymd As String) As String
        Dim result As String
        Dim sql As String = ""
        Dim dt As DataTable = Nothing

        Try
            sql = " SELECT it_etc12 FROM it "
            sql = sql & " WHERE it_chart = '" & SqlText(Chart) & "' "
            sql = sql & " AND it_fymd = '" & SqlText(Fymd) & "' "
            sql = sql & " AND it_ibymd < '" & SqlText(Ibymd) & "' "
            sql = sql & " AND it_etc12 <> '' "
            sql = sql & " ORDER BY it_etc12 ASC "

            dt = modCommon.My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return ""
        End Try

        If dt.Rows.Count = 0 Then
            result = ""
        Else
            result = Trim(dt.Rows(0)("it_etc12") & "")
        End If

        dt.Dispose()
        dt = Nothing

        Return result
    End Function

    ''' <summary>
    ''' Looks up the bsh_auto of the bsh row linked to the given it entry on one exact date. It
    ''' returns 0 when nothing matches or the query fails, so 0 means not found.
    ''' </summary>
    Private Function bshAutoSeek(ByVal itAuto As Double, _
                       ByVal Chart As String, ByVal Ibymd As String, _
                       ByVal Ymd As String) As Double
        Dim result As Double
        Dim dt As DataTable = Nothing
        Dim sql As String = ""

        Try
            sql = " SELECT bsh_auto FROM bsh "
            ' itAuto is inserted as a bare number with no quotes, unlike the text keys that
            ' follow.
            sql = sql & " WHERE bsh_itauto = " & itAuto & " "
            sql = sql & " AND bsh_chart = '" & SqlText(Chart) & "' "
            sql = sql & " AND bsh_ibymd = '" & SqlText(Ibymd) & "' "
            sql = sql & " AND bsh_ymd = '" & SqlText(Ymd) & "' "

            dt = modCommon.My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return 0
        End Try

        If dt.Rows.Count = 0 Then
            result = 0
        Else
            ' Only the first matching row is used; with no ORDER BY, which row that is among
            ' several matches is left to the database.
            result = dt.Rows(0)("bsh_auto")
        End If

        dt.Dispose()
        dt = Nothing

        Return result
    End Function

    Private Sub sprIt_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles ItemSheet.CellClick
        ' A left click only sets an ascending sort icon on the clicked column, and it always
        ' targets Sheets(0) whichever sheet is active.
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            '//Column sort icon.
            ItemSheet.Sheets(0).Columns(e.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        End If
    End Sub

    Private Sub btnBSLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBSLoad.Click
        ' Opens FrmBsState modally over this form, set up through firstSetting with True and a
        ' blank second argument. It is disposed once it closes.
        Dim sBsState As New FrmBsState

        sBsState.firstSetting(True, "")

        sBsState.StartPosition = FormStartPosition.CenterParent
        sBsState.ShowDialog()
        sBsState.Dispose()
    End Sub

End Class
