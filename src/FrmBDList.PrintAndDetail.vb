' Prints either of two list grids, turns a tree selection into a ward filter code and reloads the
' list, and opens daily or monthly detail forms when a row is double-clicked. The tree handler
' stores its filter in BsCode, which the double-click handler later passes on to the detail form.
' So a detail form shows data for whichever tree node was selected last. BDNameList looks up a
' ward's display name by station code.
Imports pelnodexCalculateStructure.NmcrCls
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class FrmBDList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' SprCnt 1 prints sprList1 and 2 prints sprList0; prtDialog decides whether the user sees a
    ''' print dialog first.
    ''' </summary>
    Friend Sub printToPaper(ByVal SprCnt As Integer, ByVal Header As String, Optional ByVal prtDialog As Boolean = False)

        Dim spr As FarPoint.Win.Spread.FpSpread = Nothing
        Select Case SprCnt

            Case 1
                spr = sprList1
            Case 2
                spr = sprList0

        End Select

        ' The settings go on the active sheet's own PrintInfo, so they stay on that sheet after
        ' printing.
        Dim pIF As PrintInfo = spr.ActiveSheet.PrintInfo
        pIF.Header = Header
        pIF.ShowRowHeader = PrintHeader.Show
        pIF.ShowColumnHeader = PrintHeader.Show
        pIF.ShowBorder = True
        pIF.ShowGrid = True
        pIF.UseMax = True

        pIF.Margin.Left = 65
        pIF.Margin.Right = 5
        pIF.Margin.Top = 5
        pIF.Margin.Bottom = 5
        pIF.Orientation = PrintOrientation.Portrait
        pIF.PrintType = PrintType.All

        ' Columns are best-fitted first. Then the scale rule tries sizes from 1.0 down to 0.3 in
        ' steps of 0.01 until the output fits the page limits below.
        Dim rules As New SmartPrintRulesCollection

        rules.Add(New BestFitColumnRule(ResetOption.Current))
        rules.Add(New ScaleRule(ResetOption.Current, 1.0F, 0.3F, 0.01F))

        ' One page wide and up to 1000 pages tall means scaling only has to fit the width, while
        ' rows run onto as many pages as needed.
        pIF.SmartPrintPagesTall = 1000
        pIF.SmartPrintPagesWide = 1
        pIF.SmartPrintRules = rules
        pIF.UseSmartPrint = True

        If prtDialog = True Then
            pIF.ShowPrintDialog = True
        Else
            pIF.ShowPrintDialog = False
        End If
        spr.PrintSheet(0)

        pIF = Nothing

    End Sub

    '--> 조회버튼 클릭
    Private Sub ClickBtn()


    End Sub


    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect

        Dim BSC63 As String = "", key As String = "", Wonmuedb As String = ""
        Dim tr As TreeView = tv  '--> 메뉴
        Dim KeyString As String = e.Node.Name

        ' The first letter of the node name picks the filter kind. For example "W005" gives BsCode
        ' "W005", while "W000" gives "전체". "R0121234" gives "R0121234", and "R0001234" drops the
        ' zero part and gives "R1234".
        Select Case UCase(Strings.Left(KeyString, 1))

            Case "W"

                BSC63 = Mid(KeyString, 2, 3)
                If Val(BSC63) = 0 Then
                    BSC63 = "전체"
                End If

                If BSC63 <> "전체" Then
                    BSC63 = "W" & BSC63
                End If
                BsCode = BSC63

            Case "R"

                BSC63 = Mid(KeyString, 2, 3)
                If Val(BSC63) = 0 Then
                    BSC63 = ""
                End If
                Wonmuedb = Mid(KeyString, 5, 4)
                BsCode = "R" & BSC63 & Wonmuedb

        End Select
        ' Reloads the list for the current year with the new BsCode.
        CallList(LYear)

    End Sub


    Private Function BDNameList(Station As String) As String

        Dim SQL As String = " SELECT bsb_stationname FROM bsbase "
        SQL &= " WHERE bsb_index = '0' "
        ' The station value is escaped inside the quoted literal, and Nothing is treated as an
        ' empty string.
        SQL &= " AND bsb_station = '" & MySqlHelper.EscapeString(If(Station, "")) & "' "

        Dim dtBdName As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        ' When no base row matches, a fixed name is returned instead of an empty string.
        If dtBdName.Rows.Count = 0 Then
            BDNameList = "무병실병동"
        Else
            BDNameList = Trim(dtBdName.Rows(0)("bsb_stationname"))
        End If

    End Function

    Private Sub sprList1_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList1.CellDoubleClick

        With sprList1.ActiveSheet

            ' Rows whose date cell is not "합계" open the daily form with that cell's Tag. The "합계"
            ' row instead opens the monthly form.
            If Trim(.Cells(e.Row, .Columns("날짜").Index).Value & "") <> "합계" Then

                Dim cls As FrmDayBDLIst
                ' An already open instance is found by name and reused, so repeated double-clicks
                ' do not stack windows.
                Dim ofrm As Form = Application.OpenForms("FrmDayBDLIst")
                If ofrm Is Nothing Then
                    cls = New FrmDayBDLIst
                    cls.Show()
                Else
                    cls = CType(ofrm, FrmDayBDLIst)
                    cls.BringToFront()
                End If

                cls.FirstSetting(Trim(.Cells(e.Row, .Columns("날짜").Index).Tag & ""), BsCode)
                ' Cancelling stops the grid's default double-click handling on the cell.
                e.Cancel = True

            ElseIf Trim(.Cells(e.Row, .Columns("날짜").Index).Value & "") = "합계" Then

                ' The "합계" row's Tag holds two comma-separated values, passed as the first and
                ' second period arguments.
                Dim PeriodYmds = Split(CStr(.Cells(e.Row, .Columns("날짜").Index).Tag), ",")

                Dim cls As FrmMonBDList
                Dim ofrm As Form = Application.OpenForms("FrmMonBDLIst")
                If ofrm Is Nothing Then
                    cls = New FrmMonBDList
                    cls.Show()
                Else
                    cls = CType(ofrm, FrmMonBDList)
                    cls.BringToFront()
                End If

                cls.FirstSetting(PeriodYmds(0), PeriodYmds(1), BsCode)
                e.Cancel = True
            End If

        End With

    End Sub

End Class
