' Lists the inpatients whose stay covers the date in dtpYmd, read from the it, bsh and ich tables
' and filtered by the ward or room code that BsSetting stores in lbBS.Tag. FirstSetting sets the
' date and the filter and then runs the first load. After that, the search button reloads the grid
' and the Excel button exports whatever the grid holds. FormLoadChk makes the click handlers
' ignore events until the Load event has run.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Public Class FrmDayBDLIst

    ''' <summary>
    ''' Set to True only in the Load event. Both click handlers exit while it is still False.
    ''' </summary>
    Dim FormLoadChk As Boolean = False

    Public Sub New()
        InitializeComponent()

        SpreadSetCursor(Me)

        ' Starts with an empty grid. ListLoad clears it again on every run, so an empty result
        ' leaves no stale rows.
        sprList.Sheets(0).RowCount = 0
    End Sub

    Private Sub FrmDayBDLIst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormLoadChk = True
    End Sub

    Private Sub FrmDayBDLIst_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves three buttons and tells them apart by the late-bound sender.Name.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click, btnExit.Click, btnExcel.Click

        If FormLoadChk = False Then Exit Sub

        Select Case sender.Name
            Case btnSearch.Name
                ' Search and Exit stay disabled while rows are filled. BtnEnable never touches
                ' btnExcel, so Excel stays usable.
                BtnEnable(False)
                ListLoad()
                BtnEnable(True)

            Case btnExit.Name
                Me.Close()

            Case btnExcel.Name
                SaveExcelBDList("재원환자일수 " & Format(dtpYmd.Value, "yyyy-MM-dd"), sprList, False, True, True)
        End Select

    End Sub

    ''' <summary>
    ''' Day is expected as yyyyMMdd digits. Val and the "0000-00-00" format turn it into yyyy-MM-dd
    ''' text, which is then assigned to the picker.
    ''' </summary>
    Public Sub FirstSetting(ByVal Day As String, ByVal BsCode As String)

        dtpYmd.Value = Format(Val(Day), "0000-00-00")

        BsSetting(BsCode)

        BtnEnable(False)
        ListLoad()
        BtnEnable(True)
    End Sub

    Private Sub ListLoad()

        Dim SQL As String
        Dim ds As DataTable
        Dim ymd As String
        Dim p As Integer
        Dim BS As String

        ' Dates are kept as yyyyMMdd text, so the SQL string comparisons below order them
        ' correctly.
        ymd = Format(dtpYmd.Value, "yyyyMMdd")
        BS = Trim(lbBS.Tag & "")

        sprList.Sheets(0).RowCount = 0

        ' For each admission, the subquery picks the latest bsh row dated on or before ymd. The
        ' patient must be admitted by ymd and not discharged before it, where an empty it_teymd
        ' means still admitted. The ich period must also cover ymd. Outside "미등록", a NULL code
        ' from the outer join fails "<> ''", so those rows drop out.
        SQL = " Select it.*, bsh_bscode, ch_yuhyung, ch_etc2 FROM it
                 Left OUTER JOIN bsh ON it_auto = bsh_itauto AND it_chart = bsh_chart AND bsh_ymd = (
                                                                                                        SELECT MAX(bsh_ymd) FROM bsh
                                                                                                        WHERE bsh_itauto = it_auto AND bsh_ymd <= '" & ymd & "'
                                                                                                     )
                 LEFT OUTER JOIN ich ON it_auto = ch_itauto AND it_chart = ch_chart
                 WHERE it_ibymd <= '" & ymd & "' AND ( it_teymd = '' OR it_teymd >= '" & ymd & "' )
                 AND ch_jabo < '1' AND ( ch_startymd <= '" & ymd & "' AND ( ch_endymd = '' OR ch_endymd >= '" & ymd & "' ))
                 AND ch_etc4 = '0' " & If(BS = "미등록", "", "AND bsh_bscode <> '' ")

        '병동
        If BS <> "전체" Then
            If BS = "미등록" Then
                ' "미등록" keeps only rows whose code is NULL or empty.
                SQL = SQL & " AND IFNULL(bsh_bscode, '') = '' "
            ElseIf Strings.Left(BS, 1) = "W" Then
                ' A "W" tag such as "W101" compares the three characters after W with the first
                ' three characters of bsh_bscode. The other branch compares seven characters,
                ' covering both ward and room.
                SQL = SQL & " AND LEFT(bsh_bscode, 3) = '" & Replace(Replace(Mid(BS, 2, 3), "\", "\\"), "'", "''") & "' "
            Else
                SQL = SQL & " AND LEFT(bsh_bscode, 7) = '" & Replace(Replace(Mid(BS, 2, 7), "\", "\\"), "'", "''") & "' "
            End If
        End If

        ds = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no rows, the grid stays empty and the progress bar is never shown.
        If ds.Rows.Count = 0 Then
            ds.Dispose()
            Exit Sub
        End If

        With sprList.Sheets(0)

            .RowCount = ds.Rows.Count
            Bar.Maximum = ds.Rows.Count
            Bar.Visible = True
            p = 0

            For Each r As DataRow In ds.Rows

                Dim strMmeno As String = ""

                ' The whole DataRow is kept in the first cell's Tag for each grid row.
                .Cells(p, 0).Tag = r

                .Cells(p, .Columns("차트번호").Index).Value = r.Item("it_chart")                                                               '차트번호

                .Cells(p, .Columns("유").Index).Value = YuhyungNameSeek(Trim(r.Item("ch_yuhyung") & ""))                                                        '보험유형

                .Cells(p, .Columns("수진자").Index).Value = r.Item("it_suname")                                                             '수진자

                .Cells(p, .Columns("성").Index).Value = r.Item("it_sex")                                                              '성

                ' Age is computed as of today, not as of ymd. Only the first three characters of
                ' the AgeCalculate result are passed to Val.
                .Cells(p, .Columns("나이").Index).Value = Val(Strings.Left(AgeCalculate(Format(Today, "yyyyMMdd"), Trim(r.Item("it_birthday") & "")), 3))                                               '나이

                .Cells(p, .Columns("종별").Index).Value = JongblNameSeek(Trim(r.Item("ch_etc2") & ""))                                                                    '종별
                .Cells(p, .Columns("진료실").Index).Value = jinchalMyungSeek(Trim(r.Item("it_jinchal") & ""), ymd, strMmeno)                                                 '진료실

                ' Val drops any leading zeros and the format pads them back. For example,
                ' 123456789 becomes "123/4567/89", and an empty code becomes "000/0000/00".
                .Cells(p, .Columns("병실").Index).Value = Format(Val(Trim(r.Item("bsh_bscode") & "")), "000/0000/00")                                         '병실

                .Cells(p, .Columns("초재").Index).Value = RenratiachojaeNameSeek(Trim(r.Item("it_chojae") & ""))                                '초재/재재

                .Cells(p, .Columns("입원일자").Index).Value = Dtrim(r.Item("it_ibymd"))                                                                              '입원일자

                .Cells(p, .Columns("퇴원일자").Index).Value = Dtrim(r.Item("it_teymd"))                                                                                 '퇴원일자

                ' A same-day admission and discharge gets the discharge colour. Otherwise, the
                ' admission day is green and the discharge day is tan.
                If Trim(r.Item("it_ibymd") & "") = Trim(r.Item("it_teymd") & "") Then
                    .Rows(p).BackColor = Color.FromArgb(223, 202, 145)
                Else
                    If Trim(r.Item("it_ibymd") & "") = ymd Then .Rows(p).BackColor = Color.FromArgb(135, 214, 153)
                    If Trim(r.Item("it_teymd") & "") = ymd Then .Rows(p).BackColor = Color.FromArgb(223, 202, 145)
                End If

                p = p + 1
                Bar.Value = p

            Next

        End With

        Bar.Visible = False
        ds.Dispose()

    End Sub

    Private Sub BtnEnable(ByVal Bool As Boolean)
        btnSearch.Enabled = Bool
        btnExit.Enabled = Bool
    End Sub

    ''' <summary>
    ''' "전체" and "미등록" map to themselves. A "W" code keeps four characters, and any other code keeps
    ''' eight. The label always shows characters two to four as the ward.
    ''' </summary>
    Private Sub BsSetting(ByVal BsCode As String)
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
                        lbBS.Text = Mid(BsCode, 2, 3) & " 병동"
                        lbBS.Tag = String.Format("{0}", Strings.Left(BsCode, 4))
                    Case Else
                        lbBS.Text = Mid(BsCode, 2, 3) & " 병동 " & Mid(BsCode, 5, 4) & " 호실"
                        lbBS.Tag = String.Format("{0}", Strings.Left(BsCode, 8))
                End Select
        End Select
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        If FormLoadChk = False Then Exit Sub
        ' A left click on a column header sorts by that column, while clicks on cells do nothing.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If e.ColumnHeader = True Then
            sprList.ActiveSheet.AutoSortColumn(e.Column)
        End If
    End Sub

End Class
