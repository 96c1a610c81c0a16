' Shows, for a date range and a ward or room filter, how many days each inpatient stayed, as a
' grid with a grand-total row, with Excel export. A caller uses FirstSetting to set the dates and
' filter, which loads the list; the Search button reloads it later. BsSetting stores the filter
' key in lbBS.Tag, and ListLoad reads it to build one query per day. Those queries are merged with
' UNION ALL and grouped, so each row's count is the number of days that stay appears in the range.
Imports System.Data
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Public Class FrmMonBDList
    ''' <summary>
    ''' Set only in Load, so button clicks that arrive before the form has loaded are ignored.
    ''' </summary>
    Private FormLoadChk As Boolean = False

    Public Sub New()
        ' Windows Form 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        SpreadSetCursor(Me)

        ' The grid starts empty; it fills only after a load.
        sprList.Sheets(0).RowCount = 0
    End Sub

    Private Sub FrmMonBDList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormLoadChk = True
    End Sub

    Private Sub FrmMonBDList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub FrmMonBDList_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        lbBS.Focus()
    End Sub

    ''' <summary>
    ''' A single handler serves all three buttons and dispatches on the late-bound sender.Name.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, btnExit.Click, btnExcel.Click
        If FormLoadChk = True Then
            Select Case sender.Name
                Case btnSearch.Name
                    ListLoad()
                Case btnExit.Name
                    Me.Close()
                Case btnExcel.Name
                    SaveExcelBDList(String.Format("재원환자일수 {0} ~ {1}", Format(dtpSYmd.Value, "yyyy-MM-dd"), Format(dtpEYmd.Value, "yyyy-MM-dd")), sprList, False, True, True)
            End Select
        End If
    End Sub

    Public Sub FirstSetting(SYmd As String, EYmd As String, BsCode As String)
        ' Val then Format with "0000-00-00" turns an eight-digit yyyyMMdd string into a
        ' dash-separated date text, which is converted when assigned to the picker.
        dtpSYmd.Value = Format(Val(SYmd), "0000-00-00")
        dtpEYmd.Value = Format(Val(EYmd), "0000-00-00")

        ' This must run before ListLoad, because ListLoad builds its filter from lbBS.Tag.
        BsSetting(BsCode)

        BtnEnable(False)
        ListLoad()
        BtnEnable(True)
    End Sub

    ''' <summary>
    ''' The label shows a readable name, and Tag keeps the key ListLoad filters on. For a code
    ''' starting with "W", characters 2–4 are the ward; other codes add characters 5–8 as the room.
    ''' For example, "W101" shows "101 병동" with tag "W101".
    ''' </summary>
    Private Sub BsSetting(BsCode As String)
        Select Case BsCode
            Case "전체"
                lbBS.Text = "전체 병동"
                lbBS.Tag = "전체"
            Case "미등록"
                lbBS.Text = "미등록"
                lbBS.Tag = "미등록"
            Case Else
                Select Case Strings.Left(BsCode, 1)
                    Case "W"
                        lbBS.Text = String.Format("{0} 병동", Mid(BsCode, 2, 3))
                        lbBS.Tag = String.Format("{0}", Strings.Left(BsCode, 4))
                    Case Else
                        lbBS.Text = String.Format("{0} 병동 {1} 호실", Mid(BsCode, 2, 3), Mid(BsCode, 5, 4))
                        lbBS.Tag = String.Format("{0}", Strings.Left(BsCode, 8))
                End Select
        End Select
    End Sub

    Private Sub BtnEnable(Bool As Boolean)
        btnSearch.Enabled = Bool
        btnExit.Enabled = Bool
        btnExcel.Enabled = Bool
    End Sub

    Private Sub ListLoad()
        Dim SQL As String
        Dim SQLs As String
        Dim DR As DataRow
        Dim SetRow As Integer
        Dim jinchalMyung As String
        Dim ItTeymd As String
        Dim TotalCnt As Integer

        Dim SDate As Date = dtpSYmd.Value
        Dim EDate As Date = dtpEYmd.Value

        Dim dTables As DataTable
        Dim SQLCol As New List(Of String)
        ' Appending "" turns a Nothing tag into an empty string, so Trim never receives Nothing.
        Dim BsCode As String = Trim(lbBS.Tag & "")
        TotalCnt = 0

        ' The range includes both ends, so N days give N subqueries; if the start date is after
        ' the end date, no query is built.
        While SDate <= EDate
            Dim nData As String = Format(SDate, "yyyyMMdd")

            ' For each day, the bsh join takes the latest row dated on or before that day, giving
            ' the room as of that day. A patient counts if admitted by the day, not discharged by
            ' it, and inside an ich coverage period.
            SQLs = String.Format(" SELECT it.*, bsh_bscode, ch_yuhyung, ch_etc2, bsh_jinchal FROM it
                     LEFT OUTER JOIN bsh ON it_auto = bsh_itauto AND it_chart = bsh_chart AND bsh_ymd = (
                                                                                                            SELECT MAX(bsh_ymd) FROM bsh
                                                                                                            WHERE bsh_itauto = it_auto AND bsh_ymd <= '{0}' 
                                                                                                         )
                     LEFT OUTER JOIN ich ON it_auto = ch_itauto AND it_chart = ch_chart
                     WHERE it_ibymd <= '{1}' AND ( it_teymd = '' OR it_teymd > '{2}' ) 
                     AND ch_jabo < '1' AND ( ch_startymd <= '{3}' AND ( ch_endymd = '' OR ch_endymd >= '{4}' ))
                     AND ch_etc4 = '0' ", nData, nData, nData, nData, nData)

            Select Case BsCode
                Case "전체"

                    ' "전체" keeps only patients who have a room code on that day.
                    SQLs = SQLs & " AND bsh_bscode <> '' "
                Case "미등록"
                    ' NULL matches patients with no bsh row at all up to that day.
                    SQLs = SQLs & " AND ( bsh_bscode = '' OR bsh_bscode IS NULL ) "
                Case Else
                    Select Case Strings.Left(BsCode, 1)
                        Case "W"
                            SQLs = SQLs & String.Format(" AND LEFT(bsh_bscode, 3) = '{0}' ", MySql.Data.MySqlClient.MySqlHelper.EscapeString(Mid(BsCode, 2, 3)))
                        Case Else
                            ' Room tags compare 7 characters (tag characters 2–8) with the first 7
                            ' of bsh_bscode; ward tags compare 3.
                            SQLs = SQLs & String.Format(" AND LEFT(bsh_bscode, 7) = '{0}' ", MySql.Data.MySqlClient.MySqlHelper.EscapeString(Mid(BsCode, 2, 7)))
                    End Select
            End Select

            SQLCol.Add(SQLs)

            SDate = SDate.AddDays(1)
        End While

        ' UNION ALL keeps duplicate rows, so every day a patient is present adds one row for the
        ' count.
        SQLs = String.Join(String.Format("{0}UNION ALL{1}", vbCrLf, vbCrLf), SQLCol)

        ' Each group counts its days. For example, a patient in one room for 3 days of the range
        ' gives one row with count 3. If they moved rooms after day 2, they give two rows with
        ' counts 2 and 1.
        SQL = String.Format(" SELECT COUNT(1) AS 'count', t_a.* FROM ( 
                                                {0} 
                                              ) t_a
                GROUP BY t_a.it_chart, t_a.it_ibymd, t_a.bsh_bscode, t_a.bsh_jinchal ", SQLs)

        dTables = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no rows, the grid is cleared and no total row is added.
        If dTables.Rows.Count = 0 Then
            sprList.Sheets(0).RowCount = 0
            dTables.Dispose()
            Exit Sub
        End If

        With sprList.Sheets(0)
            .RowCount = 0
            .RowCount = dTables.Rows.Count

            Bar.Maximum = dTables.Rows.Count
            Bar.Value = 0
            Bar.Visible = True

            SetRow = 0

            For Each DR In dTables.Rows
                jinchalMyung = ""
                TotalCnt += CInt(DR("count"))
                ' For an open admission, today's date stands in as the end date for the clinic
                ' lookup.
                ItTeymd = If(Trim(DR("it_teymd") & "") = "", Format(Today, "yyyyMMdd"), Trim(DR("it_teymd") & ""))

                .Cells(SetRow, .Columns("입원일").Index).Value = String.Format("{0}일", Format(DR("count"), "#,##0"))
                .Cells(SetRow, .Columns("차트번호").Index).Value = Trim(DR("it_chart") & "")
                .Cells(SetRow, .Columns("유").Index).Value = YuhyungNameSeek(Trim(DR("ch_yuhyung") & ""))
                .Cells(SetRow, .Columns("수진자").Index).Value = DR("it_suname")
                .Cells(SetRow, .Columns("성").Index).Value = DR("it_sex")
                ' Only the first three characters of AgeCalculate's result are read, through Val.
                .Cells(SetRow, .Columns("나이").Index).Value = Val(Strings.Left(AgeCalculate(Format(Today, "yyyyMMdd"), Trim(DR("it_birthday") & "")), 3))
                .Cells(SetRow, .Columns("종별").Index).Value = JongblNameSeek(Trim(DR("ch_etc2") & ""))
                .Cells(SetRow, .Columns("진료실").Index).Value = jinchalMyungSeek(Trim(DR("bsh_jinchal") & ""), ItTeymd, jinchalMyung)
                ' Val drops non-digits after the leading number, then the digits are grouped as
                ' 3/4/2.
                .Cells(SetRow, .Columns("병실").Index).Value = Format(Val(Trim(DR("bsh_bscode") & "")), "000/0000/00")
                .Cells(SetRow, .Columns("초재").Index).Value = RenratiachojaeNameSeek(Trim(DR("it_chojae") & ""))
                .Cells(SetRow, .Columns("입원일자").Index).Value = Dtrim(DR("it_ibymd"))
                .Cells(SetRow, .Columns("퇴원일자").Index).Value = Dtrim(DR("it_teymd"))

                SetRow += 1
                Bar.Value = SetRow
            Next DR

            Bar.Visible = False

            '합계 ROW 추가
            .RowCount = SetRow + 1

            .Rows(SetRow).BackColor = Color.FromArgb(255, 255, 136)
            .Cells(SetRow, .Columns("입원일").Index).ColumnSpan = 6
            .Cells(SetRow, .Columns("입원일").Index).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(SetRow, .Columns("입원일").Index).Value = "총 입원인 합계 ===========>"

            .Cells(SetRow, .Columns("종별").Index).ColumnSpan = 6
            .Cells(SetRow, .Columns("종별").Index).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            ' TotalCnt is the sum of every row's count, that is, the total inpatient days in the
            ' range.
            .Cells(SetRow, .Columns("종별").Index).Value = String.Format("{0}일", TotalCnt)
        End With
    End Sub
End Class
