' Builds a day-by-day snapshot of inpatients for a quarter and a ward/room picker for browsing it.
' On load, today's month-day chooses which three months the labels and the sprList0 header cells
' name. LoadTemp saves its arguments, rebuilds a per-computer temporary table from one SELECT per
' day joined by UNION ALL, then calls createSide and CallList. createSide rebuilds the tree and
' the button panel and resets BsCode to "전체". A panel click sets BsCode from the item's Tag and
' calls CallList again with LYear, so LoadTemp must have run first.
Imports DevComponents
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports DevExpress.XtraEditors.TextEdit
Imports System.Windows.Forms
Imports welvaVik.FrmBDList

Partial Public Class FrmBDList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Room keys ("R" + station + room) and room names, filled in the same order by createSide so
    ''' equal indexes describe the same room.
    ''' </summary>
    Dim BDList As New List(Of String)
    Dim BDListName As New List(Of String)
    Dim NowDate As String = Now.ToString("yyyyMMdd")
    ''' <summary>
    ''' Appended to the temporary table name, so each computer works on its own table.
    ''' </summary>
    Dim CName As String = My.Computer.Name
    ''' <summary>
    ''' Tag of the selected panel item; createSide sets it to "전체" (all).
    ''' </summary>
    Dim BsCode As String = ""

    ''' <summary>
    ''' Extra SQL fragments kept from the last LoadTemp call.
    ''' </summary>
    Dim LArray As New List(Of String)

    Public Sub New()

        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()
        SpreadSetCursor(Me)

    End Sub

    Private Sub FrmBDList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nowYear As String
        nowYear = Now.ToString("yyyyMMdd")

        With sprList0.Sheets(0)
            ' Compares fixed-width "MMdd" strings, so text order equals date order. From 0315 to
            ' 1214 the labels show the quarter that has just ended; from 1215 to 0314 they show
            ' October–December, and before 0315 that means the previous year: 20240110 gives
            ' "0110" <= "0314", so qYear = 2023.
            If Strings.Right(nowYear, 4) <= "0314" Or Strings.Right(nowYear, 4) >= "1215" Then
                Dim qYear As String = If(Strings.Right(nowYear, 4) <= "0314", (CInt(Strings.Left(nowYear, 4)) - 1).ToString(), Strings.Left(nowYear, 4))
                lbSub1.Text = "▶ " + qYear + "년 10월 기재일수(월별)"
                lbSUb2.Text = "▶ " + qYear + "년 11월 기재일수(월별)"
                lbSub3.Text = "▶ " + qYear + "년 12월 기재일수(월별)"
                ' Chr(10) splits the header into a month line and a second line saying each month
                ' runs from the 15th of the previous month to the 14th.
                .Cells(0, .Columns("건강보험1").Index).Value = qYear + "년 10월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
                .Cells(0, .Columns("건강보험2").Index).Value = qYear + "년 11월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
                .Cells(0, .Columns("건강보험3").Index).Value = qYear + "년 12월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
            ElseIf Strings.Right(nowYear, 4) >= "0315" And Strings.Right(nowYear, 4) <= "0614" Then
                lbSub1.Text = "▶ " + Strings.Left(nowYear, 4) + "년 01월 기재일수(월별)"
                lbSUb2.Text = "▶ " + Strings.Left(nowYear, 4) + "년 02월 기재일수(월별)"
                lbSub3.Text = "▶ " + Strings.Left(nowYear, 4) + "년 03월 기재일수(월별)"
                .Cells(0, .Columns("건강보험1").Index).Value = Strings.Left(nowYear, 4) + "년 01월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
                .Cells(0, .Columns("건강보험2").Index).Value = Strings.Left(nowYear, 4) + "년 02월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
                .Cells(0, .Columns("건강보험3").Index).Value = Strings.Left(nowYear, 4) + "년 03월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
            ElseIf Strings.Right(nowYear, 4) >= "0615" And Strings.Right(nowYear, 4) <= "0914" Then
                lbSub1.Text = "▶ " + Strings.Left(nowYear, 4) + "년 04월 기재일수(월별)"
                lbSUb2.Text = "▶ " + Strings.Left(nowYear, 4) + "년 05월 기재일수(월별)"
                lbSub3.Text = "▶ " + Strings.Left(nowYear, 4) + "년 06월 기재일수(월별)"
                .Cells(0, .Columns("건강보험1").Index).Value = Strings.Left(nowYear, 4) + "년 04월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
                .Cells(0, .Columns("건강보험2").Index).Value = Strings.Left(nowYear, 4) + "년 05월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
                .Cells(0, .Columns("건강보험3").Index).Value = Strings.Left(nowYear, 4) + "년 06월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
            ElseIf Strings.Right(nowYear, 4) >= "0915" And Strings.Right(nowYear, 4) <= "1214" Then
                lbSub1.Text = "▶ " + Strings.Left(nowYear, 4) + "년 07월 기재일수(월별)"
                lbSUb2.Text = "▶ " + Strings.Left(nowYear, 4) + "년 08월 기재일수(월별)"
                lbSub3.Text = "▶ " + Strings.Left(nowYear, 4) + "년 09월 기재일수(월별)"
                .Cells(0, .Columns("건강보험1").Index).Value = Strings.Left(nowYear, 4) + "년 07월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
                .Cells(0, .Columns("건강보험2").Index).Value = Strings.Left(nowYear, 4) + "년 08월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
                .Cells(0, .Columns("건강보험3").Index).Value = Strings.Left(nowYear, 4) + "년 09월" + Chr(10) + "(전월 15일 ~ 당월 14일)"
            End If
        End With

    End Sub
    Private Sub ipnlBDlist_ItemClick(sender As Object, e As EventArgs) Handles ipnlBDlist.ItemClick

        ' Tag holds the code set when the item was created, e.g. "전체" for the all-wards button.
        BsCode = sender.tag
        CallList(LYear)

        ' Leaves only the clicked item checked, so the panel acts as a single choice.
        For Each item As Object In ipnlBDlist.Items
            If item.name = sender.name Then
                sender.checked = True
            Else
                item.checked = False
            End If
        Next
    End Sub

    Private Sub createSide(Symd As String, EYmd As String)
        Dim Readsql As String
        Dim DR As DataTable
        Dim StationCode As String
        Dim StationName As String
        Dim SilName As String

        ' Grouping by ward and room gives one row per room; the ordering keeps each ward's rooms
        ' together, which the tree loop below needs.
        Readsql = String.Format(" SELECT * FROM bsbase, bs 
                 WHERE bsb_index = '0' AND bsb_station = bs_dong
                 AND bs_eymd >= '{0}' AND bs_symd <= '{1}'
                 GROUP BY bs_dong, bs_sil
                 ORDER BY bsb_station, bs_sil", Symd, EYmd)
        DR = My_SELECT(myCon, Readsql, WSREC.DBDir)

        ipnlBDlist.Items.Clear()
        BDList.Clear()
        BDListName.Clear()

        Dim NewItem As New DevComponents.DotNetBar.ButtonItem
        NewItem.Name = "btn_전체"
        NewItem.Text = "전체"
        NewItem.Tag = "전체"
        NewItem.ImagePaddingVertical = 25
        NewItem.ForeColor = Color.Black
        NewItem.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        NewItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Default
        NewItem.FontBold = True
        ipnlBDlist.Items.Add(NewItem)

        Dim Code1 As String
        Dim Code2 As String
        Dim BeforeCode As String = Nothing
        Dim NewNode As TreeNode = Nothing

        With tv
            .Nodes.Clear()
            '노드 상위
            Code1 = "W000"
            ' Resets the selection to all wards each time the side lists are rebuilt.
            BsCode = "전체"
            .Nodes.Add(Code1, "전체병동")
            For Each DW As DataRow In DR.Rows
                StationCode = Trim(DW("bsb_station") & "")
                StationName = Trim(DW("bsb_stationname") & "")
                SilName = Trim(DW("bs_sil") & "")

                With tv
                    ' A ward node is added only when the station code changes from the previous
                    ' row; that node stays in NewNode, and the room rows that follow are attached
                    ' to it.
                    If Trim(BeforeCode) <> Trim(StationCode) Then
                        Code1 = "W" & StationCode
                        NewNode = .Nodes.Add(Code1, StationName)
                        BeforeCode = Trim(StationCode)
                    End If
                End With

                ' Example: station "3" and room "301" give the key "R3301".
                Code2 = "R" + StationCode + SilName
                NewNode.Nodes.Add(Code2, SilName)
                BDList.Add(Code2)
                BDListName.Add(SilName)
            Next
        End With

        DR = Nothing
    End Sub

    Friend Sub LoadTemp(Year As String, bungi As String, symd As String, eymd As String, Array As List(Of String))
        Dim isdbcheck As New List(Of String)
        Dim ListSqlM As New List(Of String)
        LYear = Year
        LArray = Array
        LBungi = bungi
        LSymd = symd
        LEymd = eymd

        Dim Sql, SqlM, Sqlm3 As String

        Dim ymd1 As String
        Dim nowym As Date
        Dim DR As DataTable

        Sql = ""
        Sql = " DROP TABLE IF EXISTS `tempDBlist" + CName + "` "
        My_EXECUTE(myCon, Sql, "test")

        Dim reedSymd As String

        ' Widens the range by one day on each side: 20240101–20240331 becomes 20231231–20240401.
        symd = getDate(symd, Date.MinValue).AddDays(-1).ToString("yyyyMMdd")
        eymd = getDate(eymd, Date.MinValue).AddDays(1).ToString("yyyyMMdd")

        reedSymd = symd
        ' Do...Loop Until checks at the bottom, so the widened end date itself gets no query: the
        ' example above queries 20231231 through 20240331.
        Do
            isdbcheck.Add(reedSymd)
            ' A date later than today ends the loop before its query is built.
            If reedSymd > Now.ToString("yyyyMMdd") Then
                Exit Do
            End If

            SqlM = " SELECT "
            SqlM += "   '" + reedSymd + "' as 'ymd' "  '입력날짜
            SqlM += "   ,a.it_chart as 'it_chart' "  '연번
            SqlM += "   ,a.it_ibymd as 'it_ibymd' "  '입원일자
            SqlM += "   ,a.it_teymd as 'it_teymd' "  '퇴원일자
            SqlM += "   ,a.it_fymd as 'it_jymd' "  '전출일자
            SqlM += "   ,a.it_suname as 'it_suname' "  '환자명
            SqlM += "   ,a.it_birthday as 'it_birthday' "  '생년월일
            SqlM += "   ,b.bsh_ymd as 'bsh_ymd' "  '일자
            SqlM += "   ,b.bsh_bscode as 'bsh_bscode' "  '병실코드
            SqlM += "   ,c.ch_jabo as 'ch_jabo' "  '전출지보구분
            SqlM += "   ,c.ch_yuhyung as 'ch_yuhyung' "  '전출자보험
            SqlM += "   ,a.it_gongsang as 'it_gongsang' "  '퇴원형식
            SqlM += " FROM "
            SqlM += "   cs2002.it a "
            ' Takes the latest room-history row on or before that day, giving the room the patient
            ' was in on that date.
            SqlM += " LEFT OUTER JOIN cs2002.bsh b ON a.it_auto = b.bsh_itauto AND a.it_chart = b.bsh_chart  AND b.bsh_ymd = (SELECT MAX(d.bsh_ymd) FROM cs2002.bsh d WHERE d.bsh_itauto = a.it_auto AND d.bsh_ymd <= '" + reedSymd + "')"
            SqlM += " LEFT OUTER JOIN cs2002.ich c ON a.it_auto = c.ch_itauto AND a.it_chart = c.ch_chart "

            SqlM += " WHERE "
            SqlM += "   a.it_ibymd <= '" + reedSymd + "' "
            SqlM += " AND "
            SqlM += "   (a.it_teymd = '' OR a.it_teymd >= '" + reedSymd + "') "
            SqlM += " AND "
            SqlM += "   c.ch_jabo < '1' "
            SqlM += " AND "
            SqlM += "   (c.ch_startymd <= '" + reedSymd + "' AND (c.ch_endymd = '' OR c.ch_endymd >= '" + reedSymd + "')) "

            SqlM += " AND "
            SqlM += " c.ch_etc4 = '0' "
            SqlM += " AND "
            SqlM += " b.bsh_bscode <> '' "
            ' Each fragment is appended verbatim after the last condition, so it must carry its
            ' own leading AND.
            SqlM += String.Join("", Array)
            ListSqlM.Add(SqlM)

            ' Turns "20231231" into "2023-12-31" so it can be parsed and advanced by one day.
            ymd1 = Format(Val(reedSymd), "0000-00-00")
            If IsDate(ymd1) Then
                nowym = ymd1
                nowym = nowym.AddDays(1)
            End If
            reedSymd = nowym.ToString("yyyyMMdd")
        Loop Until reedSymd = eymd

        Sqlm3 = String.Join(" UNION ALL ", ListSqlM)
        ' Empty only when the first date is already past today, so no daily query was built.
        If Trim(Sqlm3) = "" Then
            Msg("분기설정이 잘못되었습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' The table is dropped first above, so IF NOT EXISTS always creates a fresh copy. In MySQL
        ' a TEMPORARY table lives only for the session of this connection.
        Sql = " CREATE TEMPORARY TABLE IF NOT EXISTS `tempDBlist" & CName & "` as ( "
        Sql += " SELECT * FROM ( "
        Sql += Sqlm3
        Sql += " ) tt_a "
        Sql += " ORDER BY tt_a.ymd ASC, tt_a.it_suname ASC, tt_a.bsh_ymd ASC "
        Sql += " )"
        My_EXECUTE(myCon, Sql, "test")


        Sql = " SELECT * FROM `tempDBlist" & CName & "` "
        DR = My_SELECT(myCon, Sql, "test")

        ' With no rows, the method stops before the tree and lists are rebuilt.
        If DR.Rows.Count < 1 Then
            Msg("해당 분기에 입원환자가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Receives the widened dates, so a room counts if its validity overlaps the extra days as
        ' well.
        createSide(symd, eymd)

        CallList(Year)

    End Sub
    Private Sub CallList(Year As String)
        ' Runs DBlist before BHlist, each with the same year.
        DBlist(Year)
        BHlist(Year)
    End Sub

End Class
