' Loads one inpatient admission into the form and supplies helpers for the billing grid, day
' counts, printing and lookups. ibwonLoad picks the admission, either from a given admission date
' or from the one active today through ibwonIngSeek, which fills the shared CurrentInpatient
' record. It then sets the status label, applies a permission check and hands off to the display,
' history and payment routines. Every query string is built by concatenating values passed through
' EscapeSqlValue and run with My_SELECT on myCon. A failed query is logged through ErrLog2 and the
' routine returns its default result.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Excel
Imports pelnodexModCommon
Imports pelnodexCalculateStructure.clsCalculateStructure

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Attaches a combo editor to column 10 of one sprChung row when that row's settings allow it.
    ''' Column 1 is compared as a string with yyyyMMdd literals, so it must keep that fixed-width
    ''' form for the ordering checks to hold.
    ''' </summary>
    Private Sub ingComboAdd(ByVal Row As Integer)
        Dim WChuGb As String
        Dim WIc, Wgam, intIc, windaeSulbun, WyongdoCd As String
        WIc = Microsoft.VisualBasic.Left(cmbIndex.Text, 1)
        With sprChung.ActiveSheet
            windaeSulbun = Microsoft.VisualBasic.Left(.Cells(Row, 0).Value, 2)
            Wgam = Microsoft.VisualBasic.Trim(.Cells(Row, 1).Value)
            WChuGb = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("협진").Index).Value, 1)
            WyongdoCd = Microsoft.VisualBasic.Left(Trim(.Cells(Row, 7).Value), 2)
            intIc = Microsoft.VisualBasic.Left(.Cells(Row, 9).Value, 1)

            ' Nothing happens unless the column 0 prefix and column 1 are non-blank and the first
            ' two characters of column 7 form a number of at least 1.
            If Not (Microsoft.VisualBasic.Trim(windaeSulbun) = "" Or Trim(Wgam) = "" Or (Not IsNumeric(WyongdoCd) Or Val(WyongdoCd) < 1)) Then
                Dim wflexList As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                wflexList.Editable = True
                wflexList.ListWidth = 200
                Select Case Trim(WChuGb)
                    Case "3" '@협진
                        ' Rows whose "협진" column starts with "3" skip both branches below and are
                        ' handed to sanghaeComboSet on the "ing" column.
                        Call sanghaeComboSet(Row, .Columns("ing").Index, windaeSulbun)
                    Case Else
                        ' First branch: Setup104 must be "Y", the row date must sort after
                        ' Setup106, and column 9 must start with "0" or "3".
                        If UCase(WSREC.Setup104) = "Y" And Trim(Wgam) > Trim(WSREC.Setup106) _
                        And (Trim(intIc) = "0" Or Trim(intIc) = "3") Then
                            ' Every GoTo movenext jumps to the end of the sub, so column 10 keeps
                            ' its current cell type.
                            If Not LtcDrgCheck.Checked Then GoTo movenext
                            If Not (Trim(windaeSulbun) = "04" Or Trim(windaeSulbun) = "05" Or Trim(windaeSulbun) = "07" Or Trim(windaeSulbun) = "08") Then GoTo movenext
                            ' Codes 05, 07 and 08 also need a date on or after 20080101; for
                            ' example, "05" with "20071231" is skipped, while "04" with the same
                            ' date still gets the list.
                            If (Trim(windaeSulbun) = "05" Or Trim(windaeSulbun) = "07" Or Trim(windaeSulbun) = "08") And Trim(Wgam) < "20080101" Then GoTo movenext
                            wflexList.Editable = True
                            wflexList.Items = New String() {"0 계속", "1 종료"}
                            ' The cell type is replaced for this one row's column 10 only, not for
                            ' the whole column.
                            .Cells(Row, 10).CellType = wflexList

                        ElseIf UCase(WSREC.Setup238) = "Y" And Trim(Wgam) > Trim(WSREC.Setup239) _
                        And Trim(Wgam) >= "20150715" And (Trim(intIc) = "1" Or Trim(intIc) = "9") Then
                            ' Second branch: Setup238 must be "Y", the date must sort after
                            ' Setup239 and not before 20150715, column 9 must start with "1" or
                            ' "9", and only codes 04 and 05 qualify.
                            If Not LtcDrgCheck.Checked Then GoTo movenext
                            If Not (Trim(windaeSulbun) = "04" Or Trim(windaeSulbun) = "05") Then GoTo movenext
                            wflexList.Editable = True
                            wflexList.Items = New String() {"0 포함(보조활동)", "1 미포함(보조활동)"}
                            .Cells(Row, 10).CellType = wflexList
                        End If
                End Select
            End If
        End With
movenext:
    End Sub
    ''' <summary>
    ''' Returns two inclusive day totals over the ich rows of one chart and admission where ch_jabo
    ''' is '0'. JungiLsu sums each row from its start to the earlier of its end and Eymd. YIlsu sums
    ''' only the overlap of each row with Symd..Eymd. For example, a row from day 1 to day 10 of a
    ''' month, with Symd on day 5 and Eymd on day 31, adds 10 to JungiLsu and 6 to YIlsu.
    ''' </summary>
    Public Sub JungiLsuGaesan(ByVal Chart As String, ByVal Ibymd As String, ByVal Teymd As String, ByVal Kwamok As String, ByRef JungiLsu As Single, Optional ByVal Symd As String = "", Optional ByVal Eymd As String = "", Optional ByRef YIlsu As Single = 0)
        Dim Mysql As String
        Dim MyDt As DataTable
        Dim MyRow As DataRow
        Dim Wymd As String
        Dim WIlsu As Single
        Dim WJungiLsu As Single
        Dim BfYmd As String
        Dim AfYmd As String
        Dim I As Integer
        Dim intDate As Integer
        Dim Ymd As String
        Dim Ldata As Single

        MyDt = Nothing
        Mysql = ""
        Wymd = Format(Date.Now, "yyyyMMdd")
        WJungiLsu = 0
        ' YIlsu is reset before the query, so on a query failure it comes back as 0 while JungiLsu
        ' keeps the caller's value.
        YIlsu = 0
        Try
            Mysql = " SELECT ch_startymd, ch_endymd FROM ich "
            Mysql = Mysql & " WHERE ch_chart = '" & EscapeSqlValue(Chart) & "' "
            Mysql = Mysql & " AND ch_ibymd = '" & EscapeSqlValue(Ibymd) & "' "
            Mysql = Mysql & " AND ch_jabo = '0' "
            Mysql = Mysql & " AND ch_startymd <= '" & EscapeSqlValue(Eymd) & "' "
            ' A blank Kwamok drops the subject filter and counts rows from every subject.
            If Trim(Kwamok) <> "" Then Mysql = Mysql & " AND ch_kwamok = '" & EscapeSqlValue(Kwamok) & "'  "
            Mysql = Mysql & " ORDER BY ch_startymd ASC "

            MyDt = My_SELECT(myCon, Mysql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(Mysql, True)
            Exit Sub
        End Try

        If MyDt.Rows.Count > 0 Then
            For Each MyRow In MyDt.Rows
                Ldata = 0
                BfYmd = Trim(MyRow.Item("ch_startymd") & "")
                AfYmd = Trim(MyRow.Item("ch_endymd") & "")
                ' Format(Val(x), "0000-00-00") turns a yyyyMMdd string into a dashed date. A row
                ' whose start does not parse is skipped entirely, while a blank end is allowed and
                ' means the stay is still open.
                If IsDate(Format(Val(BfYmd), "0000-00-00")) Then
                    If Trim(AfYmd) = "" OrElse IsDate(Format(Val(AfYmd), "0000-00-00")) Then
                        If Trim(BfYmd) <= Trim(Eymd) Then
                            ' An open or later-ending stay is cut off at Eymd; otherwise it runs
                            ' to its own end date. The +1 counts both end days.
                            If Trim(AfYmd) = "" Then
                                Ldata = DateDiff("d", Format(Val(BfYmd), "0000-00-00"), Format(Val(Eymd), "0000-00-00")) + 1
                            ElseIf Trim(AfYmd) > Trim(Eymd) Then
                                Ldata = DateDiff("d", Format(Val(BfYmd), "0000-00-00"), Format(Val(Eymd), "0000-00-00")) + 1
                            Else
                                Ldata = DateDiff("d", Format(Val(BfYmd), "0000-00-00"), Format(Val(AfYmd), "0000-00-00")) + 1
                            End If
                            WJungiLsu += Ldata
                        End If

                        ' An open stay counts from the later of its start and Symd up to Eymd, and
                        ' contributes nothing if it starts after Eymd.
                        If Trim(AfYmd) = "" Then
                            If Trim(BfYmd) <= Trim(Symd) Then
                                YIlsu = YIlsu + DateDiff("d", Format(Val(Symd), "0000-00-00"), Format(Val(Eymd), "0000-00-00")) + 1
                            ElseIf Trim(BfYmd) <= Trim(Eymd) Then
                                YIlsu = YIlsu + DateDiff("d", Format(Val(BfYmd), "0000-00-00"), Format(Val(Eymd), "0000-00-00")) + 1
                            End If
                        ElseIf Trim(AfYmd) >= Symd Then
                            If Trim(BfYmd) <= Trim(Symd) Then
                                If Trim(AfYmd) <= Trim(Eymd) Then
                                    YIlsu = YIlsu + DateDiff("d", Format(Val(Symd), "0000-00-00"), Format(Val(AfYmd), "0000-00-00")) + 1
                                Else
                                    YIlsu = YIlsu + DateDiff("d", Format(Val(Symd), "0000-00-00"), Format(Val(Eymd), "0000-00-00")) + 1
                                End If
                            Else
                                If Trim(AfYmd) <= Trim(Eymd) Then
                                    YIlsu = YIlsu + DateDiff("d", Format(Val(BfYmd), "0000-00-00"), Format(Val(AfYmd), "0000-00-00")) + 1
                                Else
                                    YIlsu = YIlsu + DateDiff("d", Format(Val(BfYmd), "0000-00-00"), Format(Val(Eymd), "0000-00-00")) + 1
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        MyDt.Dispose()
        MyDt = Nothing

        ' JungiLsu is written only here, after every row has been processed.
        JungiLsu = WJungiLsu

    End Sub

    ''' <summary>
    ''' Resizes and zeroes the Total counters. The four ib/hyup arrays end with upper bound 5, and
    ''' the six jang/teuk/jea arrays end with upper bound 2.
    ''' </summary>
    Private Sub TotalClear()
        Dim I As Integer

        For I = 0 To 5
            ' ReDim Preserve on each pass grows the array one slot at a time. Larger existing
            ' arrays are cut to this size, because the final pass sets the last bound.
            ReDim Preserve Total.ib_yang_cnt(I)
            ReDim Preserve Total.ib_han_cnt(I)
            ReDim Preserve Total.hyup_yang_cnt(I)
            ReDim Preserve Total.hyup_han_cnt(I)
            Total.ib_yang_cnt(I) = 0
            Total.ib_han_cnt(I) = 0
            Total.hyup_yang_cnt(I) = 0
            Total.hyup_han_cnt(I) = 0

            ' Only passes 0 to 2 touch the jang, teuk and jea arrays, which fixes their size at
            ' three elements.
            If I <= 2 Then
                ReDim Preserve Total.jang_yang_cnt(I)
                ReDim Preserve Total.jang_han_cnt(I)
                ReDim Preserve Total.teuk_yang_cnt(I)
                ReDim Preserve Total.teuk_han_cnt(I)
                ReDim Preserve Total.jea_yang_cnt(I)
                ReDim Preserve Total.jea_han_cnt(I)
                Total.jang_yang_cnt(I) = 0
                Total.jang_han_cnt(I) = 0
                Total.teuk_yang_cnt(I) = 0
                Total.teuk_han_cnt(I) = 0
                Total.jea_yang_cnt(I) = 0
                Total.jea_han_cnt(I) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' After the user confirms, prints the active sheet of ItemSheet with a header showing today's
    ''' date, the year and month taken from YmdPicker, and the selected insurance type.
    ''' </summary>
    Private Sub Listprint()
        Dim yuhyung As String
        Dim fn As String
        Dim i As Integer
        yuhyung = ""
        If Msg("출력하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = DialogResult.Cancel Then Exit Sub


        i = InsuranceTypeCombo.SelectedIndex
        ' Indexes 0 through 6 map to a type label; any other index leaves the label blank.
        Select Case i
            Case 0
                yuhyung = "전      체"
            Case 1
                yuhyung = "보      험"
            Case 2
                yuhyung = "의료급여"
            Case 3
                yuhyung = "일      반"
            Case 4
                yuhyung = "자      보"
            Case 5
                yuhyung = "산      재"
            Case 6
                yuhyung = "보험 100%"
        End Select

        With ItemSheet.ActiveSheet.PrintInfo
            fn = "/fn""굴림""/fz""" & 18 & """"
            ' The header uses Spread print codes: /fn sets the font name, /fz the font size, /l,
            ' /c and /r the alignment, and /n a new line. Year and month are read from characters
            ' 1-4 and 6-7 of YmdPicker.Value.
            .Header = fn & "/l                    <  청 구 입퇴원 관리 >" & "/n/n/n" & "/fn""굴림""/fz""" & 10 & """/l" & "▶ 출력일자 : " & Format(Format(Date.Now, "yyyyMMdd"), "####-##-##") & "    ▶ 출력년월 : " & Microsoft.VisualBasic.Left(YmdPicker.Value, 4) & " 년  " & Microsoft.VisualBasic.Mid(YmdPicker.Value, 6, 2) & " 월" & "    ▶ 유형 : " & yuhyung & "/fn""굴림""/fz""" & 10 & """" & "/r/c/n"

            .UseMax = True
            .PrintType = FarPoint.Win.Spread.PrintType.All
            .UseSmartPrint = True
            ItemSheet.PrintSheet(ItemSheet.ActiveSheetIndex)
        End With
    End Sub
    ''' <summary>
    ''' Looks up pt_myung for a postal code and returns it with Bunji appended after a space. It
    ''' returns "" when there is no match or the query fails.
    ''' </summary>
    Private Function jusoSeek(ByVal Post As String, ByVal Bunji As String) As String
        Dim Mysql As String
        Dim MyDt As DataTable
        Dim MyRow As DataRow

        MyDt = Nothing
        Mysql = ""
        Try
            Mysql = " SELECT pt_myung FROM pt "
            Mysql = Mysql & " WHERE pt_post = '" & EscapeSqlValue(Post) & "' "

            MyDt = My_SELECT(myCon, Mysql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(Mysql, True)
            Return ""
        End Try

        If MyDt.Rows.Count = 0 Then
            jusoSeek = ""
        Else
            jusoSeek = Trim(MyDt.Rows(0).Item("pt_myung") & "") & " " & Bunji
        End If

        MyDt.Dispose()
        MyDt = Nothing
    End Function

    ''' <summary>
    ''' Uses the newest bsh row dated on or before Startymd for this admission; without one, it
    ''' falls back to the first two characters of JinCombo. The result is True only when
    ''' JinchalCheck3 maps that value to "03".
    ''' </summary>
    Private Function npConsultCheck(ByVal Chart As String, ByVal Ibymd As String, ByVal Startymd As String) As Boolean
        Dim Mysql As String
        Dim WJin As String
        Dim MyDt As DataTable
        Dim MyRow As DataRow

        MyDt = Nothing
        Mysql = ""
        Try
            Mysql = " SELECT * FROM bsh "
            Mysql = Mysql & " WHERE bsh_chart = '" & EscapeSqlValue(Chart) & "' "
            Mysql = Mysql & " AND bsh_ibymd = '" & EscapeSqlValue(Ibymd) & "' "
            Mysql = Mysql & " AND bsh_ymd <= '" & EscapeSqlValue(Startymd) & "' "
            Mysql = Mysql & " ORDER BY bsh_ymd DESC "
            MyDt = My_SELECT(myCon, Mysql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(Mysql, True)
            Return False
        End Try

        If MyDt.Rows.Count = 0 Then
            WJin = Microsoft.VisualBasic.Left(JinCombo.Text, 2)
        Else
            WJin = Trim(MyDt.Rows(0).Item("bsh_jinchal") & "")
        End If

        MyDt.Dispose()
        MyDt = Nothing

        Dim chk As String = JinchalCheck3(WJin, Startymd, "", "", "0")

        npConsultCheck = False

        If Trim(chk) = "03" Then
            npConsultCheck = True
        End If
    End Function

    Public Function ibwonLoad(ByVal Chart As String, Optional ByVal Ibymd As String = "") As Boolean
        Dim Wymd As String
        Dim bfTe As Integer
        Dim WTe As Integer
        Wymd = Format(Date.Now, "yyyyMMdd")
        ' Clearing the form and the shared record first keeps the previous patient's data from
        ' leaking into a failed or partial load.
        Clear()
        CurrentInpatient.Initialize()

        '이동된환자 이동확인
        If Trim(Ibymd) <> "" Then
            ' With an admission date, that exact admission is read by chart. Without one, the
            ' admission active today is searched. In either case, if nothing is found, the
            ' personal data lookup must succeed or the load stops.
            If itReadFromChart(CurrentInpatient, Chart, Ibymd, False) = False Then
                If injukSeek_It(Chart, Ibymd) = False Then
                    Msg("인적사항을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
                InpatientStatusLabel.Text = " ☆ 미 입원중인 환자입니다.!!"
                InpatientStatusLabel.ForeColor = Color.FromArgb(255, 192, 192)
            Else

                ' A non-blank discharge date earlier than today marks the stay as finished. Any
                ' other value, including a future discharge date, shows the patient as admitted.
                If Trim(CurrentInpatient.Teymd) <> "" And Trim(CurrentInpatient.Teymd) < Trim(Wymd) Then
                    InpatientStatusLabel.Text = " ☆ 퇴원완료된 환자입니다.!!"
                    InpatientStatusLabel.ForeColor = Color.White
                Else
                    InpatientStatusLabel.Text = " ☆ 입원중인 환자입니다.!!"
                    InpatientStatusLabel.ForeColor = Color.FromArgb(255, 255, 192)
                End If
            End If
        Else
            If ibwonIngSeek(Chart, Wymd, False) = False Then
                If injukSeek_It(Chart, Wymd) = False Then
                    Msg("인적사항을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
                InpatientStatusLabel.Text = " ☆ 미 입원중인 환자입니다.!!"
                InpatientStatusLabel.ForeColor = Color.FromArgb(255, 192, 192)
            Else
                If Trim(CurrentInpatient.Teymd) <> "" And Trim(CurrentInpatient.Teymd) < Trim(Wymd) Then
                    InpatientStatusLabel.Text = " ☆ 퇴원완료된 환자입니다.!!"
                    InpatientStatusLabel.ForeColor = Color.White
                Else
                    InpatientStatusLabel.Text = " ☆ 입원중인 환자입니다.!!"
                    InpatientStatusLabel.ForeColor = Color.FromArgb(255, 255, 192)
                End If
            End If
        End If

        ' With Setup153 "Y", a record with Gubun "2" and Ing "1" is refused only for user part
        ' "0". The form is cleared again before returning False, while parts "8", "9" and all
        ' others continue.
        If UCase(WSREC.Setup153) = "Y" And Trim(CurrentInpatient.Gubun) = "2" And Trim(CurrentInpatient.Ing) = "1" Then
            Select Case UCase(CurrentUser.Part)
                Case "8", "9" '의무기록
                Case "0"
                    Msg("입퇴원완료된 환자를 확인할 권한이 없습니다.!!", MessageBoxButtons.OK, 1, "")
                    Clear()
                    Return False
            End Select
        End If

        Call InjukRead(CurrentInpatient.Chart, CurrentInpatient.Yuhyung, CurrentInpatient.Ibymd)
        itDisplay()
        ' A positive Auto key selects chDisplay; otherwise the screen is filled as a new entry by
        ' newDisplay.
        If CurrentInpatient.Auto > 0 Then
            chDisplay()
        Else
            newDisplay()
        End If

        Call IbwonHistoryLoad(CurrentInpatient.Chart)
        sunapList()

        Return True

    End Function
    ''' <summary>
    ''' Finds an it row for the chart admitted on or before Ymd that is either not Gubun '2' or was
    ''' discharged on or after Ymd. Only the first returned row is used.
    ''' </summary>
    Private Function ibwonIngSeek(ByVal Chart As String, ByVal Ymd As String, Optional ByVal notDataRead As Boolean = False) As Boolean
        Dim Mysql As String
        Dim MyDt As DataTable
        Dim MyRow As DataRow

        MyDt = Nothing
        Mysql = ""
        Dim wAuto As Double
        Try
            Mysql = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
            Mysql = Mysql & " WHERE it_chart = '" & EscapeSqlValue(Chart) & "' "
            Mysql = Mysql & " AND it_ibymd <= '" & EscapeSqlValue(Ymd) & "' "
            Mysql = Mysql & " AND ( it_gubun <> '2' "
            Mysql = Mysql & " OR ( it_gubun = '2' AND it_teymd >= '" & EscapeSqlValue(Ymd) & "' )) "
            MyDt = My_SELECT(myCon, Mysql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(Mysql, True)
            Return False
        End Try

        If MyDt.Rows.Count = 0 Then
            MyDt.Dispose()
            MyDt = Nothing
            Return False
        End If

        ' In check-only mode nothing is loaded, and a row whose discharge date equals Ymd counts
        ' as not found.
        If notDataRead Then
            If Trim(MyDt.Rows(0).Item("it_teymd") & "") = Trim(Ymd) Then
                MyDt.Dispose()
                MyDt = Nothing
                Return False
            End If
        Else
            ' In load mode, the row's it_auto key is used to fill CurrentInpatient through
            ' itReadFromAuto.
            wAuto = CDbl(MyDt.Rows(0).Item("it_auto"))
            itReadFromAuto(CurrentInpatient, wAuto)
        End If

        MyDt.Dispose()
        MyDt = Nothing

        Return True

    End Function
End Class
