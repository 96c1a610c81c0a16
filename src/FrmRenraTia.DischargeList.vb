' Builds the discharged-patient list on the sprList sheet and computes per-date admission and
' discharge tallies from the database. TeQuery takes the rows from TeQueryClass.GetList and writes
' one sheet row per record. For each record it calls GetTeSunapBool, which queries the yearly
' sunap tables for a matching payment. After the rows it writes a totals row and three summary
' lines. wDateCount separately reads the ich table for one date and sorts each stay into
' admission, discharge or carried-over counts per Yuhyung bucket. All SQL values pass through
' EscapeSqlText.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports pelnodexModCommon

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    '조건에 맞는 환자 조회(퇴원환자)
    Private Function TeQuery(
                            ByVal sSaup As String,   '사업기호
                            ByVal sJinchal As String,   '진료과
                            ByVal Symd As String,    '시작 입퇴원일자
                            ByVal Eymd As String,    '종료 입퇴원일자
                            ByVal STime As String,
                            ByVal ETime As String,    '종료시간
                            ByVal sSex As String,
                            ByVal sYuhyung As String,
                            ByVal sGongsang As String,
                            ByVal sbohun As String,
                            ByVal listWard As List(Of String)) _
                            As Boolean

        ' Running sums of the four day-count fields over every listed row, repeated keys included;
        ' they feed the 합계 row written after the loop.
        Dim ilsuTotal As IlsuRecord
        ' Uid is the next sheet row to fill. After the loop it equals the number of data rows
        ' written, so the summary rows start right below the data.
        Dim Uid As Integer

        ' yCount(n) counts distinct consecutive keys per two-digit Yuhyung n, for n from 04 to 09.
        ' It drives the on-form labels and the 실 인 원 line.
        Dim yCount(9) As Int64

        ' Indexed by Val(Jongbl) for Yuhyung 05 rows; only slots 1, 2, 4 and 7 are ever
        ' incremented, and those are the four printed on the last summary line.
        Dim jCount(9) As Int64 '요약부분 
        ' yuhyungCount(n) adds ibTermIlsu only for the first row of each key, so it can differ
        ' from the ilsuTotal sums when keys repeat.
        Dim yuhyungCount(9) As Int64

        ' Holds the trimmed key of the last counted row. Keys are compared only with the
        ' immediately preceding one, so equal keys that are not adjacent in myList are counted
        ' again.
        Dim bsStr As String = ""

        With sprList.ActiveSheet
            ' The sheet is cleared before querying, so an empty result leaves no rows from an
            ' earlier search.
            .RowCount = 0

            Dim tec As New TeQueryClass _
                            (Me, Symd, STime, Eymd, ETime, sSaup, sYuhyung, sJinchal, sGongsang, sbohun, sSex, listWard)

            CountClear()

            Dim myList As List(Of ItQueryRecord) = tec.GetList

            ' On an empty result the function returns False before any summary row is written,
            ' leaving the sheet empty.
            If myList.Count = 0 Then
                Msg("해당하는 기간에 퇴원환자가 없습니다.!!!", MessageBoxButtons.OK, 1, "")

                Return False
            End If

            Bar.Maximum = myList.Count
            Bar.Value = 0

            ' Overflow stays off while data cells are filled and is turned back on only after the
            ' loop, so the summary text in column 9 can spill into neighbouring empty cells.
            sprList.AllowCellOverflow = False

            For Each ibR As ItQueryRecord In myList

                Dim yuhCounted As Boolean = False

                ' The key concatenates chart, admission date and type without separators; for
                ' example "123", "20240105" and "05" give "1232024010505".
                Dim sKey As String = ibR.Chart & ibR.Ibymd & ibR.Yuhyung

                If Trim(bsStr) <> Trim(sKey) Then

                    ' Runs once per new key. The day-count fields handed to it are the ones
                    ' displayed, totalled and added into yuhyungCount further down.
                    tec.FindIbwonIlsu.IbwonIlsuSeek(ibR.Chart, ibR.Ibymd, ibR.Ibymd, ibR.Teymd, Symd, Eymd,
                                                    ibR.ibIlsu, ibR.ibTermIlsu, ibR.npIlsu, ibR.npTermIlsu)

                    ' For type 05 the numeric value of Jongbl picks the jCount slot. For example
                    ' Jongbl "2" gives 2 and adds one to jCount(2), while values such as 3 count
                    ' nowhere.
                    If Trim(ibR.Yuhyung) = "05" Then

                        Dim iCount As Double = Val(ibR.Jongbl)

                        Select Case iCount

                            Case 1
                                jCount(1) += 1

                            Case 2
                                jCount(2) += 1

                            Case 4
                                jCount(4) += 1

                            Case 7
                                jCount(7) += 1

                        End Select

                    End If

                    bsStr = Trim(sKey)
                    yuhCounted = True

                End If

                ' Rows are added in blocks of 100 as Uid reaches the current count. With 250
                ' records the count goes 100, 200, 300 and is reset after the loop.
                If Uid >= .RowCount Then .RowCount += 100

                .Cells(Uid, .Columns("차트번호").Index).Value = Trim(ibR.Chart)
                .Cells(Uid, .Columns("유형").Index).Value = yuhyungCategorySeek(ibR.Yuhyung, ibR.Jongbl, ibR.Gongsang, ibR.SaupKiho, 2)
                .Cells(Uid, .Columns("수진자").Index).Value = Trim(ibR.Suname)
                .Cells(Uid, .Columns("성").Index).Value = Trim(ibR.Sex)
                .Cells(Uid, .Columns("나이").Index).Value = Val(ibR.Nai)
                ' Empty text values are written as a single space rather than an empty string, a
                ' pattern repeated for most columns below.
                .Cells(Uid, .Columns("진료실").Index).Value = If(ibR.JinchalMyung = "", " ", ibR.JinchalMyung)
                .Cells(Uid, .Columns("병실").Index).Value = If(ibR.bsCode = "", " ", ItLookup.GetBsCodeStr(ibR.bsCode))
                .Cells(Uid, .Columns("초재").Index).Value = If(ibR.ChorenraTia = "", " ", Trim(ibR.ChorenraTia))
                .Cells(Uid, .Columns("최초입원일").Index).Value = If(ibR.FIbymd = "", " ", Dtrim(ibR.FIbymd))
                .Cells(Uid, .Columns("입원일자").Index).Value = If(ibR.Ibymd = "", " ", Dtrim(ibR.Ibymd))
                .Cells(Uid, .Columns("퇴원일자").Index).Value = If(ibR.Teymd = "", " ", Dtrim(ibR.Teymd))

                ' The discharge time is filled only when a discharge date is present; otherwise
                ' that cell stays untouched.
                If Not String.IsNullOrWhiteSpace(ibR.Teymd) Then

                    .Cells(Uid, .Columns("퇴원시간").Index).Value = If(ibR.Tetime = "", " ", Ttrim(ibR.Tetime))

                End If

                ' Each row triggers GetTeSunapBool, which runs up to two table-existence checks
                ' and one SELECT, so database calls grow with the row count.
                If GetTeSunapBool(ibR) Then

                    .Cells(Uid, .Columns("퇴원수납여부").Index).Value = "O"

                End If

                ' Zero day counts show as a blank space; other values get thousands separators,
                ' for example 1234 becomes "1,234".
                .Cells(Uid, .Columns("입원1").Index).Value = If(ibR.ibTermIlsu = 0, " ", Format(ibR.ibTermIlsu, "#,###"))
                .Cells(Uid, .Columns("정신1").Index).Value = If(ibR.npTermIlsu = 0, " ", Format(ibR.npTermIlsu, "#,###"))
                .Cells(Uid, .Columns("입원2").Index).Value = If(ibR.ibIlsu = 0, " ", Format(ibR.ibIlsu, "#,###"))
                .Cells(Uid, .Columns("정신2").Index).Value = If(ibR.npIlsu = 0, " ", Format(ibR.npIlsu, "#,###"))

                .Cells(Uid, .Columns("사업기호").Index).Value = If(ibR.SaupKiho = "", " ", ibR.SaupKiho)
                .Cells(Uid, .Columns("사업명칭").Index).Value = If(ibR.SaupMyung = "", " ", ibR.SaupMyung)
                .Cells(Uid, .Columns("전화번호").Index).Value = If(ibR.Tel = "", " ", ibR.Tel)
                .Cells(Uid, .Columns("핸드폰번호").Index).Value = If(ibR.hpTel = "", " ", ibR.hpTel)
                .Cells(Uid, .Columns("보호자핸드폰번호").Index).Value = ibR.bohoTel
                .Cells(Uid, .Columns("보호자성명").Index).Value = ibR.bohoName
                .Cells(Uid, .Columns("보호자관계").Index).Value = ibR.bohoKwange
                .Cells(Uid, .Columns("생년월일").Index).Value = If(ibR.birtDay = "", " ", Dtrim(ibR.birtDay))
                .Cells(Uid, .Columns("주민번호").Index).Value = getJuminText(ibR.Jumin)

                ' With chkJuso checked the address and note columns are filled and the row height
                ' is refit to the wrapped text.
                If chkJuso.Checked Then

                    .Cells(Uid, .Columns("주소").Index).Value = If(ibR.Juso = "", " ", ibR.Juso)
                    .Cells(Uid, .Columns("특이사항").Index).Value = If(ibR.Chamgo = "", " ", ibR.Chamgo)
                    .Cells(Uid, .Columns("입퇴원참고사항").Index).Value = If(ibR.itChamgo = "", " ", ibR.itChamgo)
                    .Cells(Uid, .Columns("추천인").Index).Value = If(ibR.Introducer = "", " ", ibR.Introducer)

                    .SetRowHeight(Uid, .GetPreferredRowHeight(Uid))

                End If

                ' When tec.skDisp is set, GetSKData is called with the diagnosis fields before
                ' they are written, and the row height is refit afterwards.
                If tec.skDisp Then

                    tec.GetSKData(ibR.skCode, ibR.Skmyung, ibR.Saup,
                                        ibR.Chart, ibR.Yuhyung, Eymd, ibR.Teymd)

                    .Cells(Uid, .Columns("주상병코드").Index).Value = If(ibR.skCode = "", " ", ibR.skCode)
                    .Cells(Uid, .Columns("주상병명칭").Index).Value = If(ibR.Skmyung = "", " ", ibR.Skmyung)

                    .SetRowHeight(Uid, .GetPreferredRowHeight(Uid))

                End If

                .Cells(Uid, .Columns("입원유형").Index).Value = GetIbwonYuhyung("입원유형", ibR.IbYuhyung)
                .Cells(Uid, .Columns("퇴원유형").Index).Value = GetIbwonYuhyung("퇴원유형", ibR.TeYuhyung)
                .Cells(Uid, .Columns("퇴원후거주지").Index).Value = GetIbwonYuhyung("퇴원후거주지", ibR.TePlace)

                .Cells(Uid, .Columns("결과").Index).Value = resultNameSeek(ibR.Result)
                .Cells(Uid, .Columns("보훈").Index).Value = GetBohunStr(ibR.bohun)

                ' These sums include every row, not just the first row of each key.
                ilsuTotal.ibIlsu += ibR.ibIlsu
                ilsuTotal.ibTermIlsu += ibR.ibTermIlsu
                ilsuTotal.npIlsu += ibR.npIlsu
                ilsuTotal.npTermIlsu += ibR.npTermIlsu

                ' yuhCounted is True only for the first row of a new key, so the yCount labels
                ' count distinct consecutive keys. Types other than 04 to 09 are not counted here.
                If yuhCounted Then

                    Select Case Trim(ibR.Yuhyung)

                        Case "04"
                            yCount(4) += 1
                            yuhyungCount(4) += ibR.ibTermIlsu

                            lblBohum.Text = yCount(4)

                        Case "05"
                            yCount(5) += 1
                            yuhyungCount(5) += ibR.ibTermIlsu

                            lblBoho.Text = yCount(5)

                        Case "06"
                            yCount(6) += 1
                            yuhyungCount(6) += ibR.ibTermIlsu

                            lblIlban.Text = yCount(6)

                        Case "07"
                            yCount(7) += 1
                            yuhyungCount(7) += ibR.ibTermIlsu

                            lblJabo.Text = yCount(7)

                        Case "08"
                            yCount(8) += 1
                            yuhyungCount(8) += ibR.ibTermIlsu

                            lblSanjae.Text = yCount(8)

                        Case "09"
                            yCount(9) += 1
                            yuhyungCount(9) += ibR.ibTermIlsu

                            Percent100Label.Text = yCount(9)

                    End Select
                End If

                ' Recomputed for every row, so the total label tracks progress during the loop.
                lblNum.Text = yCount(4) + yCount(5) + yCount(6) + yCount(7) + yCount(8) + yCount(9)

                Uid += 1

                Bar.Value += 1
                ' DoEvents lets the form repaint the progress bar and labels while the loop runs.
                Application.DoEvents()

            Next

            ' Adds four rows after the data: one totals row and three summary lines. For 250
            ' records the count becomes 254, using rows 250 to 253.
            .RowCount = Uid + 4
            sprList.AllowCellOverflow = True

            .Cells(Uid, 9).Value = "     합 계 ==============>"
            .Cells(Uid, 9).ForeColor = Color.Blue

            ' Columns 14 to 17 receive ibTermIlsu, npTermIlsu, ibIlsu and npIlsu, the same order
            ' used for 입원1, 정신1, 입원2 and 정신2 above.
            .Cells(Uid, 14).Value = Format(myVal(CStr(ilsuTotal.ibTermIlsu)), "#,###")
            .Cells(Uid, 14).ForeColor = Color.Blue

            .Cells(Uid, 15).Value = Format(myVal(CStr(ilsuTotal.npTermIlsu)), "#,###")
            .Cells(Uid, 15).ForeColor = Color.Blue

            .Cells(Uid, 16).Value = Format(myVal(CStr(ilsuTotal.ibIlsu)), "#,###")
            .Cells(Uid, 16).ForeColor = Color.Blue

            .Cells(Uid, 17).Value = Format(myVal(CStr(ilsuTotal.npIlsu)), "#,###")
            .Cells(Uid, 17).ForeColor = Color.Blue

            ' The three summary lines show, in order, distinct counts per type, ibTermIlsu sums
            ' per type, and the Jongbl breakdown for type 05.
            Uid += 1
            .Cells(Uid, 9).Font = New Font("돋움", 11, FontStyle.Bold)
            .Cells(Uid, 9).Value = "☞ 실 인 원 : #보험:" & yCount(4) & "  #의급:" & yCount(5) & "  #일반:" & yCount(6) &
            "  #자보:" & yCount(7) & "  #산재:" & yCount(8) & "  #100%:" & yCount(9)

            .Cells(Uid, 9).ForeColor = Color.FromArgb(128, 0, 0)

            Uid += 1
            .Cells(Uid, 9).Font = New Font("돋움", 11, FontStyle.Bold)
            .Cells(Uid, 9).Value = "☞ 연 인 원 : #보험:" & yuhyungCount(4) & "  #의급:" & yuhyungCount(5) & "  #일반:" & yuhyungCount(6) &
            "  #자보:" & yuhyungCount(7) & "  #산재:" & yuhyungCount(8) & "  #100%:" & yuhyungCount(9)
            .Cells(Uid, 9).ForeColor = Color.FromArgb(128, 0, 0)

            Uid += 1
            .Cells(Uid, 9).Font = New Font("돋움", 11, FontStyle.Bold)
            .Cells(Uid, 9).ForeColor = Color.FromArgb(128, 0, 0)

            .Cells(Uid, 9).Value = "☞ #의급(1종:" & jCount(1) & "   2종:" & jCount(2) & "  행려: " & jCount(4) & "  2장애:" & jCount(7) & " )"
            ' Trims the padding rows so the sheet ends at the last row holding data.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

        End With

        Return True

    End Function

    ''' <summary>
    ''' Appending "" turns Nothing into an empty string before MySqlHelper.EscapeString escapes
    ''' quotes and other special characters.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String

        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value & "")

    End Function

    ''' <summary>
    ''' Returns True when at least one sunap row matches the record's business code, chart,
    ''' department and type, with sn_sunapgu '2' and sn_weibgu '1', dated from the discharge date
    ''' onward.
    ''' </summary>
    Private Function GetTeSunapBool(ByVal ibR As ItQueryRecord) As Boolean

        ' A blank discharge date means there is no year to pick a table from, so the answer is
        ' False without querying.
        If Trim(Strings.Left(ibR.Teymd, 4) & "") = "" Then Return False

        Dim ret As Boolean = False
        Dim year As Integer = Trim(Strings.Left(ibR.Teymd, 4) & "")
        Dim nextYear As Integer = year + 1

        Dim tableName As String = "sn" & year
        Dim nexttableName As String = "sn" & year + 1

        ' If the discharge year's table is absent, the following year is not checked either.
        If Not TableExist(myCon, "sunap", WSREC.DBDir, tableName, False) Then Return False

        Dim sSql As String
        ' The first part searches from the discharge date to year end. For Teymd "20231215" it
        ' reads sn2023 from 20231215 through 20231231.
        sSql = String.Format(
                    vbCrLf & "SELECT * FROM {0} " &
                    vbCrLf & "WHERE sn_sunapgu = '2'" &
                    vbCrLf & "AND sn_saup = '{1}'" &
                    vbCrLf & "AND sn_weibgu = '1'" &
                    vbCrLf & "AND sn_chart = '{2}'" &
                    vbCrLf & "AND sn_jinchal = '{3}'" &
                    vbCrLf & "AND sn_yuhyung = '{4}' " &
                    vbCrLf & "AND sn_ymd >= '{5}' " &
                    vbCrLf & "AND sn_ymd <= '{6}' ",
             tableName, EscapeSqlText(ibR.Saup), EscapeSqlText(ibR.Chart), EscapeSqlText(ibR.Jinchal), EscapeSqlText(ibR.Yuhyung), EscapeSqlText(ibR.Teymd), year & "1231")

        ' When the next year's table exists, its whole year is added with UNION. In the same
        ' example that is sn2024 from 20240101 through 20241231.
        If TableExist(myCon, "sunap", WSREC.DBDir, nexttableName, False) Then
            sSql = sSql & String.Format(
                    vbCrLf & "UNION" &
                    vbCrLf & "SELECT * FROM {0} " &
                    vbCrLf & "WHERE sn_sunapgu = '2'" &
                    vbCrLf & "AND sn_saup = '{1}'" &
                    vbCrLf & "AND sn_weibgu = '1'" &
                    vbCrLf & "AND sn_chart = '{2}'" &
                    vbCrLf & "AND sn_jinchal = '{3}'" &
                    vbCrLf & "AND sn_yuhyung = '{4}' " &
                    vbCrLf & "AND sn_ymd >= '{5}' " &
                    vbCrLf & "AND sn_ymd <= '{6}' ",
             nexttableName, EscapeSqlText(ibR.Saup), EscapeSqlText(ibR.Chart), EscapeSqlText(ibR.Jinchal), EscapeSqlText(ibR.Yuhyung), nextYear & "0101", nextYear & "1231")
        End If

        Dim dt As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        ' Only the presence of a row matters; the selected columns are never read.
        If dt.Rows.Count > 0 Then ret = True

        dt.Dispose()

        Return ret

    End Function

    ''' <summary>
    ''' Returns per-type and total counts for date Ymd, built through the implicit function-name
    ''' variable. Each stay active on Ymd is classed as a new admission, a discharge on Ymd, or a
    ''' carry-over. Yuhyung 4, 5, 7 and 8 keep their own slot and every other type goes to slot 9.
    ''' </summary>
    Private Function wDateCount(ByVal sSaup As String,
                                    ByVal Ymd As String) _
                                    As DateCountRecord

        Dim dt As DataTable
        Dim dr As DataRow

        Dim sSaup1 As String, sChart As String, sYuhyung As String, sGubun As String
        Dim sIbymd As String, sTeymd As String, sTetime As String, sKwamok As String
        Dim sFIbymd As String
        Dim wIB As Boolean, wCount As Boolean
        Dim Yu As Integer
        Dim sSql As String = ""

        wDateCount.Clear()

        Try

            ' Selects stays that started on or before Ymd and either have no end date or end on or
            ' after Ymd.
            sSql = " SELECT * FROM ich "

            sSql = sSql & " WHERE ch_startymd <= '" & EscapeSqlText(Ymd) & "' "

            '뎃핑
            sSql = sSql & " AND (( ch_endymd <> '' AND ch_endymd >= '" & EscapeSqlText(Ymd) & "' ) "

            sSql = sSql & " OR ( ch_endymd = '' )) "
            ' This is a string comparison, so it keeps ch_jabo values that sort before "1", such
            ' as "0" or an empty value.
            sSql = sSql & " AND ch_jabo < '1' "

            '입원
            If UCase(WSREC.Setup104) = "Y" Then
                ' When Setup104 is "Y" in any letter case, only ch_etc4 '9' is kept; otherwise
                ' both '1' and '9' are kept.
                sSql = sSql & " AND ch_etc4 = '9' "
            Else
                sSql = sSql & " AND ch_etc4 IN ( '1', '9' ) "
            End If

            ' A business code of "00" applies no ch_saup filter.
            If Trim(sSaup) <> "00" Then

                sSql = sSql & " AND ch_saup = '" & EscapeSqlText(sSaup) & "' "

            End If

            sSql = sSql & " ORDER BY ch_chart ASC, ch_ibymd ASC "

            dt = My_SELECT(myCon, sSql, WSREC.DBDir)

        Catch ex As Exception

            ' On a query failure the SQL text is logged and the function returns at once, without
            ' counting.
            ErrLog2(sSql, True)

            Return Nothing

        End Try

        If dt.Rows.Count > 0 Then

            For Each dr In dt.Rows

                sSaup1 = Trim(dr("ch_saup") & "")
                sChart = Trim(dr("ch_chart") & "")
                sYuhyung = Trim(dr("ch_yuhyung") & "")
                sGubun = Trim(dr("ch_gubun") & "")
                sIbymd = Trim(dr("ch_ibymd") & "")
                sTeymd = Trim(dr("ch_endymd") & "")
                sTetime = Trim(dr("ch_tetime") & "")
                sKwamok = Trim(dr("ch_kwamok") & "")

                ' Stays with a blank first-admission date are skipped entirely.
                sFIbymd = wFIbymdSeek(sChart, sIbymd)

                '최초 입원일자가 있어야 정상환자...아니면 삭제된 환자임...!!!
                If Trim(sFIbymd) <> "" Then

                    wIB = False : wCount = False

                    ' A stay counts as a new admission only when its first admission, its own
                    ' admission and Ymd are the same date. A stay admitted and discharged on Ymd
                    ' therefore counts as an admission, not a discharge.
                    If Trim(sFIbymd) = Trim(sIbymd) And Trim(sIbymd) = Trim(Ymd) Then
                        wIB = True
                    Else

                        ' A discharge needs both an end date equal to Ymd and a non-blank
                        ' discharge time.
                        If Trim(sTeymd) = Trim(Ymd) And Trim(sTetime) <> "" Then
                            wCount = True
                        End If

                    End If

                    ' Val maps "06" to 6, which falls to slot 9, so slot 6 always stays zero.
                    Select Case Val(sYuhyung)

                        Case 4, 5, 7, 8

                            Yu = Val(sYuhyung)

                        Case Else

                            Yu = 9

                    End Select

                    ' A discharge adds to both teCount and prevCount, a new admission adds only to
                    ' ibCount, and any other active stay adds to prevCount.
                    If wCount Then

                        wDateCount.YuhyungCounts(Yu).teCount = wDateCount.YuhyungCounts(Yu).teCount + 1
                        wDateCount.YuhyungCounts(Yu).prevCount = wDateCount.YuhyungCounts(Yu).prevCount + 1

                        wDateCount.TotalCount.teCount = wDateCount.TotalCount.teCount + 1
                        wDateCount.TotalCount.prevCount = wDateCount.TotalCount.prevCount + 1

                    Else

                        If wIB Then

                            wDateCount.YuhyungCounts(Yu).ibCount = wDateCount.YuhyungCounts(Yu).ibCount + 1
                            wDateCount.TotalCount.ibCount = wDateCount.TotalCount.ibCount + 1

                        Else

                            wDateCount.YuhyungCounts(Yu).prevCount = wDateCount.YuhyungCounts(Yu).prevCount + 1
                            wDateCount.TotalCount.prevCount = wDateCount.TotalCount.prevCount + 1

                        End If

                    End If

                End If

            Next

        End If

        dt.Dispose()
        dt = Nothing

        ' The per-type branch is chosen by comparing the totals, not the type's own counts. For
        ' example, with totals ib 3 and te 1 and a type with prev 10, ib 2 and te 0, curCount is
        ' 12. If the totals had ib 1 and te 2, that type's curCount would be its prevCount, 10.
        For Yu = 4 To 9

            If wDateCount.TotalCount.ibCount > wDateCount.TotalCount.teCount Then

                wDateCount.YuhyungCounts(Yu).curCount = wDateCount.YuhyungCounts(Yu).prevCount + (wDateCount.YuhyungCounts(Yu).ibCount - wDateCount.YuhyungCounts(Yu).teCount)

            Else

                wDateCount.YuhyungCounts(Yu).curCount = wDateCount.YuhyungCounts(Yu).prevCount

            End If

        Next

        ' With prev 10, ib 3 and te 1 the total curCount is 12; when admissions do not exceed
        ' discharges it stays equal to prevCount.
        If wDateCount.TotalCount.ibCount > wDateCount.TotalCount.teCount Then

            wDateCount.TotalCount.curCount = wDateCount.TotalCount.prevCount + (wDateCount.TotalCount.ibCount - wDateCount.TotalCount.teCount)

        Else

            wDateCount.TotalCount.curCount = wDateCount.TotalCount.prevCount

        End If

    End Function

End Class
