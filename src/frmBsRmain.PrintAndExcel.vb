' Handles the search, reset, Excel-export and print actions of a bed-statistics form, using the
' FarPoint Spread grid sprBs as the shared display. The search-way combo sets the date-picker
' range and display format, and PrintBR later reads that same combo to build its text. The ward
' checklist clbBox and the chkAll box drive each other: each handler changes the other control,
' which raises the other handler in turn. The Excel and print buttons map the chosen summary type
' to sheet indexes 0 to 4.
Option Strict Off
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports System.Drawing.Printing
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class frmBsRmain
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Clears the result, then copies the row's columns into it; bs_gubun is read only when bsgubun
    ''' is True. CStr on a DBNull column throws InvalidCastException, so every copied column other
    ''' than bs_gubun must hold a value.
    ''' </summary>
    Private Function bsorRecordReadFromRs(dR As DataRow, Optional ByVal bsgubun As Boolean = False) As bsorRecord
        bsorRecordReadFromRs = Nothing
        bsorRecordClear(bsorRecordReadFromRs)
        With bsorRecordReadFromRs
            .BORitauto = CDbl(dR!it_auto)
            .BORitbscode = CStr(dR!it_bscode)
            .BORitsuname = CStr(dR!it_suname)
            .BORitchart = CStr(dR!it_chart)
            .BORitibymd = CStr(dR!it_ibymd)
            .BORitteymd = CStr(dR!it_teymd)
            .BORitjinchal = CStr(dR!it_jinchal)
            .BORitsex = CStr(dR!it_sex)
            .BORbscode = CStr(dR!bs_code)

            If bsgubun Then .BORbsgubun = CStr(dR!bs_gubun)

        End With
    End Function

    ''' <summary>
    ''' Resets each field to 0 or an empty string; BORbsgubun is reset only when bsgubun is True.
    ''' </summary>
    Private Sub bsorRecordClear(ByRef bsor As bsorRecord, Optional ByVal bsgubun As Boolean = False)
        With bsor
            .BORitauto = 0
            .BORitbscode = ""
            .BORitsuname = ""
            .BORitchart = ""
            .BORitibymd = ""
            .BORitteymd = ""
            .BORitjinchal = ""
            .BORitsex = ""
            .BORbscode = ""
            If bsgubun Then .BORbsgubun = ""
        End With
    End Sub


    ''' <summary>
    ''' Applies chkAll's state to every item. clbBox_SelectedIndexChanged also sets chkAll.Checked,
    ''' which runs this handler and clears or fills the whole list.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Dim chk As Boolean = chkAll.Checked
        With clbBox

            If chk = True Then
                For ro As Integer = 0 To .Items.Count - 1
                    .SetItemChecked(ro, True)
                Next
            Else
                For ro As Integer = 0 To .Items.Count - 1
                    .SetItemChecked(ro, False)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' When every item is checked, selecting one leaves all checked except that one. For example,
    ''' with A, B and C checked, selecting B clears chkAll, which unchecks all three, and then A and
    ''' C are checked again.
    ''' </summary>
    Private Sub clbBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles clbBox.SelectedIndexChanged
        Dim StrTemp As String
        Dim boolTemp As Boolean
        If chkAll.Checked = True Then
            With clbBox
                ' Used only to find whether any item is checked; the selected item does the real
                ' work and the loop stops after one pass.
                For roW As Integer = 0 To .Items.Count - 1
                    If .GetItemChecked(roW) = True Then

                        StrTemp = .SelectedItem         '이문장은 바로위문장 체크여부 확인하는거임 누른거
                        chkAll.Checked = False
                        For jri As Integer = 0 To .Items.Count - 1
                            If .Items.Item(jri) = StrTemp Then
                            Else
                                .SetItemChecked(jri, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
            End With
        Else
            With clbBox
                ' Stops at the first unchecked item. An empty list leaves boolTemp False, so
                ' chkAll stays off.
                For adlf As Integer = 0 To .Items.Count - 1
                    If .GetItemCheckState(adlf) = CheckState.Checked Then '체크된상태 읽기
                        boolTemp = True
                    Else
                        boolTemp = False
                        Exit For
                    End If
                Next
                ' Setting chkAll here re-runs its handler, which checks every item again; they are
                ' already checked, so nothing changes.
                If boolTemp Then chkAll.Checked = True
            End With

        End If
    End Sub

    Private Sub cmbSearchWay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSearchWay.SelectedIndexChanged
        dtpEYmd.Format = eDateTimePickerFormat.Custom
        dtpSYmd.Format = eDateTimePickerFormat.Custom

        ' Index 0 is daily (last 30 days), 1 is monthly and 2 is yearly. Under Option Strict Off,
        ' the formatted strings are converted back to dates.
        Select Case cmbSearchWay.SelectedIndex
            Case 0
                dtpSYmd.Value = DateTime.Today.AddDays(-30)
                dtpEYmd.Value = Format(DateTime.Now, "yyyy-MM-dd")
                dtpSYmd.CustomFormat = "yyyy-MM-dd"
                dtpEYmd.CustomFormat = "yyyy-MM-dd"
                dtpSYmd.MonthCalendar.MonthSelectionMode = False
                dtpEYmd.MonthCalendar.MonthSelectionMode = False
            Case 1
                dtpSYmd.Value = DateTime.Today.AddMonths(-1)
                ' Moves the start to the first day of the previous month. For example, if today is
                ' the 10th, the start becomes the 1st of last month.
                dtpSYmd.Value = Format(dtpSYmd.Value, "yyyy-MM-01")  '역사에걸린달부터 조회
                dtpEYmd.Value = DateTime.Now
                dtpSYmd.CustomFormat = "yyyy-MM"
                dtpEYmd.CustomFormat = "yyyy-MM"
                dtpSYmd.MonthCalendar.MonthSelectionMode = True
                dtpEYmd.MonthCalendar.MonthSelectionMode = True
            Case 2
                Dim Month As String

                ' Moves the start to January 1 of last year. The end becomes today if its year is
                ' the current year, otherwise December 31 of its own year.
                dtpSYmd.Value = DateTime.Today.AddYears(-1)
                dtpSYmd.Value = Format(dtpSYmd.Value, "yyyy-01-01")
                Month = DateTime.Now.ToString("yyyyMMdd")
                If Format(dtpEYmd.Value, "yyyy") = Microsoft.VisualBasic.Left(Month, 4) Then
                    dtpEYmd.Value = DateTime.Now
                Else
                    dtpEYmd.Value = Format(dtpEYmd.Value, "yyyy-12-31")
                End If
                dtpSYmd.CustomFormat = "yyyy"
                dtpEYmd.CustomFormat = "yyyy"
                dtpSYmd.MonthCalendar.MonthSelectionMode = True
                dtpEYmd.MonthCalendar.MonthSelectionMode = True
        End Select
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Clears the search choices, the ward list and the grid title, hides the grid, and
        ' restores the default 30-day range.
        cmbSearchGubun.Text = Nothing
        cmbbsGubun.Text = Nothing
        cmbbsGubun.Items.Clear()
        cmbbsGubun.Enabled = False
        cmbSearchWay.Text = Nothing
        chkAll.Checked = False
        clbBox.Items.Clear()
        lblsprTitle.Text = ""
        sprBs.Visible = False

        dtpSYmd.Value = DateTime.Today.AddDays(-30)
        dtpEYmd.Value = DateTime.Now
        ProBar.Value = 0
        PB_1.Visible = False

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click

        ' Maps the summary type to a sheet index. Any other selection, including none, does
        ' nothing.
        Select Case cmbSearchGubun.SelectedItem
            Case "병실별합계"
                ExcelBR(0)
            Case "병동별"
                ExcelBR(1)
            Case "스테이션별"
                ExcelBR(2)
            Case "스테이션별(상세)"
                ExcelBR(3)
            Case "운영형태별"
                ExcelBR(4)
        End Select
    End Sub

    Private Sub ExcelBR(sheetNumber As Integer)

        Dim strMsg As String
        ' strMsg starts as Nothing, and VB string concatenation treats Nothing as an empty string.
        strMsg = strMsg & "엑셀파일로 저장하시겠습니까?"
        If Msg(strMsg, MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If

        ' The whole sprBs grid is saved, with a file title built from the chosen summary type.
        SaveExcel("병상가동률 [" & cmbSearchGubun.SelectedItem & "]", sprBs, True)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim pDia As PrintDialog = New PrintDialog()
        pDia.UseEXDialog = True
        pDia.PrinterSettings = PrintSetting

        ' Uses the same text-to-sheet mapping as btnExcel_Click.
        Select Case cmbSearchGubun.SelectedItem
            Case "병실별합계"
                PrintBR(0)
            Case "병동별"
                PrintBR(1)
            Case "스테이션별"
                PrintBR(2)
            Case "스테이션별(상세)"
                PrintBR(3)
            Case "운영형태별"
                PrintBR(4)
        End Select

    End Sub

    Private Sub PrintBR(SheetNumber As Integer)

        Dim Pinfo As PrintInfo = New PrintInfo
        Dim PrintMargin As PrintMargin = New PrintMargin
        Dim strHeader As String = ""
        Dim strFooter As String = ""
        Dim Hfont As String = ""
        Dim Mfont As String = ""
        Dim Printy As String
        Dim STitle As String = ""


        Select Case cmbSearchWay.SelectedItem
            Case "일자별"
                Printy = dtpSYmd.Value & " ~ " & dtpEYmd.Value
            Case "월별"
                Printy = Microsoft.VisualBasic.Left(dtpSYmd.Value, 7) & " ~ " & Microsoft.VisualBasic.Left(dtpEYmd.Value, 7)
            Case "연도별"
                Printy = Microsoft.VisualBasic.Left(dtpSYmd.Value, 4) & " ~ " & Microsoft.VisualBasic.Left(dtpEYmd.Value, 4)

        End Select

        STitle = lblsprTitle.Text
        Dim STitle3 As String = cmbSearchWay.SelectedItem
        Dim PrintDay As String
        PrintDay = Format(DateTime.Now, "yyyy-MM-dd")

        Dim sTemp As String
        ' Index 0 of cmbbsGubun means all wards. The count shows how many rooms are checked in
        ' clbBox.
        If cmbbsGubun.SelectedIndex = 0 Then
            sTemp = "전체병동" & " (" & clbBox.CheckedItems.Count & ")개 병실"
        Else
            sTemp = cmbbsGubun.SelectedItem & "병동" & " (" & clbBox.CheckedItems.Count & ")개 병실"

        End If

        ' Spread header control codes: /fn sets the font name, /fz the size, and /fb, /fi, /fu and
        ' /fk turn bold, italic, underline and strikeout on or off.
        Hfont = "/fn""" & "돋움" & """/fz""" & "18" & """/fb1/fi0/fu0/fk0"
        Mfont = "/fn""" & "돋움" & """/fz""" & "10" & """/fb1/fi0/fu0/fk0"
        ' /c centres the title, and /n starts a new line, so a blank line follows the title.
        strHeader = "/c" & Hfont & lblsprTitle.Text & "/n" & " /n"

        ' Only the per-room total sheet (0) prints the ward and room count in the centre. /l and
        ' /r align text left and right, /pc is the current page, // prints a slash and /p is the
        ' page count.
        If SheetNumber = 0 Then '병실별합계
            strFooter = "/l" & Mfont & "출력일자 : " & PrintDay _
            & "/c" & Mfont & sTemp _
            & "/r" & Mfont & "Page: /pc///p"
        Else
            strFooter = "/l" & Mfont & "출력일자 : " & PrintDay _
           & "/r" & Mfont & "Page: /pc///p"
        End If

        With sprBs.Sheets(SheetNumber).PrintInfo
            ' The footer text is appended to Header, so it prints at the top of each page, below
            ' the title.
            .Header = strHeader & strFooter
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20  '센터링이 false일 경우만 유효
            .Orientation = PrintOrientation.Portrait
            .ShowColor = False
            .PrintType = PrintType.All
            .Centering = FarPoint.Win.Spread.Centering.Horizontal
            .Preview = True     '미리보기

            Dim smar As SmartPrintRulesCollection = New SmartPrintRulesCollection
            ' Lets Spread shrink the sheet from full size down to 60% in 1% steps until it fits
            ' the page-width limit below.
            smar.Add(New ScaleRule(ResetOption.All, 1, 0.6, 0.01))
            .SmartPrintRules = smar
            ' Forces one page across; the large page-tall value leaves the page count down the
            ' sheet effectively unlimited.
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000

            .UseSmartPrint = True
        End With

        ' Prints only the chosen sheet index of sprBs; Preview set above shows a preview first.
        sprBs.SafePrint(sprBs, SheetNumber)

    End Sub
End Class
