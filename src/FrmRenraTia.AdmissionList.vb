' Fills the admission list grid for a search period. An ItQuery2Class built from the search
' filters supplies patients, and each patient's admission periods become grid rows. Day totals and
' per-type head counts are gathered row by row and written as summary lines under the data.
' Admission and discharge codes are turned into labels by a lookup helper. A separate day counter
' sums stay days from the ich table for one chart and admission date, clipped to an end date. The
' grid, progress bar and per-type count display are shared form controls that the listing updates
' as it goes.
Imports pelnodexModels
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread        ' 파라스트 스프레드 네임스페이스 추가
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Data
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports MySql.Data.MySqlClient

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns False only when the query finds no patients, after telling the user; otherwise it
    ''' returns True once the grid holds the data rows and four summary lines.
    ''' </summary>
    Private Function IbwonList(ByVal sSaup As String,
                           ByVal sJinchal As String, ByVal Symd As String,
                           ByVal Eymd As String,
                           ByVal STime As String,
                           ByVal ETime As String,
                           ByVal sSex As String,
                           ByVal sYuhyung As String,
                               ByVal sGongsang As String,
                               ByVal s_bohun As String, ByVal listWard As List(Of String)) As Boolean



        ' Counters are indexed by the type code, so a type or Jongbl value outside 0 to 9 makes
        ' the array access throw. tot_ibIl counts rows, tot_prIl sums period days and tot_jino
        ' counts by Jongbl for type "05" only.
        Dim tot_ibIl(9) As Long
        Dim tot_jino(9) As Long
        Dim tot_prIl(9) As Long
        Dim j As Long
        Dim ibymd, bfIbYmd As String

        Dim result As IlsuRecord

        ' ig carries the filters plus the display flags jusoDisp, skDisp and ibYuhyungDisp, which
        ' decide which optional columns are filled below.
        Dim ig As New ItQuery2Class(Me, Symd, STime, Eymd, ETime, sSaup, sYuhyung, sJinchal, sGongsang, s_bohun, sSex, listWard)

        With sprList.ActiveSheet
            .RowCount = 0
            Dim sList = ig.GetList()
            If sList.Count = 0 Then
                Msg("해당하는 기간에 입원중인 환자가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            ' The bar advances once per patient entry, not once per written row.
            Bar.Maximum = sList.Count
            Bar.Value = 0

            Dim k As Integer = 0
            ' Overflow stays off while filling, so long values don't spill into neighbouring
            ' cells. It is turned back on at the end so the summary text can spread across the
            ' empty cells beside it.
            sprList.AllowCellOverflow = False
            For Each rc In sList
                ibymd = rc.Ibymd
                ' bfIbYmd is reset for each patient, so the duplicate-date skip only compares
                ' consecutive entries of the same patient.
                bfIbYmd = ""
                If rc.chIbList.Count = 0 Then Continue For
                For Each rd In rc.chIbList
                    ' The re-derived date replaces rd.Ibymd for both display and the skip test.
                    ' Entries that resolve to the same date as the one before collapse into the
                    ' first.
                    ibymd = ig.ReIbwonIl(rd.Chart, rd.Ibymd, rd.startYmd)
                    '동일한 입원일의 경우 스킵 
                    If bfIbYmd = ibymd Then
                        Continue For
                    End If
                    '----------------------------------------------------------------
                    Call ig.FindIbwonIlsu.IbwonIlsuSeek(rd.Chart, rd.Ibymd, ibymd, rd.endYmd,
                                                      Symd, Eymd,
                                                      rd.ibIlsu, rd.ibTermIlsu, rd.npIlsu, rd.npTermIlsu)

                    ' The day fields shown below are read after the seek call has received this
                    ' entry's dates and the search range. Rows grow in blocks of 100 rather than
                    ' one at a time, and the spare rows are trimmed at the end.
                    If k >= .RowCount Then .RowCount += 100
                    .Cells(k, .Columns("차트번호").Index).Value = rd.Chart
                    .Cells(k, .Columns("유형").Index).Value = yuhyungCategorySeek(rd.Yuhyung, rd.Jongbl, rd.Gongsang, rd.SaupKiho, 2)
                    .Cells(k, .Columns("수진자").Index).Value = rd.Suname
                    .Cells(k, .Columns("성").Index).Value = rd.Sex
                    .Cells(k, .Columns("나이").Index).Value = Val(rd.Nai)
                    .Cells(k, .Columns("진료실").Index).Value = rd.JinchalMyung
                    .Cells(k, .Columns("병실").Index).Value = ItLookup.GetBsCodeStr(rd.bsCode)
                    .Cells(k, .Columns("초재").Index).Value = rd.ChorenraTia
                    .Cells(k, .Columns("최초입원일").Index).Value = Dtrim(rd.FIbymd)
                    .Cells(k, .Columns("입원일자").Index).Value = Dtrim(ibymd)
                    .Cells(k, .Columns("퇴원일자").Index).Value = Dtrim(rd.endYmd)
                    If String.IsNullOrWhiteSpace(rd.Teymd) = False Then
                        ' A discharge time is written only when a discharge date exists; an empty
                        ' time is shown as a single space.
                        .Cells(k, .Columns("퇴원시간").Index).Value = If(rd.Tetime = "", " ", Ttrim(rd.Tetime))
                    End If

                    ' The format "#,###" renders zero as an empty string, so zero-day cells appear
                    ' blank; 1234 becomes "1,234".
                    .Cells(k, .Columns("입원1").Index).Value = Format(rd.ibTermIlsu, "#,###")
                    .Cells(k, .Columns("정신1").Index).Value = Format(rd.npTermIlsu, "#,###")
                    .Cells(k, .Columns("입원2").Index).Value = Format(rd.ibIlsu, "#,###")
                    .Cells(k, .Columns("정신2").Index).Value = Format(rd.npIlsu, "#,###")
                    CellX(sprList.ActiveSheet, k, "이전입원일수").Value = Format(rd.prevIlsu, "#,###")

                    .Cells(k, .Columns("사업기호").Index).Value = rd.SaupKiho
                    .Cells(k, .Columns("사업명칭").Index).Value = rd.SaupMyung
                    .Cells(k, .Columns("전화번호").Index).Value = rd.Tel
                    .Cells(k, .Columns("핸드폰번호").Index).Value = rd.hpTel
                    .Cells(k, .Columns("보호자핸드폰번호").Index).Value = rd.bohoTel
                    .Cells(k, .Columns("보호자성명").Index).Value = rd.bohoName
                    .Cells(k, .Columns("보호자관계").Index).Value = rd.bohoKwange
                    .Cells(k, .Columns("생년월일").Index).Value = Dtrim(rd.birtDay)
                    .Cells(k, .Columns("주민번호").Index).Value = getJuminText(rd.Jumin)
                    If ig.jusoDisp Then
                        .Cells(k, .Columns("주소").Index).Value = rd.JUSO
                        .Cells(k, .Columns("특이사항").Index).Value = rd.Chamgo
                        .Cells(k, .Columns("입퇴원참고사항").Index).Value = rd.itChamgo
                        .Cells(k, .Columns("추천인").Index).Value = rd.Introducer
                    End If

                    If ig.skDisp Then
                        Call ig.GetSKData(rd.skCode, rd.SKMYUNG, rd.Saup, rd.Chart, rd.Yuhyung, Eymd, rd.Teymd)

                        .Cells(k, .Columns("주상병코드").Index).Value = rd.skCode
                        .Cells(k, .Columns("주상병명칭").Index).Value = rd.Skmyung
                    End If

                    If ig.ibYuhyungDisp Then
                        .Cells(k, .Columns("입원유형(청구)").Index).Value = GetIbwonYuhyung("입원유형", rd.IbYuhyung)
                        .Cells(k, .Columns("입원유형").Index).Value = GetIbwonYuhyung("입원유형2", rd.ibYuhyung2)
                        .Cells(k, .Columns("퇴원유형").Index).Value = GetIbwonYuhyung("퇴원유형", rd.TeYuhyung)
                        .Cells(k, .Columns("퇴원후거주지").Index).Value = GetIbwonYuhyung("퇴원후거주지", rd.TePlace)
                    End If
                    .Cells(k, .Columns("보훈").Index).Value = GetBohunStr(rd.bohun)

                    ' The totals include only rows actually written, because skipped duplicate
                    ' dates never reach this point.
                    result.ibIlsu += rd.ibIlsu
                    result.ibTermIlsu += rd.ibTermIlsu
                    result.npIlsu += rd.npIlsu
                    result.npTermIlsu += rd.npTermIlsu

                    ' Worked example: npIlsu 150 gives 150 and npIlsu 200 gives 20, so the colour
                    ' cycles every 180 days. Rows under 120 days keep the default background.
                    Dim myIlsu As Long = rd.npIlsu Mod 180

                    If rd.npIlsu >= 120 Then
                        .Cells(k, 0, k, .ColumnCount - 1).BackColor = dayRangeCtrl.GetColorByDay(myIlsu)
                    End If

                    tot_ibIl(rd.Yuhyung) = tot_ibIl(rd.Yuhyung) + 1

                    ' The Jongbl breakdown counts only type "05" rows with a non-"0" Jongbl.
                    If Trim(rd.Yuhyung) = "05" And Trim(rd.Jongbl) <> "0" Then
                        tot_jino(rd.Jongbl) = tot_jino(rd.Jongbl) + 1
                    End If

                    tot_prIl(rd.Yuhyung) = tot_prIl(rd.Yuhyung) + rd.ibTermIlsu

                    '총 환자수 
                    YuhyungCountDisplay(tot_ibIl)

                    ' The trimmed date is stored, while the comparison above uses the untrimmed
                    ' ibymd.
                    bfIbYmd = Trim(ibymd)
                    k = k + 1

                    ' DoEvents lets the form repaint and the bar move during a long load.
                    Application.DoEvents()
                Next
                Bar.Value += 1
            Next

            sprList.AllowCellOverflow = True
            ' Here k is the first free row; the four extra rows hold the total line and the three
            ' summary lines.
            .RowCount = k + 4

            '------------------------------------------------------------------------------------------
            CellX(sprList.ActiveSheet, k, "최초입원일").ForeColor = Color.Blue
            CellX(sprList.ActiveSheet, k, "최초입원일").Value = "     합 계 ==============>"

            CellX(sprList.ActiveSheet, k, "입원1").ForeColor = Color.Blue
            ' Totals pass through myVal before formatting, and a zero total also shows blank.
            CellX(sprList.ActiveSheet, k, "입원1").Value = Format(myVal(result.ibTermIlsu), "#,###")
            CellX(sprList.ActiveSheet, k, "정신1").ForeColor = Color.Blue
            CellX(sprList.ActiveSheet, k, "정신1").Value = Format(myVal(result.npTermIlsu), "#,###")
            CellX(sprList.ActiveSheet, k, "입원2").ForeColor = Color.Blue
            CellX(sprList.ActiveSheet, k, "입원2").Value = Format(myVal(result.ibIlsu), "#,###")
            CellX(sprList.ActiveSheet, k, "정신2").ForeColor = Color.Blue
            CellX(sprList.ActiveSheet, k, "정신2").Value = Format(myVal(result.npIlsu), "#,###")

            k = k + 1

            ' The loop runs once. The head-count line shows only type slots 4 to 9, so counts
            ' stored in slots 0 to 3 do not appear.
            For j = 1 To 1
                CellX(sprList.ActiveSheet, k, "최초입원일").Font = New Font("돋움", 11, FontStyle.Bold)
                CellX(sprList.ActiveSheet, k, "최초입원일").ForeColor = Color.FromArgb(128, 0, 0)
                CellX(sprList.ActiveSheet, k, "최초입원일").Value = "☞ 실 인 원 : " & "#보험:" & tot_ibIl(4) & "  #의급:" & tot_ibIl(5) & "  #일반:" & tot_ibIl(6) & "  #자보:" & tot_ibIl(7) & "  #산재:" & tot_ibIl(8) & "  #100%:" & tot_ibIl(9)
            Next
            k = k + 1
            For j = 1 To 1

                CellX(sprList.ActiveSheet, k, "최초입원일").Font = New Font("돋움", 11, FontStyle.Bold)
                CellX(sprList.ActiveSheet, k, "최초입원일").ForeColor = Color.FromArgb(128, 0, 0)
                ' This line sums period days per type instead of counting rows.
                CellX(sprList.ActiveSheet, k, "최초입원일").Value = "☞ 연 인 원 : " & "#보험:" & tot_prIl(4) & "  #의급:" & tot_prIl(5) & "  #일반:" & tot_prIl(6) & "  #자보:" & tot_prIl(7) & "  #산재:" & tot_prIl(8) & "  #100%:" & tot_prIl(9)
            Next

            k = k + 1
            For j = 1 To 1

                CellX(sprList.ActiveSheet, k, "최초입원일").Font = New Font("돋움", 11, FontStyle.Bold)
                CellX(sprList.ActiveSheet, k, "최초입원일").ForeColor = Color.FromArgb(128, 0, 0)
                ' Only Jongbl slots 1, 2, 4 and 7 are shown.
                CellX(sprList.ActiveSheet, k, "최초입원일").Value = "☞ #의급(1종:" & tot_jino(1) & "   " & "2종:" & tot_jino(2) & _
                    "  행려: " & tot_jino(4) & "  2장애:" & tot_jino(7) & " )"
            Next


            ' The row count is cut back to the last row with data, dropping unused block rows.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

            Return True

        End With

    End Function

    ''' <summary>
    ''' Gubun picks the code table. "입원유형2" returns bare labels, while the other tables prefix each
    ''' label with its code. An unknown Gubun, or a code missing from its table, falls through to
    ''' the final empty return.
    ''' </summary>
    Private Function GetIbwonYuhyung(Gubun As String, Value As String) As String
        Select Case Gubun
            Case "입원유형2"
                Select Case Value
                    Case "11"
                        Return "자의입원"
                    Case "12"
                        Return "동의입원"
                    Case "21"
                        Return "보호입원"
                    Case "22"
                        Return "응급입원"
                    Case "23"
                        Return "행정입원"
                    Case Else
                        Return ""
                End Select

            Case "입원유형"
                Select Case Value
                    Case "1"
                        Return "1 자의입원"
                    Case "2"
                        Return "2 보호의무자에의한입원"
                    Case "3"
                        Return "3 시장,군수,구청장에 의한 입원"
                    Case "4"
                        Return "4 응급입원"
                    Case "9"
                        Return "9 기타"
                End Select

            Case "퇴원유형"
                Select Case Value
                    Case "1"
                        Return "1 자의퇴원"
                    Case "2"
                        Return "2 보호의무자에의한퇴원"
                    Case "3"
                        Return "3 정신보건심의회의 퇴원명령"
                    Case "9"
                        Return "9 기타"
                End Select


            Case "퇴원후거주지"
                Select Case Value
                    Case "1"
                        Return "1 자가"
                    Case "2"
                        Return "2 사회복지시설"
                    Case "9"
                        Return "9 기타"
                End Select

        End Select
        Return ""
    End Function


    ''' <summary>
    ''' Returns the stay days for one chart and admission date, with an open end date replaced by
    ''' LastYmd. Periods come from ich rows starting on or after NewIbYmd, and their days are summed
    ''' inclusively. With no such rows it counts a single span instead, and it returns 0 on a query
    ''' failure or unparseable dates.
    ''' </summary>
    Private Function IlsuAdd(ByVal Chart As String,
                             ByVal Ibymd As String,
                             ByVal Startymd As String,
                             ByVal Saup As String,
                             ByVal Endymd As String, ByVal LastYmd As String, ByVal NewIbYmd As String) As Long

        Dim Query As String = ""
        Dim dT As DataTable

        Dim sDate As String, eDate As String
        Dim rIlsu As Long
        Dim tEndYmd As String

        ' tEndYmd caps every period found in the loop below.
        If Trim(Endymd) <> "" Then
            tEndYmd = Trim(Endymd)
        Else
            tEndYmd = Trim(LastYmd)
        End If

        Try
            '입원기록에서 재입원 확인
            Query = " SELECT ch_startymd, ch_endymd FROM ich "
            ' Values are escaped with EscapeString before being concatenated into the SQL, and
            ' appending "" turns a Nothing argument into an empty string.
            Query = Query & " WHERE ch_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            Query = Query & " AND ch_ibymd = '" & MySqlHelper.EscapeString(Ibymd & "") & "' "
            Query = Query & " AND ch_startymd >= '" & MySqlHelper.EscapeString(NewIbYmd & "") & "' "

            Query = Query & " AND ch_saup = '" & MySqlHelper.EscapeString(Saup & "") & "' "

            ' The ch_jabo filter is a string comparison, not a numeric one.
            Query = Query & " AND ch_jabo < '1' "
            Query = Query & " ORDER BY ch_startymd ASC "

            dT = My_SELECT(myCon, Query, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Query, True)
            Return 0
        End Try

        If dT.Rows.Count = 0 Then

            ' The span starts at Ibymd only when it equals Startymd; otherwise it starts at
            ' NewIbYmd. Ends count inclusively, so the 1st to the 10th of a month gives 10 days.
            If Trim(Ibymd) = Trim(Startymd) Then
                sDate = Trim(Ibymd)
            Else
                sDate = Trim(NewIbYmd)
            End If

            If Trim(Endymd) = "" Then
                eDate = Trim(LastYmd)
            Else
                eDate = Trim(Endymd)
            End If

            If IsDate(Dtrim(sDate)) And IsDate(Dtrim(eDate)) Then
                rIlsu = DateDiff("d", Dtrim(sDate), Dtrim(eDate)) + 1
            Else
                rIlsu = 0
            End If
        Else
            rIlsu = 0
            For Each row As DataRow In dT.Rows

                sDate = Trim(row("ch_startymd") & "")
                eDate = Trim(row("ch_endymd") & "")
                '입원일 <= 검색종료일 , 퇴원일 >= 검색 시작일
                If Trim(sDate) <= Trim(tEndYmd) Then
                    If Trim(eDate) = "" Then
                        ' An open or overrunning period is clipped to tEndYmd. A period from the
                        ' 5th, open-ended, with tEndYmd on the 10th adds 6 days.
                        eDate = Trim(tEndYmd)
                    Else
                        If Trim(eDate) > Trim(tEndYmd) Then eDate = Trim(tEndYmd)
                    End If

                    If IsDate(Dtrim(sDate)) And IsDate(Dtrim(eDate)) Then
                        rIlsu = rIlsu + DateDiff("d", Dtrim(sDate), Dtrim(eDate)) + 1
                    End If

                End If
            Next
        End If

        dT.Dispose()
        dT = Nothing

        Return rIlsu
    End Function

End Class
