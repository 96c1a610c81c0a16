' Looks up a chart number typed or picked on the form, checks the business selection, the date
' range and an option choice, then fills the form's business fields and hands the chosen inputs to
' SnDisplay, whose result SpreadDisplay shows in sprPayList. Alongside, FcQuery fills the sheet of
' Spr with every wj row that shares the chart's telephone number. The form-wide values WSREC,
' myCon and WKSREC feed every query and lookup. The constructor registers three button color
' tables, sets the spread cursor, makes text boxes select all on entry and takes the default
' printer settings before the user can act.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports MySql.Data.MySqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class frmPayList
    Inherits DevComponents.DotNetBar.OfficeForm

    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
        ' Registers the custom button color tables with the global renderer before the form is
        ' shown.
        mycolor()
        SpreadSetCursor(Me)
        TxtSelectALL()
        ' A new PrintDocument carries the default printer's settings, so PrintSetting starts from
        ' the default printer.
        Dim tmpPrint As New System.Drawing.Printing.PrintDocument
        PrintSetting = tmpPrint.PrinterSettings
    End Sub
    ''' <summary>
    ''' Every text box of the form selects its whole text when it gets the focus, so what is typed
    ''' replaces the old value.
    ''' </summary>
    Private Sub TxtSelectALL(Optional ByVal Parent As Control = Nothing)
        ' With no Parent the walk starts at the form itself, then recurses into each child so text
        ' boxes inside panels and group boxes are reached too.
        For Each c As Control In If(Parent, Me).Controls
            ' One handler is added per text box for each call, so the constructor's single call
            ' gives each box exactly one select-all handler.
            If TypeOf c Is TextBoxBase Then AddHandler c.Enter, Sub(s, e) CType(s, TextBoxBase).SelectAll()
            TxtSelectALL(c)
        Next
    End Sub
    ''' <summary>
    ''' Builds three button color tables that share the same borders and backgrounds and differ only
    ''' in text color: dark blue, black, and red (with yellow text on hover and press). The Name
    ''' given to each table is the key DotNetBar uses to find it among the renderer's button colors.
    ''' </summary>
    Sub mycolor()

        ' Create a new color table.
        Dim ct0 As New Office2007ButtonItemColorTable
        ct0.Name = "MyColors1"
        '
        '**********BEGIN CODE TO DEFINE COLOR TABLE ************
        ct0.Default = New Office2007ButtonItemStateColorTable
        ct0.Default.OuterBorder.Start = Color.FromArgb(55, 84, 97)
        ct0.Default.OuterBorder.End = Color.FromArgb(55, 84, 97)
        ct0.Default.TopBackground.Start = Color.FromArgb(226, 240, 250)
        ct0.Default.TopBackground.End = Color.FromArgb(226, 240, 250)
        ct0.Default.BottomBackground.Start = Color.FromArgb(226, 240, 250)
        ct0.Default.BottomBackground.End = Color.FromArgb(197, 220, 239)
        ct0.Default.Text = Color.DarkBlue
        ct0.MouseOver = New Office2007ButtonItemStateColorTable
        ct0.MouseOver.OuterBorder.Start = Color.White
        ct0.MouseOver.OuterBorder.End = Color.White
        ct0.MouseOver.TopBackground.Start = Color.FromArgb(84, 156, 216)
        ct0.MouseOver.TopBackground.End = Color.FromArgb(84, 156, 216)
        ct0.MouseOver.BottomBackground.Start = Color.FromArgb(84, 156, 216)
        ct0.MouseOver.BottomBackground.End = Color.FromArgb(84, 156, 216)
        ct0.MouseOver.BottomBackgroundHighlight.Start = Color.FromArgb(84, 156, 216)
        ct0.MouseOver.BottomBackgroundHighlight.End = Color.FromArgb(84, 156, 216)
        ct0.MouseOver.Text = Color.White

        ct0.Pressed = New Office2007ButtonItemStateColorTable
        ct0.Pressed.OuterBorder.Start = Color.FromArgb(145, 173, 197)
        ct0.Pressed.OuterBorder.End = Color.FromArgb(145, 173, 197)
        ct0.Pressed.TopBackground.Start = Color.FromArgb(145, 173, 197)
        ct0.Pressed.TopBackground.End = Color.FromArgb(145, 173, 197)
        ct0.Pressed.BottomBackground.Start = Color.FromArgb(145, 173, 197)
        ct0.Pressed.BottomBackground.End = Color.FromArgb(145, 173, 197)
        ct0.Pressed.BottomBackgroundHighlight.Start = Color.FromArgb(145, 173, 197)
        ct0.Pressed.BottomBackgroundHighlight.End = Color.FromArgb(145, 173, 197)
        ct0.Pressed.Text = Color.White

        '*********** END CODE TO DEFINE COLOR TABLE *************
        '
        ' Create a second color table.
        Dim ct1 As New Office2007ButtonItemColorTable
        ct1.Name = "MyColors2"
        '
        '**********BEGIN CODE TO DEFINE COLOR TABLE ************
        ct1.Default = New Office2007ButtonItemStateColorTable
        ct1.Default.OuterBorder.Start = Color.FromArgb(55, 84, 97)
        ct1.Default.OuterBorder.End = Color.FromArgb(55, 84, 97)
        ct1.Default.TopBackground.Start = Color.FromArgb(226, 240, 250)
        ct1.Default.TopBackground.End = Color.FromArgb(226, 240, 250)
        ct1.Default.BottomBackground.Start = Color.FromArgb(226, 240, 250)
        ct1.Default.BottomBackground.End = Color.FromArgb(197, 220, 239)
        ct1.Default.Text = Color.Black
        ct1.MouseOver = New Office2007ButtonItemStateColorTable
        ct1.MouseOver.OuterBorder.Start = Color.White
        ct1.MouseOver.OuterBorder.End = Color.White
        ct1.MouseOver.TopBackground.Start = Color.FromArgb(84, 156, 216)
        ct1.MouseOver.TopBackground.End = Color.FromArgb(84, 156, 216)
        ct1.MouseOver.BottomBackground.Start = Color.FromArgb(84, 156, 216)
        ct1.MouseOver.BottomBackground.End = Color.FromArgb(84, 156, 216)
        ct1.MouseOver.BottomBackgroundHighlight.Start = Color.FromArgb(84, 156, 216)
        ct1.MouseOver.BottomBackgroundHighlight.End = Color.FromArgb(84, 156, 216)
        ct1.MouseOver.Text = Color.White

        ct1.Pressed = New Office2007ButtonItemStateColorTable
        ct1.Pressed.OuterBorder.Start = Color.FromArgb(145, 173, 197)
        ct1.Pressed.OuterBorder.End = Color.FromArgb(145, 173, 197)
        ct1.Pressed.TopBackground.Start = Color.FromArgb(145, 173, 197)
        ct1.Pressed.TopBackground.End = Color.FromArgb(145, 173, 197)
        ct1.Pressed.BottomBackground.Start = Color.FromArgb(145, 173, 197)
        ct1.Pressed.BottomBackground.End = Color.FromArgb(145, 173, 197)
        ct1.Pressed.BottomBackgroundHighlight.Start = Color.FromArgb(145, 173, 197)
        ct1.Pressed.BottomBackgroundHighlight.End = Color.FromArgb(145, 173, 197)
        ct1.Pressed.Text = Color.White

        Dim ct2 As New Office2007ButtonItemColorTable
        ct2.Name = "MyColors3"
        '
        '**********BEGIN CODE TO DEFINE COLOR TABLE ************
        ct2.Default = New Office2007ButtonItemStateColorTable
        ct2.Default.OuterBorder.Start = Color.FromArgb(55, 84, 97)
        ct2.Default.OuterBorder.End = Color.FromArgb(55, 84, 97)
        ct2.Default.TopBackground.Start = Color.FromArgb(226, 240, 250)
        ct2.Default.TopBackground.End = Color.FromArgb(226, 240, 250)
        ct2.Default.BottomBackground.Start = Color.FromArgb(226, 240, 250)
        ct2.Default.BottomBackground.End = Color.FromArgb(197, 220, 239)
        ct2.Default.Text = Color.Red
        ct2.MouseOver = New Office2007ButtonItemStateColorTable
        ct2.MouseOver.OuterBorder.Start = Color.White
        ct2.MouseOver.OuterBorder.End = Color.White
        ct2.MouseOver.TopBackground.Start = Color.FromArgb(84, 156, 216)
        ct2.MouseOver.TopBackground.End = Color.FromArgb(84, 156, 216)
        ct2.MouseOver.BottomBackground.Start = Color.FromArgb(84, 156, 216)
        ct2.MouseOver.BottomBackground.End = Color.FromArgb(84, 156, 216)
        ct2.MouseOver.BottomBackgroundHighlight.Start = Color.FromArgb(84, 156, 216)
        ct2.MouseOver.BottomBackgroundHighlight.End = Color.FromArgb(84, 156, 216)
        ct2.MouseOver.Text = Color.FromArgb(255, 212, 14)

        ct2.Pressed = New Office2007ButtonItemStateColorTable
        ct2.Pressed.OuterBorder.Start = Color.FromArgb(145, 173, 197)
        ct2.Pressed.OuterBorder.End = Color.FromArgb(145, 173, 197)
        ct2.Pressed.TopBackground.Start = Color.FromArgb(145, 173, 197)
        ct2.Pressed.TopBackground.End = Color.FromArgb(145, 173, 197)
        ct2.Pressed.BottomBackground.Start = Color.FromArgb(145, 173, 197)
        ct2.Pressed.BottomBackground.End = Color.FromArgb(145, 173, 197)
        ct2.Pressed.BottomBackgroundHighlight.Start = Color.FromArgb(145, 173, 197)
        ct2.Pressed.BottomBackgroundHighlight.End = Color.FromArgb(145, 173, 197)
        ct2.Pressed.Text = Color.FromArgb(255, 212, 14)

        ' Register new color tables.
        If TypeOf GlobalManager.Renderer Is Office2007Renderer Then
            Dim renderer As Office2007Renderer = CType(GlobalManager.Renderer, Office2007Renderer)
            renderer.ColorTable.ButtonItemColors.Add(ct0)
            renderer.ColorTable.ButtonItemColors.Add(ct1)
            renderer.ColorTable.ButtonItemColors.Add(ct2)
        End If
    End Sub

    ''' <summary>
    ''' Lists the household of the chart in txtChart: it reads that chart's wj_tel and, if the
    ''' trimmed number has at least 7 characters, finds every wj row with the same number, including
    ''' the chart itself. A row is added only when the chart has at least one bh row, and its
    ''' relation label comes from the latest bh_kwange by bh_chymd.
    ''' </summary>
    Private Sub FcQuery()
        Dim myDt As DataTable
        Dim strQuery As String
        Dim strChart As String
        Dim strChart2 As String
        Dim strKwange As String
        Dim strJumin As String
        Dim nRow As Integer

        Dim Message As String = Nothing

        ' The sheet is emptied first, so an empty chart, an unknown chart or a short telephone
        ' number leaves it blank.
        Spr.Sheets(0).RowCount = 0

        strChart = txtChart.Text
        If Trim(strChart) <> "" Then
            strQuery = " SELECT wj_tel FROM wj "
            strQuery = strQuery + " WHERE wj_chart = '" + MySqlHelper.EscapeString(strChart) + "' "

            myDt = My_SELECT(myCon, strQuery, WSREC.DBDir)

            If myDt.Rows.Count = 0 Then
            Else
                ' Numbers shorter than 7 characters are treated as missing, so such charts are not
                ' grouped with others.
                If Len(Trim(myDt.Rows(0)("wj_tel") & "")) >= 7 Then
                    Message = Trim(myDt.Rows(0)("wj_tel") & "")
                Else
                    Message = ""
                End If
            End If

            If Message <> "" Then
                myDt.Dispose()
                myDt = Nothing

                ' Decryptsql turns the encrypted wj_jumin into a query expression that is read
                ' back below as the column wjjumin.
                strQuery = " SELECT wj_chart, wj_suname, " & Decryptsql("wj_jumin", "wjjumin") & " FROM wj "
                strQuery = strQuery + " WHERE wj_tel= '" + MySqlHelper.EscapeString(Message) + "' "

                myDt = My_SELECT(myCon, strQuery, WSREC.DBDir)

                If myDt.Rows.Count > 0 Then

                    For Each myRow As DataRow In myDt.Rows
                        strChart2 = Trim(myRow("wj_chart") & "")

                        strQuery = " SELECT bh_kwange FROM bh "
                        strQuery = strQuery + " WHERE bh_chart= '" + MySqlHelper.EscapeString(strChart2) + "' "
                        ' Newest bh_chymd first with LIMIT 1 gives only the most recent bh row for
                        ' the chart.
                        strQuery = strQuery & " ORDER BY bh_chymd DESC "
                        strQuery = strQuery & " LIMIT 1 "
                        Dim dt As DataTable = My_SELECT(myCon, strQuery, WSREC.DBDir)
                        If dt.Rows.Count > 0 Then
                            strKwange = Trim(dt.Rows(0)("bh_kwange") & "")
                            strJumin = DecryptValue(Trim(myRow("wjjumin") & ""), "")

                            Dim sv = Spr.Sheets(0)
                            ' nRow counts only rows actually added, so it always equals the index
                            ' of the new last row.
                            sv.RowCount += 1
                            sv.Cells(nRow, 0).Value = strChart2
                            sv.Cells(nRow, 1).Value = Trim(myRow("wj_suname") & "")
                            ' Val gives a number and each Case string is converted to match, so
                            ' "1" to "5" pick a label; any other code, or an empty one (Val gives
                            ' 0), leaves the relation cell blank.
                            Select Case Val(strKwange)
                                Case "1"
                                    sv.Cells(nRow, 2).Value = "본" & "  " & "인"
                                Case "2"
                                    sv.Cells(nRow, 2).Value = "배" & " " & "우" & " " & "자"
                                Case "3"
                                    sv.Cells(nRow, 2).Value = "  " & "자" & "  "
                                Case "4"
                                    sv.Cells(nRow, 2).Value = "부" & "  " & "모"
                                Case "5"
                                    sv.Cells(nRow, 2).Value = "기" & "  " & "타"
                            End Select
                            Dim tmpJumin As String = DecryptValue(Trim(strJumin), "")
                            ' The first 7 characters are read as a number and reformatted with the
                            ' rest masked; for example "8001011" becomes 8001011 and prints as
                            ' "800101-1******", and the zero pad restores a leading zero that Val
                            ' drops.
                            sv.Cells(nRow, 3).Value = Format(Val(Strings.Left(tmpJumin, 7)), "000000-0******")
                            nRow = nRow + 1

                            sv = Nothing

                        End If

                    Next

                End If

            End If

        End If
    End Sub

    Private Sub cmbSaup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbSaup.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in the business combo moves the user straight to the chart number.
                txtChart.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Only applies when chkSaupCode is checked; the text is expected as "name / NN..." or the code
    ''' alone, and "전체" is accepted as is.
    ''' </summary>
    Private Sub cmbSaup_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSaup.Leave
        Dim SaupCode As String
        Dim Temp() As String = Split(cmbSaup.Text, " / ")
        If chkSaupCode.Checked = True Then
            If Trim(cmbSaup.Text) = "" Then
                Msg("사업자코드를 입력하셔야 합니다.!!", MessageBoxButtons.OK, 1, "")
                cmbSaup.Text = ""
                cmbSaup.Focus()
                Exit Sub
            End If
            If cmbSaup.Text = "전체" Then
            Else
                ' The two-digit code after " / " (or at the start, without one) must be numeric and
                ' between 1 and the last item's index.
                SaupCode = Strings.Left(Temp.Last(), 2)
                If IsNumeric(SaupCode) Then
                    If CInt(SaupCode) <= 0 Or CInt(SaupCode) >= cmbSaup.Items.Count Then
                        Msg("사업자코드를 잘못 입력하셨습니다.!!", MessageBoxButtons.OK, 1, "")
                        cmbSaup.Text = ""
                        cmbSaup.Focus()
                        Exit Sub
                    Else
                        ' The typed text is replaced by the full item at that index, so the combo
                        ' always ends up holding an exact list entry.
                        cmbSaup.Text = cmbSaup.Items(CInt(SaupCode))
                    End If
                Else
                    Msg("사업자코드를 잘못 입력하셨습니다.!!", MessageBoxButtons.OK, 1, "")
                    cmbSaup.Text = ""
                    cmbSaup.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Clearing the form is left to FormClear.
        FormClear()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The search dialog is loaded from pelnodexSeek.dll at run time and called late-bound; an empty
    ''' result leaves the form unchanged.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim obj As Object = DllReflection("pelnodexSeek.dll", "clsSeek")
        Dim SeekCd As String = ""

        ' The seek object is expected to put the chosen code into SeekCd; its first 8 characters
        ' are used as the chart number.
        obj.InjukSearch(WSREC, myCon, "", SeekCd)
        If Trim(SeekCd) <> "" Then
            txtChart.Text = Strings.Left(SeekCd, 8)
            dtpSymd.Focus()
            ' Fetches the name for the chosen chart at once, before the user starts the search.
            WjSuname(Strings.Left(SeekCd, 8), "", "")
        End If
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim strSaupCode As String
        Dim strSaupNO As String = ""
        Dim strSaupName As String = ""
        Dim retMsg As String
        Dim SnArry As PayRec() = Nothing
        Dim SaupCode As String
        Dim ChartNo As String
        Dim strSymd As String
        Dim strEymd As String
        Dim strGubun As String

        ' SaupCode picks the WKSREC entry: "01" for "전체" or when the code check box is off,
        ' otherwise the two characters after " / ".
        If cmbSaup.Text = "전체" Then
            SaupCode = "01"
        Else
            If chkSaupCode.Checked = True Then
                SaupCode = Strings.Left(Split(cmbSaup.Text, " / ").Last(), 2)
            Else
                SaupCode = "01" '기본 첫번째 사업자
            End If
        End If

        ' strSaupCode is what SnDisplay gets when the check box is off: the full combo text; it is
        ' left empty when the box is checked.
        If chkSaupCode.Checked Then
            strSaupCode = ""
        Else
            strSaupCode = cmbSaup.Text
        End If

        If Trim(SaupCode) = "" Or Not IsNumeric(SaupCode) Then
            Msg("사업자를 잘못 입력하였습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If

        ' The option buttons map to "1" and "2"; neither checked gives "9".
        If optIb.Checked = True Then
            strGubun = "1"
        ElseIf optWe.Checked = True Then
            strGubun = "2"
        Else
            strGubun = "9"
        End If

        ChartNo = Trim(txtChart.Text)
        If Trim(ChartNo) = "" Then
            Msg("차트번호가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            txtChart.Focus()
            Exit Sub
        End If

        strSymd = Format(dtpSymd.Value, "yyyyMMdd")
        strEymd = Format(dtpEymd.Value, "yyyyMMdd")

        ' Both dates have the fixed yyyyMMdd form, so comparing them as strings gives the same
        ' order as comparing the dates.
        If Trim(strSymd) > Trim(strEymd) Then
            Msg("시작일자가 종료일자보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            dtpEymd.Focus()
            Exit Sub
        End If

        ' The button stays disabled while the lookup and the listing run, and is turned back on at
        ' both exits below.
        cmdStart.Enabled = False

        ' WjSuname fills strSaupName and strSaupNO; a reply starting with "N" is a failure, and
        ' its text from the third character on is shown.
        retMsg = WjSuname(ChartNo, strSaupName, strSaupNO)

        ' FcQuery runs before the failure check, so the related chart list is filled even when the
        ' lookup above fails.
        FcQuery()

        If Strings.Left(retMsg, 1) = "N" Then
            Msg(Mid(retMsg, 3), MessageBoxButtons.OK, 1, "")
            txtChart.Focus()
            cmdStart.Enabled = True
            Exit Sub
        End If

        '사업자자료
        WSREC.Local = WKSREC(SaupCode).kSetup10
        txtSuname.Text = strSaupName
        txtSaupNO.Text = WKSREC(SaupCode).SaupNo
        txtSangho.Text = WKSREC(SaupCode).SangHo
        txtDaepyo.Text = WKSREC(SaupCode).Daepyo
        txtJuso.Text = WKSREC(SaupCode).Address
        txtTel.Text = WKSREC(SaupCode).TelNo

        ' The result grid is emptied so an earlier search never stays mixed with this one.
        sprPayList.Sheets(0).RowCount = 0

        If chkSaupCode.Checked = True Then
            ' With the check box on, SnDisplay gets the two-digit code; otherwise it gets the full
            ' combo text, and "01" was used only for the business fields above.
            SnDisplay(SnArry, SaupCode, strGubun, ChartNo, strSymd, strEymd)
        Else
            SnDisplay(SnArry, strSaupCode, strGubun, ChartNo, strSymd, strEymd)
        End If

        ' SnArry starts as Nothing and is passed to SnDisplay and then to SpreadDisplay, which
        ' shows it.
        SpreadDisplay(SnArry)

        cmdStart.Enabled = True
    End Sub


End Class
