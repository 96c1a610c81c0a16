' The view of FrmItTeList in its plainest working form: creates each control declared in the other
' pieces, names it, places it in the container its name implies and sets what the code relies on
' (sheet columns and labels, the row labels of the statistics sheets, option styles, initial
' visibility). Tab 0 lists the admitted, staying and discharged patients with their summary; tab 1
' holds the monthly statistics of the current month, the month before and the same month a year
' before, with sprPrint as the hidden print (sheet 0) and Excel (sheet 1) layout.
Partial Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    ' Names the control, gives it its text (when there is one) and bounds, and adds it to the parent.
    Private Sub AddAt(parent As Control, c As Control, name As String, text As String, x As Integer, y As Integer, w As Integer, h As Integer)
        c.Name = name
        If text <> "" Then c.Text = text
        c.SetBounds(x, y, w, h)
        parent.Controls.Add(c)
    End Sub

    ' Names the control, docks it and adds it to the parent; a later control docks before an earlier one.
    Private Sub AddDocked(parent As Control, c As Control, name As String, dock As DockStyle, Optional size As Integer = 0)
        c.Name = name
        c.Dock = dock
        If dock = DockStyle.Left OrElse dock = DockStyle.Right Then c.Width = size
        If dock = DockStyle.Top OrElse dock = DockStyle.Bottom Then c.Height = size
        parent.Controls.Add(c)
    End Sub

    ' Gives a spread its one sheet (or more) and a sheet its columns: the labels the code finds them by,
    ' in the order its indexes use.
    Private Sub SetColumns(sheet As FarPoint.Win.Spread.SheetView, rowCount As Integer, labels As String(), width As Integer)
        sheet.ColumnCount = labels.Length
        sheet.RowCount = rowCount
        For i As Integer = 0 To labels.Length - 1
            sheet.Columns(i).Label = labels(i)
            sheet.Columns(i).Width = width
        Next
    End Sub

    ' Labels the rows of a statistics sheet as the code finds them (the given head rows, D01..D31, Sum,
    ' Avg, T1..T5) and writes the captions of the sum, average and total rows in the given columns.
    Private Sub SetStatRows(sheet As FarPoint.Win.Spread.SheetView, heads As String(), Optional addChar As String = "")
        Dim labels As New List(Of String)(heads)
        For i As Integer = 1 To 31
            labels.Add("D" & Format(i, "00"))
        Next
        labels.AddRange({"Sum", "Avg", "T1", "T2", "T3", "T4", "T5"})
        sheet.RowCount = labels.Count
        For i As Integer = 0 To labels.Count - 1
            sheet.Rows(i).Label = labels(i)
        Next
        Dim dayColumn As Integer = sheet.Columns("일자" & addChar).Index
        Dim totalColumn As Integer = sheet.Columns("계" & addChar).Index
        sheet.Cells(sheet.Rows("Sum").Index, dayColumn).Value = "합계"
        sheet.Cells(sheet.Rows("Avg").Index, dayColumn).Value = "평균"
        Dim leftCaptions = {"전월이월", "입원", "퇴원", "일반퇴원", "사망퇴원"}
        Dim rightCaptions = {"계", "차월이월", "재원연인원", "평균병상수", "가동율/회전율"}
        For i As Integer = 0 To 4
            sheet.Cells(sheet.Rows("T" & (i + 1)).Index, dayColumn).Value = leftCaptions(i)
            sheet.Cells(sheet.Rows("T" & (i + 1)).Index, totalColumn).Value = rightCaptions(i)
        Next
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.VirtualServerModeSource1 = New DevExpress.Data.VirtualServerModeSource()
        Me.sdlgExcel = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()

        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.pnlDisplay = New System.Windows.Forms.Panel()
        Me.pnlSelect = New DevExpress.XtraEditors.PanelControl()
        Me.pnlSelect2 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.pnlCenter = New DevExpress.XtraEditors.PanelControl()
        Me.pnlFill = New DevExpress.XtraEditors.PanelControl()
        Me.pnlBottom = New DevExpress.XtraEditors.PanelControl()
        Me.pnlLeft1 = New DevExpress.XtraEditors.PanelControl()
        Me.pnlCenter1 = New DevExpress.XtraEditors.PanelControl()
        Me.pnlRight1 = New DevExpress.XtraEditors.PanelControl()
        Me.spltLeft1 = New DevExpress.XtraEditors.SplitterControl()
        Me.spltRight1 = New DevExpress.XtraEditors.SplitterControl()
        Me.pnlLeft2 = New DevExpress.XtraEditors.PanelControl()
        Me.pnlCenter2 = New DevExpress.XtraEditors.PanelControl()
        Me.pnlRight2 = New DevExpress.XtraEditors.PanelControl()
        Me.spltLeft2 = New DevExpress.XtraEditors.SplitterControl()
        Me.spltRight2 = New DevExpress.XtraEditors.SplitterControl()
        Me.BsPan = New DevComponents.DotNetBar.PanelEx()

        Me.cmdStart = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExcel = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdBsPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdEnd = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.lblCustTitle = New DevExpress.XtraEditors.LabelControl()
        Me.lblPrevTitle = New DevExpress.XtraEditors.LabelControl()
        Me.lblYearTitle = New DevExpress.XtraEditors.LabelControl()
        Me.dtpSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtpYm = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.cmbGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbSBs = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbEBs = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbWard = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.optSaup = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optJinchal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkIb = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkJae = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkTe = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkSum = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkBs = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkNotDuplicate = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkYuhyungChange = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk퇴원일수포함 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.bar1 = New DevComponents.DotNetBar.Controls.CircularProgress()

        Me.AdmissionSheet = New FarPoint.Win.Spread.FpSpread()
        Me.sprIb_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StayingSheet = New FarPoint.Win.Spread.FpSpread()
        Me.sprJae_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.DischargeSheet = New FarPoint.Win.Spread.FpSpread()
        Me.sprTe_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprSum = New FarPoint.Win.Spread.FpSpread()
        Me.sprSum_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprBs = New FarPoint.Win.Spread.FpSpread()
        Me.sprBs_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprCust = New FarPoint.Win.Spread.FpSpread()
        Me.sprCust_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPrev = New FarPoint.Win.Spread.FpSpread()
        Me.sprPrev_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprYear = New FarPoint.Win.Spread.FpSpread()
        Me.sprYear_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPrint = New FarPoint.Win.Spread.FpSpread()
        Me.sprPrint_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPrint_Sheet2 = New FarPoint.Win.Spread.SheetView()

        Me.SuspendLayout()

        ' ---- top: filters of tab 0 (in pnlDisplay, hidden on tab 1) and the buttons ----
        AddDocked(pnlTop, pnlDisplay, "pnlDisplay", DockStyle.Fill)
        AddDocked(pnlTop, pnlButton, "pnlButton", DockStyle.Right, 430)
        AddDocked(pnlDisplay, pnlSelect, "pnlSelect", DockStyle.Fill)
        AddAt(pnlButton, cmdStart, "cmdStart", "조  회", 5, 25, 100, 40)
        AddAt(pnlButton, cmdPrint, "cmdPrint", "출  력", 110, 25, 100, 40)
        AddAt(pnlButton, cmdExcel, "cmdExcel", "엑  셀", 215, 25, 100, 40)
        AddAt(pnlButton, cmdExit, "cmdExit", "종  료", 320, 25, 100, 40)

        AddAt(pnlSelect, LabelX2, "LabelX2", "기  간", 5, 5, 50, 23)
        AddAt(pnlSelect, dtpSymd, "dtpSymd", "", 60, 5, 110, 23)
        AddAt(pnlSelect, LabelX3, "LabelX3", "~", 172, 5, 15, 23)
        AddAt(pnlSelect, dtpEymd, "dtpEymd", "", 190, 5, 110, 23)
        AddAt(pnlSelect, LabelX4, "LabelX4", "병  동", 310, 5, 50, 23)
        AddAt(pnlSelect, cmbSBs, "cmbSBs", "", 365, 5, 110, 23)
        AddAt(pnlSelect, LabelX5, "LabelX5", "~", 477, 5, 15, 23)
        AddAt(pnlSelect, cmbEBs, "cmbEBs", "", 495, 5, 110, 23)
        AddAt(pnlSelect, LabelX1, "LabelX1", "구  분", 5, 38, 50, 23)
        AddAt(pnlSelect, GroupPanel3, "GroupPanel3", "", 60, 30, 180, 36)
        AddAt(GroupPanel3, optSaup, "optSaup", "사업자", 8, 10, 80, 22)
        AddAt(GroupPanel3, optJinchal, "optJinchal", "진료실", 92, 10, 80, 22)
        AddAt(pnlSelect, cmbGubun, "cmbGubun", "", 245, 38, 200, 23)
        AddAt(pnlSelect, chkIb, "chkIb", "입원", 5, 72, 55, 22)
        AddAt(pnlSelect, chkJae, "chkJae", "재원", 62, 72, 55, 22)
        AddAt(pnlSelect, chkTe, "chkTe", "퇴원", 119, 72, 55, 22)
        AddAt(pnlSelect, chkSum, "chkSum", "집계", 176, 72, 55, 22)
        AddAt(pnlSelect, chkBs, "chkBs", "병실별", 233, 72, 70, 22)
        AddAt(pnlSelect, chkNotDuplicate, "chkNotDuplicate", "전환환자제외", 305, 72, 110, 22)
        AddAt(pnlSelect, chkYuhyungChange, "chkYuhyungChange", "유형전환제외", 418, 72, 110, 22)
        AddAt(pnlSelect, LabelX13, "LabelX13", "색상 :", 615, 5, 45, 23)
        AddAt(pnlSelect, LabelX10, "LabelX10", "입원", 660, 5, 50, 23)
        AddAt(pnlSelect, LabelX11, "LabelX11", "퇴원", 712, 5, 50, 23)
        AddAt(pnlSelect, LabelX12, "LabelX12", "입퇴원", 764, 5, 55, 23)
        AddAt(pnlSelect, bar1, "bar1", "", 615, 34, 60, 60)
        optSaup.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        optJinchal.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        cmbGubun.DropDownStyle = ComboBoxStyle.DropDownList
        chkIb.Checked = True : chkJae.Checked = True : chkTe.Checked = True : chkSum.Checked = True
        LabelX10.BackColor = Color.FromArgb(135, 214, 153)
        LabelX11.BackColor = Color.FromArgb(223, 202, 145)
        LabelX12.BackColor = Color.FromArgb(223, 192, 254)
        bar1.Visible = False

        ' ---- tab 0: the three lists side by side, the summary under them, the ward panel over them ----
        AddDocked(xtpPage1, pnlCenter, "pnlCenter", DockStyle.Fill)
        AddDocked(pnlCenter, pnlFill, "pnlFill", DockStyle.Fill)
        AddDocked(pnlCenter, pnlBottom, "pnlBottom", DockStyle.Bottom, 250)
        AddDocked(pnlFill, pnlCenter1, "pnlCenter1", DockStyle.Fill)
        AddDocked(pnlFill, spltLeft1, "spltLeft1", DockStyle.Left, 4)
        AddDocked(pnlFill, pnlLeft1, "pnlLeft1", DockStyle.Left, 420)
        AddDocked(pnlFill, spltRight1, "spltRight1", DockStyle.Right, 4)
        AddDocked(pnlFill, pnlRight1, "pnlRight1", DockStyle.Right, 420)
        AddDocked(pnlLeft1, AdmissionSheet, "sprIb", DockStyle.Fill)
        AddDocked(pnlLeft1, LabelX6, "LabelX6", DockStyle.Top, 23)
        AddDocked(pnlCenter1, StayingSheet, "sprJae", DockStyle.Fill)
        AddDocked(pnlCenter1, LabelX7, "LabelX7", DockStyle.Top, 23)
        AddDocked(pnlRight1, DischargeSheet, "sprTe", DockStyle.Fill)
        AddDocked(pnlRight1, LabelX8, "LabelX8", DockStyle.Top, 23)
        AddDocked(pnlBottom, sprSum, "sprSum", DockStyle.Fill)
        AddDocked(pnlBottom, LabelX9, "LabelX9", DockStyle.Top, 23)
        LabelX6.Text = "입원환자" : LabelX7.Text = "재원환자" : LabelX8.Text = "퇴원환자" : LabelX9.Text = "입퇴원 집계"

        AddAt(xtpPage1, BsPan, "BsPan", "", 200, 40, 520, 420)
        AddAt(BsPan, LabelX14, "LabelX14", "병실별 입퇴원 현황", 5, 5, 200, 23)
        AddAt(BsPan, cmdBsPrint, "cmdBsPrint", "출  력", 300, 3, 100, 28)
        AddAt(BsPan, cmdEnd, "cmdEnd", "닫  기", 405, 3, 100, 28)
        AddAt(BsPan, Bar, "Bar", "", 5, 35, 505, 12)
        AddAt(BsPan, sprBs, "sprBs", "", 5, 52, 505, 360)
        BsPan.Visible = False
        BsPan.BringToFront()

        Dim listLabels = {"차트번호", "유형", "종별", "성명", "입원일자", "퇴원일자", "성별", "나이", "생년월일", "진료실", "병실", "진료실코드"}
        For Each pair In {Tuple.Create(AdmissionSheet, sprIb_Sheet1, "입원"), Tuple.Create(StayingSheet, sprJae_Sheet1, "재원"), Tuple.Create(DischargeSheet, sprTe_Sheet1, "퇴원")}
            pair.Item2.SheetName = pair.Item3
            pair.Item1.Sheets.Add(pair.Item2)
            SetColumns(pair.Item2, 0, listLabels, 65)
        Next
        sprSum_Sheet1.SheetName = "집계"
        sprSum.Sheets.Add(sprSum_Sheet1)
        SetColumns(sprSum_Sheet1, 0, {"구분", "보험", "급여", "일반", "자보", "산재", "보100", "계"}, 80)
        sprSum_Sheet1.RowHeader.Columns(0).Width = 140
        sprBs_Sheet1.SheetName = "병실별"
        sprBs.Sheets.Add(sprBs_Sheet1)
        SetColumns(sprBs_Sheet1, 0, {"병동", "입원", "재원", "퇴원", "현재원"}, 90)

        ' ---- tab 1: month and ward, then this month, the month before and the year before ----
        AddDocked(xtpPage2, pnlCenter2, "pnlCenter2", DockStyle.Fill)
        AddDocked(xtpPage2, spltLeft2, "spltLeft2", DockStyle.Left, 4)
        AddDocked(xtpPage2, pnlLeft2, "pnlLeft2", DockStyle.Left, 420)
        AddDocked(xtpPage2, spltRight2, "spltRight2", DockStyle.Right, 4)
        AddDocked(xtpPage2, pnlRight2, "pnlRight2", DockStyle.Right, 420)
        AddDocked(xtpPage2, pnlSelect2, "pnlSelect2", DockStyle.Top, 36)
        AddAt(pnlSelect2, LabelX15, "LabelX15", "년  월", 5, 6, 50, 23)
        AddAt(pnlSelect2, dtpYm, "dtpYm", "", 60, 6, 110, 23)
        AddAt(pnlSelect2, LabelX16, "LabelX16", "병  동", 180, 6, 50, 23)
        AddAt(pnlSelect2, cmbWard, "cmbWard", "", 235, 6, 150, 23)
        AddAt(pnlSelect2, chk퇴원일수포함, "chk퇴원일수포함", "퇴원일수포함", 395, 6, 120, 23)
        dtpYm.Format = DateTimePickerFormat.Custom
        dtpYm.CustomFormat = "yyyy-MM"
        AddDocked(pnlLeft2, sprCust, "sprCust", DockStyle.Fill)
        AddDocked(pnlLeft2, lblCustTitle, "lblCustTitle", DockStyle.Top, 23)
        AddDocked(pnlCenter2, sprPrev, "sprPrev", DockStyle.Fill)
        AddDocked(pnlCenter2, lblPrevTitle, "lblPrevTitle", DockStyle.Top, 23)
        AddDocked(pnlRight2, sprYear, "sprYear", DockStyle.Fill)
        AddDocked(pnlRight2, lblYearTitle, "lblYearTitle", DockStyle.Top, 23)
        lblCustTitle.AutoSize = False : lblPrevTitle.AutoSize = False : lblYearTitle.AutoSize = False
        AddAt(xtpPage2, sprPrint, "sprPrint", "", 0, 0, 10, 10)
        sprPrint.Visible = False

        Dim statLabels = {"일자", "병상수", "입원", "일반", "사망", "계", "재원", "가동율(%)", "회전율(%)"}
        For Each pair In {Tuple.Create(sprCust, sprCust_Sheet1), Tuple.Create(sprPrev, sprPrev_Sheet1), Tuple.Create(sprYear, sprYear_Sheet1)}
            pair.Item1.Sheets.Add(pair.Item2)
            SetColumns(pair.Item2, 0, statLabels, 48)
            SetStatRows(pair.Item2, {})
        Next
        ' Print layout: the approval boxes of row H1 are written under 결재1, 계, 결재3, 결재4 and 가동율(%).
        sprPrint_Sheet1.SheetName = "출력"
        sprPrint.Sheets.Add(sprPrint_Sheet1)
        SetColumns(sprPrint_Sheet1, 0, statLabels.Concat({"결재1", "결재3", "결재4"}).ToArray(), 60)
        SetStatRows(sprPrint_Sheet1, {"H1", "H2", "H3"})
        sprPrint_Sheet1.Cells(1, 0).Value = "입퇴원환자 통계"
        ' Excel layout: the three months side by side, the month before under the suffix P and the
        ' year before under Y.
        sprPrint_Sheet2.SheetName = "엑셀"
        sprPrint.Sheets.Add(sprPrint_Sheet2)
        SetColumns(sprPrint_Sheet2, 0, statLabels.Concat(statLabels.Select(Function(l) l & "P")).Concat(statLabels.Select(Function(l) l & "Y")).ToArray(), 60)
        For Each addChar In {"", "P", "Y"}
            SetStatRows(sprPrint_Sheet2, {"H1", "H2"}, addChar)
        Next

        ' ---- the tabs and the form ----
        xtpPage1.Name = "xtpPage1" : xtpPage1.Text = "입퇴원현황"
        xtpPage2.Name = "xtpPage2" : xtpPage2.Text = "입원환자 통계"
        tabList.TabPages.Add(xtpPage1)
        tabList.TabPages.Add(xtpPage2)
        AddDocked(Me, tabList, "tabList", DockStyle.Fill)
        AddDocked(Me, pnlTop, "pnlTop", DockStyle.Top, 105)

        sdlgExcel.Filter = "Excel (*.xlsx)|*.xlsx"
        Me.Name = "FrmItTeList"
        Me.Text = "입퇴원현황"
        Me.ClientSize = New System.Drawing.Size(1300, 820)
        Me.ResumeLayout(False)
    End Sub

End Class
