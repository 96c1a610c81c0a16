' Fills and drives part of an admission form. It lists a patient's payment records year by year
' into a payment grid and keeps a running total, lists the day's admissions and discharges into
' another grid, builds combo lists for a term index and for a claim row's special-code cell, and
' colors claim cells by a code. sunapList walks from the admission year to the current year and
' calls sunapListLoad once for each yearly table that exists. sunapListLoad appends rows below the
' grid's last filled row and adds to a total passed by reference. The event handlers mostly move
' focus on Enter or hand off to other members of the class.
Imports pelnodexCalculateStructure.clsCalculateStructure

Imports pelnodexModCommon

Imports pelnodexModCommon.modCommon

Imports welvaVik.modWonmu

Imports DevComponents.DotNetBar

Imports DevComponents.DotNetBar.Controls

Imports FarPoint.Win

Imports FarPoint.Win.Spread

Imports FarPoint.Win.Spread.CellType

Imports MySql.Data.MySqlClient



Imports System.Runtime.InteropServices



Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Colors one cell of the claim grid by a trimmed code from "1" to "5". Any other value,
    ''' including blank, overwrites the cell text with a "0" label and resets the background to
    ''' white, so the cell's previous text is lost.
    ''' </summary>
    Private Sub spreadBackColorSet(ByVal Row As Integer, ByVal Col As Integer, ByVal chJabo As String)
        With sprChung.ActiveSheet
            Select Case Trim(chJabo)
                Case "1"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(194, 236, 252)
                Case "2"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(252, 218, 192)
                Case "3"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(202, 215, 253)
                Case "4"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(202, 252, 171)
                Case "5"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(252, 216, 244)

                Case Else
                    .Cells(Row, Col).Text = "0 없음"
                    .Cells(Row, Col, Row, Col).BackColor = Color.White
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the payment grid and its total for the current billing record. It needs a non-blank
    ''' chart and does nothing when the admission date is after today. Example: an admission on
    ''' 20220315 with today 20240110 visits 2022, 2023 and 2024.
    ''' </summary>
    Public Sub sunapList()
        Dim SunapTbl As String
        Dim LastYear As String
        Dim ToYear As String
        Dim FromYear As String
        Dim Symd As String
        Dim snTotal As Double

        If Trim(_billingRecord.Chart) = "" Then Exit Sub


        With sprSunap.ActiveSheet
            ' The grid must be cleared first because sunapListLoad appends below the last filled
            ' row. Without this, rows from a previous patient would stay on screen.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
        End With

        LastYear = Format(Date.Now, "yyyyMMdd")

        ' Both values are eight-digit yyyyMMdd strings, so comparing them as strings gives the
        ' same order as comparing the dates.
        If Trim(LastYear) < Trim(_billingRecord.Ibymd) Then Exit Sub

        ' snTotal is passed ByRef into every sunapListLoad call, so it builds up across all yearly
        ' tables and must start at zero here.
        txtSunap.Text = 0
        snTotal = 0

        FromYear = Strings.Left(_billingRecord.Ibymd, 4)

        Do Until Trim(FromYear) > Strings.Left(LastYear, 4)
            If Trim(FromYear) = Strings.Left(_billingRecord.Ibymd, 4) Then
                Symd = _billingRecord.Ibymd
                If Trim(FromYear) <> Strings.Left(LastYear, 4) Then
                    ToYear = FromYear & "1231"
                End If
            Else
                If Trim(FromYear) = Strings.Left(LastYear, 4) Then
                    Symd = FromYear & "0101"
                    ToYear = Trim(LastYear)
                Else
                    Symd = FromYear & "0101"
                    ToYear = FromYear & "1201"
                End If
            End If

            ' Each year's payments live in their own table, for example "sn2023".
            SunapTbl = "sn" & FromYear

            ' A year with no table is skipped, and the total and text box stay as they were.
            If TableExist(myCon, "sunap", WSREC.DBDir, SunapTbl, False) = True Then
                sunapListLoad(_billingRecord.Chart, _billingRecord.Ibymd, _billingRecord.Ibymd, LastYear, SunapTbl, snTotal)

                ' The text box is refreshed after each loaded year, so when the loop ends it shows
                ' the total across all years.
                txtSunap.Text = Format(myVal(CStr(snTotal)), "#,##0")

            End If

            FromYear = Format(myVal(FromYear) + 1, "0000")

        Loop


    End Sub
    ''' <summary>
    ''' Appends to the payment grid every row in one yearly table for the chart, limited to
    ''' sn_weibgu '1' and to records whose sn_fymd..sn_lymd period overlaps Symd..Eymd. It shows
    ''' each row's amount and adds that amount to snTotal, or subtracts it. The decrypted
    ''' sn_sinbunnum column is selected under the alias snsinbunnum and is read into column 11.
    ''' </summary>
    Private Sub sunapListLoad(ByVal Chart As String, ByVal Ibymd As String, ByVal Symd As String, ByVal Eymd As String, ByVal snTbl As String, ByRef snTotal As Double)
        Dim SQL As String
        Dim dt As DataTable
        Dim iRow As Integer
        Dim snR As SnModel
        Dim kwamok As String

        SQL = ""
        SQL = " SELECT *, " & Decryptsql("sn_sinbunnum", "snsinbunnum") & " FROM " & snTbl & ""
        SQL = SQL + " WHERE sn_weibgu = '1' "
        ' Concatenating "" turns a Nothing argument into an empty string before it is escaped.
        SQL = SQL + " AND sn_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
        ' The overlap test is: start on or before Eymd and end on or after Symd. Example: a record
        ' from 20230110 to 20230205 matches the range 20230201 to 20231231, because 20230110 <=
        ' 20231231 and 20230205 >= 20230201.
        SQL = SQL + " AND sn_fymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        SQL = SQL + " AND sn_lymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        SQL = SQL + " ORDER BY sn_ymd ASC, sn_sunapgu ASC "

        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no rows, the method returns before touching the grid, so the grid and snTotal are
        ' unchanged.
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        With sprSunap.ActiveSheet
            ' New rows go after the last row that holds data, so rows loaded from earlier yearly
            ' tables stay above them in date order.
            iRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

            For Each Rs As DataRow In dt.Rows
                iRow = iRow + 1

                snR = New SnModel(Rs)

                ' A row's amount is cash plus card plus cashyongkumak. It is shown in column 6 and
                ' drives the running total.
                Dim jinsecash As Double = snR.cash + snR.card + snR.cashyongkumak
                kwamok = JinchalKwamokSeek(snR.jinchal, snR.ymd, String.Empty, String.Empty, String.Empty)
                snR.kwamok = kwamok

                ' The sheet grows by one row before each row is written, so the cell writes below
                ' always land inside the sheet.
                .RowCount = iRow + 1

                ' The whole record object is kept in the first cell's Tag, so other code can get
                ' the full record for a selected row.
                .Cells(iRow, 0).Tag = snR

                .Cells(iRow, 0).Value = snR.ymd
                .Cells(iRow, 1).Value = (snR.yuhyung & " " & YuhyungNameSeek(snR.yuhyung))
                .Cells(iRow, 2).Value = (snR.sunapgu & " " & sunapGubunNameSeek(snR.sunapgu))
                .Cells(iRow, 3).Value = Format(myVal(CStr(snR.cash)), "#,##0")
                .Cells(iRow, 4).Value = Format(myVal(CStr(snR.cashyongkumak)), "#,##0")
                .Cells(iRow, 5).Value = Format(myVal(CStr(snR.card)), "#,##0")
                .Cells(iRow, 6).Value = Format(myVal(CStr(jinsecash)), "#,##0")
                .Cells(iRow, 7).Value = (snR.magamgu & " " & magamGubunNameSeek(snR.magamgu))
                .Cells(iRow, 8).Value = snR.username
                .Cells(iRow, 9).Value = snR.number
                .Cells(iRow, 10).Value = snR.cashyonggubun
                .Cells(iRow, 11).Value = DecryptValue(Trim(Rs.Item("snsinbunnum") & ""), "")

                .Cells(iRow, 12).Value = snR.cashyongnum
                .Cells(iRow, 13).Value = snR.chamgo
                .Cells(iRow, 14).Value = snR.saup
                .Cells(iRow, 15).Value = snR.auto
                .Cells(iRow, 16).Value = snR.kwamok

                ' sunapgu "5" subtracts the amount and every other value adds it. Example: rows of
                ' 30,000 with code "1" and 10,000 with code "5" leave a total of 20,000.
                Select Case snR.sunapgu
                    Case "5"
                        snTotal = snTotal - jinsecash
                    Case Else
                        snTotal = snTotal + jinsecash
                End Select

                ' This is a string comparison, so "85" and even "9" count as at least "80". The
                ' whole row is shaded.
                If snR.kwamok >= "80" Then
                    .Cells(iRow, 0, iRow, .ColumnCount - 1).BackColor = Color.FromArgb(222, 250, 184)
                End If

            Next

        End With

        dt.Dispose()
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Refills the term-index list from the day index. "1" gives the seven weekdays, "2" gives 01
    ''' to 15, "3" gives 01 to 31, and any other value leaves the list empty. The current text is
    ''' saved before the list is cleared and restored afterward, so the user's entry survives the
    ''' refill.
    ''' </summary>
    Private Sub TermIndexComboSet(ByVal dayIndex As String)
        Dim iDay As Long
        Dim tempstr As String

        With Me.cmbTermIndex
            tempstr = .Text
            .Items.Clear()

            Select Case Trim(dayIndex)
                Case "1"
                    .Items.Add("01 일요일")
                    .Items.Add("02 월요일")
                    .Items.Add("03 화요일")
                    .Items.Add("04 수요일")
                    .Items.Add("05 목요일")
                    .Items.Add("06 금요일")
                    .Items.Add("07 토요일")
                Case "2"
                    iDay = 1
                    Do Until iDay > 15
                        .Items.Add(Format(myVal(CStr(iDay)), "00") & " 일")
                        iDay = iDay + 1
                    Loop
                Case "3"
                    iDay = 1
                    Do Until iDay > 31
                        .Items.Add(Format(myVal(CStr(iDay)), "00") & " 일")
                        iDay = iDay + 1
                    Loop
            End Select

            .Text = tempstr
        End With
    End Sub

    ''' <summary>
    ''' Writes tj_tetime for the chart and admission date into the ByRef TeTime, but only when the
    ''' first row has a non-empty value. Otherwise the caller's value is kept. If the query throws,
    ''' the SQL is logged and the method returns without changing TeTime.
    ''' </summary>
    Private Sub TeTimeQuery(Chart As String, Ibymd As String, ByRef TeTime As String)
        Dim Rs As DataTable = Nothing
        Dim SQL As String = ""

        Try
            SQL = "SELECT tj_tetime FROM tj "
            SQL = SQL + " WHERE tj_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            SQL = SQL + " AND tj_ibymd = '" & MySqlHelper.EscapeString(Ibymd & "") & "' "
            Rs = My_SELECT(myCon, SQL, WSREC.DBDir)

        Catch ex As Exception
            ErrLog2(SQL, True)
            Exit Sub
        End Try

        If Rs.Rows.Count > 0 Then
            If Not String.IsNullOrEmpty(Rs.Rows(0).Item("tj_tetime")) Then
                TeTime = Rs.Rows(0).Item("tj_tetime")
            End If

        End If

        Rs.Dispose()
        Rs = Nothing

    End Sub

    ''' <summary>
    ''' Lists into sprIt every record whose admission date or discharge date equals the date in
    ''' dtpYmd1. It also lists records whose tedaegi is "1" or higher and whose it_etc17 equals that
    ''' date. Each row is converted by a late-bound itReadFromRs call on an object loaded through
    ''' DllReflection.
    ''' </summary>
    Private Sub todayList()
        Dim Rs As DataTable = Nothing
        Dim SQL As String = ""
        Dim Ibymd As String
        Dim cIt As itRecord
        Dim ItR As itRecord
        Dim iRow As Integer

        Dim pDate As Date = dtpYmd1.Value
        Ibymd = pDate.ToString("yyyyMMdd")

        Dim clsCal As Object

        clsCal = DllReflection("pelnodexCalculate.dll", "clsCalculate")

        ' The sheet is emptied first, so a date with no matches shows an empty grid when the
        ' method returns early.
        sprIt.ActiveSheet.RowCount = 0

        SQL = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
        SQL = SQL + vbCrLf + " WHERE ( it_ibymd = '" & Ibymd & "' "
        SQL = SQL + vbCrLf + vbTab + vbTab + "OR it_teymd = '" & Ibymd & "'  "
        SQL = SQL + vbCrLf + "      OR (it_tedaegi >= '1'  AND it_etc17= '" & Ibymd & "') ) "
        Rs = My_SELECT(myCon, SQL, WSREC.DBDir)

        If Rs.Rows.Count = 0 Then
            Rs.Dispose()
            Rs = Nothing
            Exit Sub
        End If

        iRow = 0
        With sprIt.ActiveSheet
            For Each Rs1 As DataRow In Rs.Rows
                cIt = clsCal.itReadFromRs(Rs1, Ibymd)
                ItR = cIt

                .RowCount = iRow + 1
                .Cells(iRow, 0).Value = ItR.Chart
                .Cells(iRow, 1).Value = ItR.Suname
                .Cells(iRow, 2).Value = ItR.Sex
                .Cells(iRow, 3).Value = ItR.Age
                ' Stored yyyyMMdd values are shown through a numeric format. For example, 20240110
                ' becomes "2024-01-10", and blank fields stay blank. bsCode is split the same way
                ' as 000/0000/00.
                .Cells(iRow, 4).Value = IIf(Trim(ItR.birthDay) <> "", Format(myVal(ItR.birthDay), "0000-00-00"), "")
                .Cells(iRow, 5).Value = IIf(Trim(ItR.Ibymd) <> "", Format(myVal(ItR.Ibymd), "0000-00-00"), "")
                .Cells(iRow, 6).Value = IIf(Trim(ItR.Teymd) <> "", Format(myVal(ItR.Teymd), "0000-00-00"), "")
                .Cells(iRow, 7).Value = IIf(Trim(ItR.bsCode) <> "", Format(myVal(ItR.bsCode), "000/0000/00"), "")
                .Cells(iRow, 8).Value = IIf(Trim(ItR.Jinchal) <> "", Format(myVal(ItR.Jinchal), "00"), "")

                ' The first matching case wins. Admitted that day comes first, then discharged
                ' that day with Gubun "2", then a tedaegi of "1" or higher. A record admitted and
                ' discharged on the same day gets the admission color.
                If Trim(ItR.Ibymd) = Trim(Ibymd) Then
                    .Cells(iRow, 0, iRow, .ColumnCount - 1).BackColor = Color.FromArgb(135, 214, 153)
                ElseIf Trim(ItR.Teymd) = Trim(Ibymd) And Trim(ItR.Gubun) = "2" Then
                    .Cells(iRow, 0, iRow, .ColumnCount - 1).BackColor = Color.FromArgb(223, 202, 145)
                ElseIf Trim(ItR.teDaegi) >= "1" Then
                    .Cells(iRow, 0, iRow, .ColumnCount - 1).BackColor = Color.FromArgb(252, 232, 184)
                End If

                iRow = iRow + 1
            Next
        End With


        Rs.Dispose()
        Rs = Nothing
        clsCal = Nothing

    End Sub

    ''' <summary>
    ''' Gives the claim row's special-code cell a combo list. The list depends on the first two
    ''' characters of the 유형 column ("04" and "05" add extra codes) and on the 진료시작 date. That date
    ''' is compared as a yyyyMMdd string against thresholds, so codes appear only for treatment
    ''' starting on or after each one. Z003 and Z004 are always added, and Z008 is added only when
    ''' Setup238 is "Y". A row with a blank type code gets no combo.
    ''' </summary>
    Private Sub vCodeComboAdd(ByVal Row As Integer)
        Dim cmb As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim vCode As List(Of String) = New List(Of String)

        Dim habCode As String
        Dim Ilja As String
        Dim jinchal As String
        Dim Sabun As String

        With sprChung.ActiveSheet

            habCode = Strings.Left(.Cells(Row, .Columns("유형").Index).Value, 2)

            Ilja = Trim(.Cells(Row, .Columns("진료시작").Index).Value)
            jinchal = Strings.Left(.Cells(Row, .Columns("과목").Index).Value, 2)
            Sabun = Strings.Left(.Cells(Row, .Columns("사업").Index).Value, 2)

            If Trim(habCode) <> "" Then

                ' The first item is a single space, so the user can pick an empty code.
                vCode.Add(" ")

                Select Case Trim(habCode)
                    Case "04"
                        vCode.Add("F008 입원명령결핵환자")

                        If Trim(Ilja) >= "20160701" Then
                            vCode.Add("F013 제왕절개 분만에 대한 입원진료 본인부담률 5% 대상자")

                            vCode.Add("F014 16일이상 장기입원이 불가피한 경우")
                        End If

                        If Trim(Ilja) >= "20171001" Then
                            vCode.Add("F017 장기등 기증자의 장기등 적출에 대한 요양급여비용")
                            vCode.Add("F021 난임진료에 대한 요양급여비용")
                        End If

                    Case "05"
                        If Trim(Ilja) >= "20160701" Then
                            vCode.Add("F013 제왕절개 분만에 대한 입원진료 본인부담률 5% 대상자")
                        End If

                        If Trim(Ilja) >= "20171001" Then
                            vCode.Add("F017 장기등 기증자의 장기등 적출에 대한 요양급여비용")
                            vCode.Add("F021 난임진료에 대한 요양급여비용")
                        End If

                        If Trim(Ilja) >= "20190101" Then
                            vCode.Add("F023 연장승인(선택의료기관) 미신청자(불승인자)")
                        End If

                End Select

                If Trim(Ilja) >= "20250101" Then
                    vCode.Add("S047 진료협력병원 등 회송환자 관리료(상급종합병원 구조전환 지원사업)")
                End If

                If Trim(Ilja) >= "20171101" Then
                    vCode.Add("Z000 임플란트(65세이상)")
                    vCode.Add("Z001 틀니수리(65세이상)")

                End If

                If Trim(Ilja) >= "20200324" Then
                    vCode.Add("Z002 코로나19 본인부담지원대상")
                End If
                vCode.Add("Z003 타상병(희귀난치성질환-공상H)")
                vCode.Add("Z004 보훈감면적용안함")

                If Trim(Ilja) >= "20211005" Then
                    vCode.Add("Z005 코로나19 재택치료전용생활치료센터")
                End If

                If Trim(Ilja) >= "20211126" Then
                    vCode.Add("Z007 코로나19 취합검사(본인부담지원대상)")
                End If

                If UCase(WSREC.Setup238) = "Y" Then
                    vCode.Add("Z008 코로나19 타상병(호스피스 입원시)")
                End If

                If Trim(Ilja) >= "20200324" Then
                    vCode.Add("Z009 코로나19 본인부담지원대상(식대포함)")
                End If

                ' With Editable set, the user can type a code that is not in the list. ListWidth
                ' and MaxDrop size the dropdown for the long labels.
                cmb.Editable = True
                cmb.Items = vCode.ToArray

                If cmb.Items IsNot Nothing Then
                    cmb.ListWidth = 350
                    cmb.MaxDrop = 20
                    .Cells(Row, .Columns("특정기호").Index).CellType = cmb
                End If

            End If


        End With

    End Sub


    ''' <summary>
    ''' The Enter handlers chain focus: cmbChojae, then cmbDo, cmbIB, IbYuhyungComboBox,
    ''' cmbIbYuhyung2, and finally TeYuhyungComboBox.
    ''' </summary>
    Private Sub cmbChojae_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbChojae.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                cmbDo.Focus()
        End Select
    End Sub

    Private Sub cmbDo_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbDo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                cmbIB.Focus()
        End Select
    End Sub

    Private Sub cmbGongsang_GotFocus(sender As Object, e As EventArgs) Handles cmbGongsang.GotFocus


    End Sub

    ''' <summary>
    ''' Both Enter and Down move on to the remarks text box.
    ''' </summary>
    Private Sub cmbGongsang_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbGongsang.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtItChamgo.Focus()
            Case Keys.Down
                txtItChamgo.Focus()
        End Select
    End Sub

    Private Sub cmbGongsang_Leave(sender As Object, e As EventArgs) Handles cmbGongsang.Leave

    End Sub

    ''' <summary>
    ''' The group list is reloaded each time the dropdown opens, so it reflects the data at that
    ''' moment.
    ''' </summary>
    Private Sub cmbGroup_DropDown(sender As Object, e As EventArgs) Handles cmbGroup.DropDown
        GroupLoad()
    End Sub

    Private Sub cmbIB_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbIB.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                IbYuhyungComboBox.Focus()
        End Select
    End Sub

    Private Sub cmbIbYuhyung_KeyDown(sender As Object, e As KeyEventArgs) Handles IbYuhyungComboBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                cmbIbYuhyung2.Focus()
        End Select
    End Sub

    Private Sub cmbIbYuhyung2_keyDown(sender As Object, e As KeyEventArgs) Handles cmbIbYuhyung2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                TeYuhyungComboBox.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' KwamokChk runs before focus moves to txtPiboname.
    ''' </summary>
    Private Sub cmbJin_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbJin.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                KwamokChk()
                txtPiboname.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Only the first character of the day-index text picks the list, and the list is rebuilt on
    ''' every drop. An unknown index leaves the list empty.
    ''' </summary>
    Private Sub cmbTermIndex_DropDown(sender As Object, e As EventArgs) Handles cmbTermIndex.DropDown
        Dim dayIndex As String
        dayIndex = Strings.Left(cmbDayIndex.Text, 1)

        Select Case Trim(dayIndex)
            Case "1", "2", "3"
                TermIndexComboSet(dayIndex)
            Case Else
                cmbTermIndex.Items.Clear()
        End Select

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Clear()
        txtChart.Focus()
    End Sub

    ''' <summary>
    ''' The lookup fills cha by reference. Only a non-empty result is written to txtCha and moves
    ''' focus to txtSik, so cancelling the lookup leaves txtCha unchanged.
    ''' </summary>
    Private Sub cmdCha_Click(sender As Object, e As EventArgs) Handles cmdCha.Click
        Dim cha As String = ""

        DllReflection("pelnodexSeek.dll", "clsSeek").YsSearch(WSREC, myCon, "항코드", "02", cha)

        If cha <> "" Then
            txtCha.Text = cha
            txtSik.Focus()
        End If

        cha = ""

    End Sub

    ''' <summary>
    ''' Deleting needs aDelete to be "1". Otherwise a message naming the user is shown and itDelete
    ''' is never called.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        If Trim(CurrentUser.aDelete) <> "1" Then
            Msg(CurrentUser.Name & "님은 `삭제`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        itDelete()

    End Sub

    Private Sub cmdDrg_Click(sender As Object, e As EventArgs) Handles cmdDrg.Click

    End Sub

    ''' <summary>
    ''' Toggles the extra panel. When shown, it is placed at a fixed point and focus moves to its
    ''' first date picker.
    ''' </summary>
    Private Sub cmdEtc_Click(sender As Object, e As EventArgs) Handles cmdEtc.Click
        If EtcGroupPanel.Visible = False Then

            EtcGroupPanel.Location = New System.Drawing.Point(390, 120)

            EtcGroupPanel.Visible = True
            dtpWFirstYmd.Focus()
        Else
            EtcGroupPanel.Visible = False
        End If
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

End Class
