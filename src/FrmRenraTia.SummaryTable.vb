' Builds the inpatient summary shown on this form and checks the daily count rows. SumQuery
' queries admissions for a date range, drops rows by ward, the chkBlack filter and start/end
' times, then tallies them by the ch_yuhyung code and sex into a three-row block on sprList2.
' prevDateCompare checks the row above a given sprList3 row: its closing count, recomputed from
' its own figures, must equal the given record's opening count, and a mismatch is marked in
' magenta. TewonRecordClear blanks a TewonRecord so it can be refilled. The methods share only the
' form's sheets and option controls.
Imports pelnodexDrawPrint.modDrawPrint
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.modUtil
Imports welvaVik.modWonmu
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModels
Imports pelnodexModCommon.CacheManage
Imports pelnodexModCommon.ModCacheHelper
Imports MySql.Data.MySqlClient

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True when tycR.prevCount equals the closing count of sheet row tRow - 1, and colours
    ''' that earlier row on a mismatch; tRow is the row tycR belongs to, so callers pass rows that
    ''' have a row above them.
    ''' </summary>
    Private Function prevDateCompare(ByVal tRow As Long, ByVal tycR As YuhyungCountRecord) As Boolean
        Dim tModi As Long = tRow - 1
        Dim ipCountB4 As YuhyungCountRecord = spreadToType(tModi, 31)
        ' The closing count is rebuilt from the row's own figures rather than read from the sheet,
        ' e.g. prev 10, admitted 3, discharged 1, ICU admitted 2, ICU discharged 0 gives 10 + 2 +
        ' 2 = 14.
        ipCountB4.curCount = ipCountB4.prevCount + (ipCountB4.ibCount - ipCountB4.teCount) + (ipCountB4.ibICUCount - ipCountB4.teICUCount)

        ' With the example above, the check passes only when tycR.prevCount is 14.
        prevDateCompare = IIf(tycR.prevCount = ipCountB4.curCount, True, False)

        With sprList3.ActiveSheet
            If prevDateCompare = False Then
                ' Only the earlier row is coloured, across every column; a matching pair changes
                ' no colour, so magenta set on an earlier call stays.
                .Cells(CInt(tModi), 0, CInt(tModi), .ColumnCount - 1).ForeColor = Color.Magenta
            End If
        End With
    End Function

    ''' <summary>
    ''' Adds one summary block (male, female and total rows) for the given code Gubun and label
    ''' DocName; "00" means no jinchal/saup filter, and the dates and times are compared as strings,
    ''' so they must share the stored format.
    ''' </summary>
    Private Sub SumQuery(ByVal Gubun As String, ByVal DocName As String,
                         ByVal Symd As String, ByVal Eymd As String,
                         ByVal STime As String, ByVal ETime As String, ByVal listWard As List(Of String))

        Dim bCount As Long, yCount As Long
        Dim teBCount As Long, teYCount As Long
        Dim thpBCount As Long, thpYCount As Long
        Dim hpBCount As Long, hpYCount As Long
        Dim riBCount As Long, riYCount As Long
        Dim icuBCount As Long, icuYCount As Long
        Dim teicuBCount As Long, teicuYCount As Long
        Dim teriBCount As Long, teriYCount As Long
        Dim hBCount As Long, hYCount As Long
        Dim iIlsu As Long, teIlsu As Long, icuIlsu As Long, teicuIlsu As Long, teriIlsu As Long, hIlsu As Long

        Dim WK_Query As String = ""
        Dim dtResult As DataTable
        Dim Chojae As String, Ward As String, Ibymd As String
        Dim strTime As String
        Dim strYear As String, JumIn As String

        Dim blnBlackCheck As Boolean
        Dim strSex As String
        Dim lngRow As Integer
        Dim tLastRow As Integer
        Dim strChojae As String, Msg2 As String

        ' Read once here so the blackSeek filter in the loop stays the same for every row.
        blnBlackCheck = (chkBlack.CheckState)

        ' All existing rows are removed first, so the sheet holds only this call's block; on a
        ' query error or an empty result it is left empty.
        With sprList2.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
        End With

        ' Appending "" turns Nothing into an empty string before escaping; the escaped values go
        ' inside the quoted literals below.
        Dim sqlSymd As String = MySqlHelper.EscapeString(Symd & "")
        Dim sqlEymd As String = MySqlHelper.EscapeString(Eymd & "")
        Dim sqlGubun As String = MySqlHelper.EscapeString(Gubun & "")

        Try
            WK_Query = " SELECT DISTINCT ch_chart, ch_yuhyung, ch_ibymd, it_saup, it_jinchal, it_ibtime, ch_etc2, it_birthday, it_sex FROM ich, it "
            WK_Query &= vbCrLf & " WHERE it_chart = ch_chart   "
            WK_Query &= vbCrLf & " AND it_ibymd = ch_ibymd "
            ' When checked, rows are chosen by admission date inside the range; otherwise by a
            ' period overlapping the range, chosen by ch_gubun.
            If AdmissionDateCheck.Checked = True Then
                WK_Query &= vbCrLf & " AND it_ibymd >= '" & sqlSymd & "' AND it_ibymd <= '" & sqlEymd & "' "
            Else
                ' Gubun '0' has only a start date, so any record started by Eymd counts; '1' and
                ' '2' must also end on or after Symd.
                WK_Query &= vbCrLf & " AND (( ch_gubun = '0' AND ch_startymd <= '" & sqlEymd & "' ) "
                WK_Query &= vbCrLf & " OR (ch_gubun = '1' AND ch_startymd <= '" & sqlEymd & "' AND ch_endymd >= '" & sqlSymd & "' )"
                WK_Query &= vbCrLf & " OR (ch_gubun = '2' AND ch_startymd <= '" & sqlEymd & "' AND ch_endymd >= '" & sqlSymd & "' )) "
            End If

            If Gubun <> "00" Then
                ' Exactly one option adds a filter; if neither optJinchal nor optSaup is checked,
                ' a non-"00" Gubun filters nothing in SQL but is still shown as the block label.
                If optJinchal.Checked And Gubun <> "00" Then
                    WK_Query = WK_Query & vbCrLf & " AND it_jinchal = '" & sqlGubun & "' "
                ElseIf optSaup.Checked And Gubun <> "00" Then
                    WK_Query = WK_Query & vbCrLf & " AND it_saup = '" & sqlGubun & "' "
                End If
            End If

            ' Fixed exclusions apply in every mode: ch_jabo must be '0' and both ch_dc and it_dc
            ' must differ from '1'.
            WK_Query &= vbCrLf & " AND ch_jabo = '0' "
            WK_Query &= vbCrLf & " AND it_dc <> '1' "
            WK_Query &= vbCrLf & " AND ch_dc <> '1' "
            WK_Query &= vbCrLf & " ORDER BY it_chart ASC, ch_ibymd ASC, ch_yuhyung ASC "

            dtResult = My_SELECT(myCon, WK_Query, WSREC.DBDir)

        Catch ex As Exception
            ' Errors are logged with the failing query text and the sheet stays cleared, with no
            ' summary written.
            ErrLog2(WK_Query, True)
            Exit Sub
        Finally

        End Try

        If dtResult.Rows.Count = 0 Then
            dtResult = Nothing
            Exit Sub
        End If

        With sprList2.ActiveSheet
            tLastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            ' The block uses rows tLastRow + 1 to tLastRow + 3, so the row count must be at least
            ' tLastRow + 4.
            .RowCount = tLastRow + 4
        End With

        For Each row As DataRow In dtResult.Rows

            ' Ward is emptied before each IbwonJinchal call; an empty ward gives an empty
            ' three-character prefix, which fails the filter below unless listWard holds "".
            Ward = ""

            JumIn = row("ch_chart")
            Ibymd = row("ch_ibymd")

            Call IbwonJinchal(JumIn, Ibymd, Symd, Ward)

            ' An empty listWard turns off ward filtering; otherwise the first three characters of
            ' Ward must be in the list.
            If listWard.Count > 0 Then
                If (listWard.Contains(Microsoft.VisualBasic.Left(Ward, 3))) = False Then
                    Continue For
                End If
            End If

            If blnBlackCheck Then
                If blackSeek(JumIn) = False Then
                    Continue For
                End If
            End If

            Chojae = row("ch_yuhyung")
            strChojae = ""

            ' Appending "" keeps a null time from failing the string comparisons below.
            strTime = row("it_ibtime") & ""

            ' Time bounds apply only on the boundary days: on Symd, earlier than STime is dropped;
            ' on Eymd, later than ETime is dropped. If Symd equals Eymd, both apply to the same
            ' row.
            If Ibymd = Symd Then
                If strTime < STime Then
                    Continue For
                End If
            End If

            If Ibymd = Eymd Then
                If strTime > ETime Then
                    Continue For
                End If
            End If

            strYear = Trim(row("it_birthday") & "")
            strSex = Trim(row("it_sex") & "")

            ' Codes not listed here are dropped; within each code a sex other than M or F adds
            ' only to that code's Ilsu total.
            Select Case Chojae
                Case "01", "04"
                    iIlsu = iIlsu + 1    '입원환자
                    Select Case UCase(strSex)
                        Case "M"                    '남자
                            bCount = bCount + 1
                        Case "F"
                            yCount = yCount + 1
                    End Select

                ' Code "05" is split again by the numeric value of ch_etc2: 1, 2, 4 or 5, and 7 go
                ' to columns 2 to 5, while other values count only in teIlsu.
                Case "05"
                    teIlsu = teIlsu + 1
                    Select Case UCase(strSex)
                        Case "M"                    '남자
                            strChojae = row("ch_etc2") & ""
                            ' A blank ch_etc2 shows one message per such row and leaves that row
                            ' only in teIlsu.
                            If Trim(strChojae) <> "" Then
                                Select Case Val(strChojae)
                                    Case "1"
                                        teBCount = teBCount + 1
                                    Case "2"
                                        thpBCount = thpBCount + 1
                                    Case "4", "5"
                                        hpBCount = hpBCount + 1
                                    Case "7"
                                        riBCount = riBCount + 1
                                End Select
                            Else
                                Msg("차트번호 " & JumIn & " 님의 종별이 없습니다. 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                            End If
                        Case "F"
                            strChojae = row("ch_etc2") & ""
                            If Trim(strChojae) <> "" Then
                                Select Case Val(strChojae)
                                    Case "1"
                                        teYCount = teYCount + 1
                                    Case "2"
                                        thpYCount = thpYCount + 1
                                    Case "4", "5"
                                        hpYCount = hpYCount + 1
                                    Case "7"
                                        riYCount = riYCount + 1
                                End Select
                            Else
                                Msg("차트번호 " & JumIn & " 님의 종별이 없습니다. 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                            End If
                    End Select

                Case ("06")
                    icuIlsu = icuIlsu + 1
                    Select Case UCase(strSex)
                        Case "M"                    '남자
                            icuBCount = icuBCount + 1
                        Case "F"
                            icuYCount = icuYCount + 1
                    End Select

                Case ("07")
                    teicuIlsu = teicuIlsu + 1
                    Select Case UCase(strSex)
                        Case "M"                    '남자
                            teicuBCount = teicuBCount + 1
                        Case "F"
                            teicuYCount = teicuYCount + 1
                    End Select

                Case ("08")
                    teriIlsu = teriIlsu + 1
                    Select Case UCase(strSex)
                        Case "M"                    '남자
                            teriBCount = teriBCount + 1
                        Case "F"
                            teriYCount = teriYCount + 1
                    End Select

                Case ("09")
                    hIlsu = hIlsu + 1
                    Select Case UCase(strSex)
                        Case "M"                    '남자
                            hBCount = hBCount + 1
                        Case "F"
                            hYCount = hYCount + 1
                    End Select

            End Select
        Next

        dtResult = Nothing

        With sprList2.ActiveSheet
            ' Each count cell is written only when non-zero, so zeros stay blank.
            lngRow = tLastRow + 1

            Msg2 = Gubun & "  " & DocName

            ' Only the first row of the block carries the label; the other two row headers get a
            ' single space.
            .RowHeader.Cells(lngRow, 0).Value = Msg2
            .RowHeader.Cells(lngRow + 1, 0).Value = " "
            .RowHeader.Cells(lngRow + 2, 0).Value = " "

            .Cells(lngRow, 0).Value = "남"
            If bCount > 0 Then .Cells(lngRow, 1).Value = bCount


            .Cells(lngRow + 1, 0).Value = "여"
            If yCount > 0 Then .Cells(lngRow + 1, 1).Value = yCount

            .Cells(lngRow + 2, 0).Value = "합 계"
            If bCount + yCount > 0 Then .Cells(lngRow + 2, 1).Value = bCount + yCount

            If teBCount > 0 Then .Cells(lngRow, 2).Value = teBCount
            If teYCount > 0 Then .Cells(lngRow + 1, 2).Value = teYCount
            If teYCount + teBCount > 0 Then .Cells(lngRow + 2, 2).Value = teYCount + teBCount

            If thpBCount > 0 Then .Cells(lngRow, 3).Value = thpBCount
            If thpYCount > 0 Then .Cells(lngRow + 1, 3).Value = thpYCount
            If thpYCount + thpBCount > 0 Then .Cells(lngRow + 2, 3).Value = thpYCount + thpBCount

            If hpBCount > 0 Then .Cells(lngRow, 4).Value = hpBCount
            If hpYCount > 0 Then .Cells(lngRow + 1, 4).Value = hpYCount
            If hpYCount + hpBCount > 0 Then .Cells(lngRow + 2, 4).Value = hpYCount + hpBCount

            If riBCount > 0 Then .Cells(lngRow, 5).Value = riBCount
            If riYCount > 0 Then .Cells(lngRow + 1, 5).Value = riYCount
            If riYCount + riBCount > 0 Then .Cells(lngRow + 2, 5).Value = riYCount + riBCount

            ' Column 6 is the subtotal of the four code "05" columns for each sex.
            If teBCount + thpBCount + hpBCount + riBCount > 0 Then .Cells(lngRow, 6).Value = teBCount + thpBCount + hpBCount + riBCount
            If teYCount + thpYCount + hpYCount + riYCount > 0 Then .Cells(lngRow + 1, 6).Value = teYCount + thpYCount + hpYCount + riYCount
            ' The total cell shows teIlsu rather than the sum of the sex subtotals, so "05" rows
            ' with an unlisted ch_etc2, a blank one, or no M/F sex still count; e.g. two male type
            ' 1 plus one female type 9 shows male 2, female blank, total 3.
            If teYCount + thpYCount + hpYCount + riYCount + teBCount + thpBCount + hpBCount + riBCount > 0 Then .Cells(lngRow + 2, 6).Value = teIlsu

            If icuBCount > 0 Then .Cells(lngRow, 7).Value = icuBCount
            If icuYCount > 0 Then .Cells(lngRow + 1, 7).Value = icuYCount
            If icuYCount + icuBCount > 0 Then .Cells(lngRow + 2, 7).Value = icuYCount + icuBCount

            If teicuBCount > 0 Then .Cells(lngRow, 8).Value = teicuBCount
            If teicuYCount > 0 Then .Cells(lngRow + 1, 8).Value = teicuYCount
            If teicuYCount + teicuBCount > 0 Then .Cells(lngRow + 2, 8).Value = teicuYCount + teicuBCount

            If teriBCount > 0 Then .Cells(lngRow, 9).Value = teriBCount
            If teriYCount > 0 Then .Cells(lngRow + 1, 9).Value = teriYCount
            If teriYCount + teriBCount > 0 Then .Cells(lngRow + 2, 9).Value = teriYCount + teriBCount

            If hBCount > 0 Then .Cells(lngRow, 10).Value = hBCount
            If hYCount > 0 Then .Cells(lngRow + 1, 10).Value = hYCount
            If hYCount + hBCount > 0 Then .Cells(lngRow + 2, 10).Value = hYCount + hBCount


            ' The total row gets one tint for the unfiltered "00" block and another for a filtered
            ' block.
            If Gubun = "00" Then
                .Cells(lngRow + 2, 0, lngRow + 2, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
            Else
                .Cells(lngRow + 2, 0, lngRow + 2, .ColumnCount - 1).BackColor = Color.FromArgb(223, 255, 206)
            End If

            ' Column 11 sums every male count, and the next line every female count, across all
            ' categories.
            If bCount + teBCount + thpBCount + hpBCount + riBCount + icuBCount + teicuBCount + teriBCount + hBCount > 0 Then .Cells(lngRow, 11).Value = bCount + teBCount + thpBCount + hpBCount + riBCount + icuBCount + teicuBCount + teriBCount + hBCount
            If yCount + teYCount + thpYCount + hpYCount + riYCount + icuYCount + teicuYCount + teriYCount + hYCount > 0 Then .Cells(lngRow + 1, 11).Value = yCount + teYCount + thpYCount + hpYCount + riYCount + icuYCount + teicuYCount + teriYCount + hYCount
            ' The grand total is always written, even when zero; it takes teIlsu in place of the
            ' "05" sex counts, so it can exceed the sum of the two rows above.
            .Cells(lngRow + 2, 11).Value = yCount + icuYCount + teicuYCount + teriYCount + hYCount + bCount + teIlsu + icuBCount + teicuBCount + teriBCount + hBCount
        End With

    End Sub

    ''' <summary>
    ''' Sets each listed field to an empty string or zero so a record can be refilled without values
    ''' from the previous patient.
    ''' </summary>
    Private Sub TewonRecordClear(ByRef teR As TewonRecord)
        With teR
            .itAuto = 0
            .Saup = "" '사업
            .bsCode = ""
            .Chamgo = "" '참고
            .Chart = "" '차트번호
            .Chojae = "" '초재
            .ChorenraTia = "" '초재
            .FIbymd = "" '최초입원일 (차트별 최초입원일)
            .ibIlsu = 0
            .ibTermIlsu = 0
            .IbTime = "" '입원시간     (ibTime Field)
            .Ibymd = "" '입원일자     (ibymd Field)
            .Gubun = "" 'It Gubun
            .Jinchal = "" '진찰구분
            .JinchalMyung = "" '진찰구분
            .Jongbl = "" '종별
            .JongblMyung = "" '종별
            .Jumin = "" '주민등록번호     주민번호
            .Sex = "" '성별
            .Nai = "" '내외국인
            .Juso = "" '주소
            .npIlsu = 0
            .npTermIlsu = 0
            .SaupKiho = "" '사업기호
            .SaupMyung = "" '사업명
            .Suname = "" '수진자명   수진자명
            .Tel = "" '전화             전화
            .hpTel = "" '핸드폰
            .bohoData = "" '보호자정보
            .Teymd = "" '퇴원일
            .Yuhyung = "" '초재
            .YuhyungMyung = "" '초재명
            .skCode = ""
            .Skmyung = ""
            .Kwamok = ""
            .itChamgo = "" '참고
            .birtDay = "" '생년월일
        End With

    End Sub

End Class
