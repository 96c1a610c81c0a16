' Builds the inpatient list for a date/time range and filters, then loads the doctor combo and the
' ward codes that feed those filters. ITQuery gets records from ItQueryClass and writes one spread
' row per record. Consecutive records with the same chart, admission date and type count as one
' stay, and only that stay's first row feeds the headcount tallies. Day totals and four summary
' rows go under the last record. JinchalAdd fills cmbGubun and Get_ListWard returns the ward list
' that ITQuery takes as listWard.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True only when at least one record was listed; an empty result shows a message and
    ''' returns False.
    ''' </summary>
    Private Function ITQuery(ByVal sSaup As String, ByVal sJinchal As String, ByVal Symd As String, ByVal Eymd As String, ByVal STime As String, ByVal ETime As String, ByVal sSex As String, ByVal sYuhyung As String, ByVal sGongsang As String, ByVal sbohun As String, ByVal listWard As List(Of String)) As Boolean
        Dim inp As Boolean
        Dim hold_Chart As String
        Dim cGubun As String
        Dim fingerprint As String

        ITQuery = False

        Dim ibIlsu As Long
        Dim ibTermIlsu As Long
        Dim npIlsu As Long
        Dim npTermIlsu As Long

        ' Disabled before the loop, which calls Application.DoEvents, so the button cannot be
        ' clicked while the loop pumps UI messages.
        cmdStart1.Enabled = False

        hold_Chart = ""

        With sprList.ActiveSheet
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
        End With

        ibIlsu = 0
        ibTermIlsu = 0
        npIlsu = 0
        npTermIlsu = 0

        ''''''''''''''''''''''''''
        ''' 조회
        ''''''''''''''''''''''''''
        Dim query As ItQueryClass

        Dim itRecord As List(Of ItQueryRecord)

        ' The constructor takes the arguments in a different order from this method's parameters,
        ' so keep them matched by name when editing either list.
        query = New ItQueryClass(Me, Symd, STime, Eymd, ETime, sSaup, sYuhyung, sJinchal, sGongsang, sbohun, sSex, listWard)

        itRecord = query.GetList()

        ' Counters are cleared before the empty check, so an empty search still resets the
        ' previous counts.
        Call CountClear()

        If itRecord.Count = 0 Then
            Call modCommon.Msg("해당하는 기간에 입원환자가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
            Exit Function
        End If

        Dim iRow As Integer = 0
        Dim Bohun(9) As Long
        Dim tBohun(9) As Long
        Dim tIlsu(9) As Long

        Bar.Maximum = itRecord.Count
        Bar.Value = 0

        '에러막기
        sprList.AllowCellOverflow = False

        With sprList.ActiveSheet
            ' The four extra rows hold the summary lines. With 10 records, rows 0–9 are data, row
            ' 10 holds the totals and rows 11–13 hold the three headcount lines, making 14 rows.
            .RowCount = itRecord.Count + 4

            For Each itrow In itRecord
                inp = False

                ' Only adjacent records are compared. Two matching records split by a different
                ' one are counted as two stays.
                fingerprint = itrow.Chart & itrow.Ibymd & itrow.Yuhyung

                ' Only the first row of each group runs IbwonIlsuSeek and the type tallies. Later
                ' rows of the group skip both but are still listed and added to the day totals
                ' below.
                If Trim(hold_Chart) <> Trim(fingerprint) Then
                    Call query.FindIbwonIlsu.IbwonIlsuSeek(itrow.Chart, itrow.Ibymd, itrow.Ibymd, itrow.Teymd, Symd, Eymd, itrow.ibIlsu, itrow.ibTermIlsu, itrow.npIlsu, itrow.npTermIlsu)

                    ' The sub-type breakdown covers type "05" only, and only Jongbl values 1, 2, 4
                    ' and 7 are counted. Any other value is ignored.
                    If Trim(itrow.Yuhyung) = "05" Then
                        Select Case Val(itrow.Jongbl)
                            Case "1"
                                Bohun(1) += 1
                            Case "2"
                                Bohun(2) += 1
                            Case "4"
                                Bohun(4) += 1
                            Case "7"
                                Bohun(7) += 1
                        End Select
                    End If
                    hold_Chart = Trim(fingerprint)
                    inp = True
                End If

                .Cells(iRow, .Columns("차트번호").Index).Value = Trim(itrow.Chart)
                .Cells(iRow, .Columns("유형").Index).Value = yuhyungCategorySeek(itrow.Yuhyung, itrow.Jongbl, itrow.Gongsang, itrow.SaupKiho, 2)
                .Cells(iRow, .Columns("수진자").Index).Value = Trim(itrow.Suname)
                .Cells(iRow, .Columns("성").Index).Value = Trim(itrow.Sex)
                .Cells(iRow, .Columns("나이").Index).Value = Val(itrow.Nai)
                .Cells(iRow, .Columns("진료실").Index).Value = If(itrow.JinchalMyung = "", " ", itrow.JinchalMyung)
                .Cells(iRow, .Columns("병실").Index).Value = If(itrow.bsCode = "", " ", ItLookup.GetBsCodeStr(itrow.bsCode))
                .Cells(iRow, .Columns("초재").Index).Value = If(itrow.ChorenraTia = "", " ", Trim(itrow.ChorenraTia))
                .Cells(iRow, .Columns("최초입원일").Index).Value = If(itrow.FIbymd = "", " ", Dtrim(itrow.FIbymd))

                .Cells(iRow, .Columns("입원일자").Index).Value = If(itrow.Ibymd = "", " ", Dtrim(itrow.Ibymd))
                .Cells(iRow, .Columns("퇴원일자").Index).Value = If(itrow.Teymd = "", " ", Dtrim(itrow.Teymd))

                ' The discharge time is written only when a discharge date exists, so the cell
                ' stays untouched for patients still admitted.
                If Not String.IsNullOrWhiteSpace(itrow.Teymd) Then
                    .Cells(iRow, .Columns("퇴원시간").Index).Value = If(itrow.Tetime = "", " ", Ttrim(itrow.Tetime))
                End If

                .Cells(iRow, .Columns("입원1").Index).Value = itrow.ibTermIlsu
                .Cells(iRow, .Columns("정신1").Index).Value = itrow.npTermIlsu
                .Cells(iRow, .Columns("입원2").Index).Value = itrow.ibIlsu
                .Cells(iRow, .Columns("정신2").Index).Value = itrow.npIlsu

                ' Format with "#,###" turns 1234 into "1,234" and turns 0 into an empty string, so
                ' a zero count shows as a blank cell.
                CellX(sprList.ActiveSheet, iRow, "이전입원일수").Value = Format(itrow.prevIlsu, "#,###")
                .Cells(iRow, .Columns("사업기호").Index).Value = If(itrow.SaupKiho = "", " ", itrow.SaupKiho)
                .Cells(iRow, .Columns("사업명칭").Index).Value = If(itrow.SaupMyung = "", " ", itrow.SaupMyung)
                .Cells(iRow, .Columns("전화번호").Index).Value = If(itrow.Tel = "", " ", itrow.Tel)

                .Cells(iRow, .Columns("핸드폰번호").Index).Value = If(itrow.hpTel = "", " ", itrow.hpTel)
                .Cells(iRow, .Columns("보호자핸드폰번호").Index).Value = itrow.bohoTel
                .Cells(iRow, .Columns("보호자성명").Index).Value = itrow.bohoName
                .Cells(iRow, .Columns("보호자관계").Index).Value = itrow.bohoKwange
                .Cells(iRow, .Columns("생년월일").Index).Value = If(itrow.birtDay = "", " ", Dtrim(itrow.birtDay))

                .Cells(iRow, .Columns("주민번호").Index).Value = getJuminText(itrow.Jumin)

                ' 주소 컬럼이 표시되어 있는 경우에만 존재
                If query.jusoDisp Then
                    .Cells(iRow, .Columns("주소").Index).Value = If(itrow.Juso = "", " ", itrow.Juso)
                    .Cells(iRow, .Columns("특이사항").Index).Value = If(itrow.Chamgo = "", " ", itrow.Chamgo)
                    .Cells(iRow, .Columns("입퇴원참고사항").Index).Value = If(itrow.itChamgo = "", " ", itrow.itChamgo)
                    .Cells(iRow, .Columns("추천인").Index).Value = If(itrow.Introducer = "", " ", itrow.Introducer)
                End If

                If query.skDisp Then
                    ' 주상병 컬럼이 표시되어 있는 경우에만 존재
                    query.GetSKData(itrow.skCode, itrow.Skmyung, itrow.Saup, itrow.Chart, itrow.Yuhyung, Eymd, itrow.Teymd)
                    .Cells(iRow, .Columns("주상병코드").Index).Value = If(itrow.skCode = "", " ", itrow.skCode)
                    .Cells(iRow, .Columns("주상병명칭").Index).Value = If(itrow.Skmyung = "", " ", itrow.Skmyung)
                End If

                If query.ibYuhyungDisp Then
                    .Cells(iRow, .Columns("입원유형(청구)").Index).Value = GetIbwonYuhyung("입원유형", itrow.IbYuhyung)
                    .Cells(iRow, .Columns("입원유형").Index).Value = GetIbwonYuhyung("입원유형2", itrow.ibYuhyung2)
                    .Cells(iRow, .Columns("퇴원유형").Index).Value = GetIbwonYuhyung("퇴원유형", itrow.TeYuhyung)
                    .Cells(iRow, .Columns("퇴원후거주지").Index).Value = GetIbwonYuhyung("퇴원후거주지", itrow.TePlace)
                End If

                .Cells(iRow, .Columns("보훈").Index).Value = GetBohunStr(itrow.bohun)

                ' These totals take every row, including repeated rows of one stay. The per-type
                ' day tallies below take only each group's first row.
                ibIlsu += itrow.ibIlsu
                ibTermIlsu += itrow.ibTermIlsu
                npIlsu += itrow.npIlsu
                npTermIlsu += itrow.npTermIlsu
                If inp = True Then
                    cGubun = Trim(itrow.Yuhyung)

                    ' Yuhyung codes 04–09 each update one label. Codes outside that range are
                    ' listed but left out of every headcount and of lblNum.
                    Select Case cGubun
                        Case "04"
                            tBohun(4) += 1
                            tIlsu(4) += itrow.ibTermIlsu
                            lblBohum.Text = tBohun(4)
                        Case "05"
                            tBohun(5) += 1
                            tIlsu(5) += itrow.ibTermIlsu
                            lblBoho.Text = tBohun(5)
                        Case "06"
                            tBohun(6) += 1
                            tIlsu(6) += itrow.ibTermIlsu
                            lblIlban.Text = tBohun(6)
                        Case "07"
                            tBohun(7) += 1
                            tIlsu(7) += itrow.ibTermIlsu
                            lblJabo.Text = tBohun(7)
                        Case "08"
                            tBohun(8) += 1
                            tIlsu(8) += itrow.ibTermIlsu
                            lblSanjae.Text = tBohun(8)
                        Case "09"
                            tBohun(9) += 1
                            tIlsu(9) += itrow.ibTermIlsu
                            Percent100Label.Text = tBohun(9)
                    End Select
                End If
                ' Refreshed on every row so the visible count keeps up while DoEvents repaints. It
                ' sums only slots 4–9.
                lblNum.Text = tBohun(4) + tBohun(5) + tBohun(6) + tBohun(7) + tBohun(8) + tBohun(9)
                iRow += 1
                Bar.Value += 1
                Application.DoEvents()
            Next
        End With

        With sprList.ActiveSheet
            ' Row heights are fitted after all values are written, so wrapped text sets the final
            ' height.
            For cnts As Integer = 0 To (.RowCount - 1)
                .SetRowHeight(cnts, .GetPreferredRowHeight(cnts))
            Next

            ' Overflow is switched back on before the summary text is written so those long
            ' strings can run past the narrow 최초입원일 column.
            sprList.AllowCellOverflow = True

            ' iRow now points just past the last data row, which is the first reserved summary
            ' row.
            CellX(sprList.ActiveSheet, iRow, "최초입원일").Value = "     합 계 ==============>"
            CellX(sprList.ActiveSheet, iRow, "최초입원일").ForeColor = Color.Blue

            CellX(sprList.ActiveSheet, iRow, "입원1").Value = Format(myVal(ibTermIlsu), "#,###")
            CellX(sprList.ActiveSheet, iRow, "입원1").ForeColor = Color.Blue

            CellX(sprList.ActiveSheet, iRow, "정신1").Value = Format(myVal(npTermIlsu), "#,###")
            CellX(sprList.ActiveSheet, iRow, "정신1").ForeColor = Color.Blue

            CellX(sprList.ActiveSheet, iRow, "입원2").Value = Format(myVal(ibIlsu), "#,###")
            CellX(sprList.ActiveSheet, iRow, "입원2").ForeColor = Color.Blue

            CellX(sprList.ActiveSheet, iRow, "정신2").Value = Format(myVal(npIlsu), "#,###")
            CellX(sprList.ActiveSheet, iRow, "정신2").ForeColor = Color.Blue

            iRow += 1
            CellX(sprList.ActiveSheet, iRow, "최초입원일").Font = New Font("돋움", 11, FontStyle.Bold)
            ' Counts distinct stays per type, using the group tallies from the loop.
            CellX(sprList.ActiveSheet, iRow, "최초입원일").Value = "☞ 실 인 원 : #보험:" & CStr(tBohun(4)) & "  #의급:" & CStr(tBohun(5)) & "  #일반:" & CStr(tBohun(6)) & "  #자보:" & CStr(tBohun(7)) & "  #산재:" & CStr(tBohun(8)) & "  #100%:" & CStr(tBohun(9))
            CellX(sprList.ActiveSheet, iRow, "최초입원일").ForeColor = Color.FromArgb(128, 0, 0)

            iRow += 1
            CellX(sprList.ActiveSheet, iRow, "최초입원일").Font = New Font("돋움", 11, FontStyle.Bold)
            ' Sums each group's first-row ibTermIlsu per type, so it reports patient-days and not
            ' heads.
            CellX(sprList.ActiveSheet, iRow, "최초입원일").Value = "☞ 연 인 원 : #보험:" & CStr(tIlsu(4)) & "  #의급:" & CStr(tIlsu(5)) & "  #일반:" & CStr(tIlsu(6)) & "  #자보:" & CStr(tIlsu(7)) & "  #산재:" & CStr(tIlsu(8)) & "  #100%:" & CStr(tIlsu(9))
            CellX(sprList.ActiveSheet, iRow, "최초입원일").ForeColor = Color.FromArgb(128, 0, 0)
            iRow += 1
            CellX(sprList.ActiveSheet, iRow, "최초입원일").Font = New Font("돋움", 11, FontStyle.Bold)
            CellX(sprList.ActiveSheet, iRow, "최초입원일").ForeColor = Color.FromArgb(128, 0, 0)
            ' Uses the Bohun slots filled only for type "05" stays.
            CellX(sprList.ActiveSheet, iRow, "최초입원일").Value = "☞ #의급(1종:" & CStr(Bohun(1)) & "   2종:" & CStr(Bohun(2)) & "  행려: " & CStr(Bohun(4)) & "  2장애:" & CStr(Bohun(7)) & " )"

            ' Cuts the sheet back to the last row that holds data, so any reserved row left empty
            ' is removed.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1


        End With


        ITQuery = True


    End Function

    Private Function GetBohunStr(ByVal gubun As String) As String
        GetBohunStr = ""
        ' UCase lets a lowercase "s" match "S". Unknown codes are returned as passed.
        Select Case UCase(gubun)
            Case "0"
                GetBohunStr = "0 해당없음"
            Case "1"
                GetBohunStr = "1 (60%)감면대상자"
            Case "9"
                GetBohunStr = "9 (90%)참전유공자"
            Case "S"
                GetBohunStr = "S 상이자-7급"
            Case Else
                GetBohunStr = gubun
        End Select
    End Function

    ''' <summary>
    ''' Fills cmbGubun with doctors active on the end date picked in dtpEymd, then adds an
    ''' all-doctors entry.
    ''' </summary>
    Private Sub JinchalAdd()
        Dim sSql As String = ""
        Dim myDt As DataTable
        Dim hold As String = ""
        Dim sCode As String
        Dim sMyung As String
        Dim sDate As String

        cmbGubun.Items.Clear()

        Try
            ' The yyyyMMdd form lets the string comparisons in the query order dates correctly,
            ' since each digit position matches in significance.
            sDate = dtpEymd.Value.ToString("yyyyMMdd")

            ' A doctor is included if their start date is on or before the date, and their stop
            ' date is either blank or on or after it.
            sSql = String.Format(vbCrLf + "SELECT doctor_code, doctor_myung " +
              "FROM doctor " +
              vbCrLf + "WHERE doctor_ymd <= '{0}' " +
              vbCrLf + "AND ( " +
              vbCrLf + "  doctor_jungji = '' " +
              vbCrLf + "  OR (doctor_jungji <> '' AND doctor_jungji >= '{1}' )" +
              vbCrLf + ")" +
              vbCrLf + "ORDER BY doctor_code ASC, doctor_ymd DESC ",
                                sDate, sDate)

            myDt = My_SELECT(myCon, sSql, WSREC.DBDir)
        Catch ex As Exception
            ' On failure the SQL is logged and the combo stays empty.
            ErrLog2(sSql, True)
            Exit Sub
        End Try

        ' When no doctors match, the combo stays empty and the "00" entry is not added either.
        If myDt.Rows.Count > 0 Then

            For Each row As DataRow In myDt.Rows
                sCode = Trim(row.Item("doctor_code") & "")
                sMyung = Trim(row.Item("doctor_myung") & "")

                If Trim(hold) <> Trim(sCode) Then
                    cmbGubun.Items.Add(sCode & " " & sMyung)
                    hold = Trim(sCode)
                End If
            Next

            cmbGubun.Items.Add("00 전  체")
            ' The all-doctors entry is added last and selected, so it is the default filter.
            cmbGubun.SelectedIndex = cmbGubun.Items.Count - 1

        End If

        myDt.Dispose()
        myDt = Nothing
    End Sub


    ' 병동
    Private Function Get_ListWard(ByVal Station As String) As List(Of String)
        Dim listWard As List(Of String) = New List(Of String)()

        ' A station that is blank, non-numeric or zero gives an empty list and no query is run.
        If Val(Station) <= 0 Then Return listWard

        Dim sSql As String
        sSql = " SELECT bsb_ward FROM bsbase "
        sSql += " WHERE bsb_index = '2' "
        ' The station value is escaped before being placed in the SQL string.
        sSql += " AND bsb_station = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Station) & "' "
        sSql += " ORDER BY bsb_ward ASC "

        Dim myDt As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        If myDt.Rows.Count > 0 Then
            For Each row As DataRow In myDt.Rows
                ' Ward codes are trimmed and returned in ascending order; a missing value becomes
                ' an empty string through the & "" concatenation.
                listWard.Add(Trim(row.Item("bsb_ward") & ""))
            Next
        End If

        myDt.Dispose()
        myDt = Nothing

        Return listWard
    End Function

End Class
