' The view of AdmissionForm in its plainest working form: creates each control declared in the
' other pieces, names it, places it in the container its name implies and sets what the code
' relies on (sheet columns and labels, initial visibility).
Partial Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Names the control, gives it its text (when there is one) and bounds, and adds it to the parent.
    Private Sub AddAt(parent As Control, c As Control, name As String, text As String, x As Integer, y As Integer, w As Integer, h As Integer)
        c.Name = name
        If text <> "" Then c.Text = text
        c.SetBounds(x, y, w, h)
        parent.Controls.Add(c)
    End Sub

    ' Gives a sheet its columns: the labels the code finds them by, in the order its indexes use.
    Private Sub SetColumns(sheet As FarPoint.Win.Spread.SheetView, rowCount As Integer, labels As String(), widths As Integer())
        sheet.ColumnCount = labels.Length
        sheet.RowCount = rowCount
        For i As Integer = 0 To labels.Length - 1
            sheet.Columns(i).Label = labels(i)
            sheet.Columns(i).Width = widths(i)
        Next
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.mnuChunggu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.줄삭제 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSunap = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.영수증 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.재발행 = New System.Windows.Forms.ToolStripMenuItem()

        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.EtcGroupPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.SuperTabStrip1 = New DevComponents.DotNetBar.SuperTabStrip()
        Me.stiNamebandPrint = New DevComponents.DotNetBar.SuperTabItem()
        Me.stiBsState = New DevComponents.DotNetBar.SuperTabItem()
        Me.btnSafeInterface = New DevComponents.DotNetBar.ButtonItem()
        Me.btn퇴원환자데이터정리 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdNhicList = New DevComponents.DotNetBar.ButtonItem()

        Me.sprChung = New FarPoint.Win.Spread.FpSpread()
        Me.sprChung_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprIb = New FarPoint.Win.Spread.FpSpread()
        Me.sprIb_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprIt = New FarPoint.Win.Spread.FpSpread()
        Me.sprIt_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprSunap = New FarPoint.Win.Spread.FpSpread()
        Me.sprSunap_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprBohoja = New FarPoint.Win.Spread.FpSpread()
        Me.sprBohoja_Sheet1 = New FarPoint.Win.Spread.SheetView()

        Me.cmdit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdTe = New DevComponents.DotNetBar.ButtonX()
        Me.cmdWj = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSeparation = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSunap = New DevComponents.DotNetBar.ButtonX()
        Me.cmdNhic = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.cmdDelete = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCancel = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdBs = New DevComponents.DotNetBar.ButtonX()
        Me.cmdBsh = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCha = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSik = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSik1 = New DevComponents.DotNetBar.ButtonX()
        Me.cmdDrg = New DevComponents.DotNetBar.ButtonX()
        Me.cmdEtc = New DevComponents.DotNetBar.ButtonX()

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
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX41 = New DevComponents.DotNetBar.LabelX()
        Me.lblIb = New DevComponents.DotNetBar.LabelX()
        Me.lblPrevIlsu = New DevComponents.DotNetBar.LabelX()
        Me.lblPrevBonKumak = New DevComponents.DotNetBar.LabelX()
        Me.WjItLabel = New DevComponents.DotNetBar.LabelX()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()

        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.mskJumin = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.txtPiboname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJuso = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTime1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTime2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtLBs = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtMBs = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSBs = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCha = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSik = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSik1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDrg = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtPrevKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtPrevIlsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtItChamgo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtIlsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJungIlsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSunap = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.WYoyangkihoTextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX()

        ' The code reads and writes the dates as yyyy-MM-dd text.
        Me.dtpYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput() With {.Format = DevComponents.Editors.eDateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd"}
        Me.IbDateInput = New DevComponents.Editors.DateTimeAdv.DateTimeInput() With {.Format = DevComponents.Editors.eDateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd"}
        Me.dtpYmd1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput() With {.Format = DevComponents.Editors.eDateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd"}
        Me.dtpWFirstYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput() With {.Format = DevComponents.Editors.eDateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd"}

        Me.cmbJin = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbChojae = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbDo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIB = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.IbYuhyungComboBox = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIbYuhyung2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.TeYuhyungComboBox = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbAfterPlace = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIbIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbTeIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbGongsang = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbSjGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbGroup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbSangGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbDayIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbTermIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIntroducer = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.EtcComboBox = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbResult = New DevExpress.XtraEditors.ComboBoxEdit()

        Me.chkSanjae = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkDuty = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHighRisk = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkEnd = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkDeath = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LtcDrgCheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.SuspendLayout()

        ' Context menus of the billing sheet (line delete) and of the payment sheet (receipt reissue).
        Me.줄삭제.Name = "줄삭제" : Me.줄삭제.Text = "줄삭제"
        Me.mnuChunggu.Name = "mnuChunggu"
        Me.mnuChunggu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.줄삭제})
        Me.영수증.Name = "영수증" : Me.영수증.Text = "영수증"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.재발행.Name = "재발행" : Me.재발행.Text = "재발행"
        Me.mnuSunap.Name = "mnuSunap"
        Me.mnuSunap.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.영수증, Me.ToolStripSeparator1, Me.재발행})

        ' Top bar: the commands, then the admission kind.
        AddAt(PanelEx4, cmdit, "cmdit", "입원조회", 4, 4, 80, 26)
        AddAt(PanelEx4, cmdTe, "cmdTe", "퇴원조회", 88, 4, 80, 26)
        AddAt(PanelEx4, cmdWj, "cmdWj", "인적조회", 172, 4, 80, 26)
        AddAt(PanelEx4, cmdSeparation, "cmdSeparation", "청구분리", 256, 4, 80, 26)
        AddAt(PanelEx4, cmdSunap, "cmdSunap", "수납", 340, 4, 80, 26)
        AddAt(PanelEx4, cmdNhic, "cmdNhic", "공단조회", 424, 4, 80, 26)
        AddAt(PanelEx4, cmdSave, "cmdSave", "저장", 1020, 4, 80, 26)
        AddAt(PanelEx4, cmdDelete, "cmdDelete", "삭제", 1104, 4, 80, 26)
        AddAt(PanelEx4, cmdCancel, "cmdCancel", "취소", 1188, 4, 80, 26)
        AddAt(PanelEx4, cmdExit, "cmdExit", "종료", 1272, 4, 80, 26)
        AddAt(PanelEx4, LabelX40, "LabelX40", "입원종류", 4, 36, 70, 22)
        AddAt(PanelEx4, cmbIndex, "cmbIndex", "", 76, 36, 170, 22)
        AddAt(PanelEx4, LabelX41, "LabelX41", "기타구분", 252, 36, 70, 22)
        AddAt(PanelEx4, EtcComboBox, "EtcComboBox", "", 324, 36, 150, 22)
        AddAt(PanelEx4, LtcDrgCheckBox, "LtcDrgCheckBox", "장기요양환자", 480, 36, 130, 22)
        Me.cmdNhicList.Name = "cmdNhicList" : Me.cmdNhicList.Text = "신환자명부조회"
        Me.cmdNhic.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdNhicList})
        Me.cmdNhic.Visible = False

        ' The strip of further actions under the top bar.
        Me.stiNamebandPrint.Name = "stiNamebandPrint" : Me.stiNamebandPrint.Text = "이름표출력"
        Me.stiBsState.Name = "stiBsState" : Me.stiBsState.Text = "병실현황"
        Me.btnSafeInterface.Name = "btnSafeInterface" : Me.btnSafeInterface.Text = "세이프라인전송"
        Me.btnSafeInterface.Visible = False
        Me.btn퇴원환자데이터정리.Name = "btn퇴원환자데이터정리" : Me.btn퇴원환자데이터정리.Text = "퇴원환자데이터정리"
        Me.SuperTabStrip1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.stiNamebandPrint, Me.stiBsState, Me.btnSafeInterface, Me.btn퇴원환자데이터정리})

        ' Right: today's admissions and discharges, the stay history, the payments.
        AddAt(PanelEx2, LabelX32, "LabelX32", "조회일자", 4, 4, 70, 22)
        AddAt(PanelEx2, dtpYmd1, "dtpYmd1", "", 76, 4, 120, 22)
        AddAt(Panel2, sprIt, "sprIt", "", 0, 30, 500, 290)
        AddAt(Panel2, PanelEx2, "PanelEx2", "", 0, 0, 500, 30)
        AddAt(Panel1, sprIb, "sprIb", "", 0, 0, 500, 200)
        AddAt(PanelEx3, LabelX33, "LabelX33", "수납합계", 4, 4, 70, 22)
        AddAt(PanelEx3, txtSunap, "txtSunap", "", 76, 4, 120, 22)
        AddAt(Panel3, sprSunap, "sprSunap", "", 0, 30, 500, 270)
        AddAt(Panel3, PanelEx3, "PanelEx3", "", 0, 0, 500, 30)
        AddAt(pnlRight, Panel3, "Panel3", "", 0, 530, 500, 300)
        AddAt(pnlRight, Splitter2, "Splitter2", "", 0, 527, 500, 3)
        AddAt(pnlRight, Panel1, "Panel1", "", 0, 323, 500, 200)
        AddAt(pnlRight, Splitter1, "Splitter1", "", 0, 320, 500, 3)
        AddAt(pnlRight, Panel2, "Panel2", "", 0, 0, 500, 320)
        Me.txtSunap.ReadOnly = True

        ' Left, top: the patient (first column), the stay (second) and the billing values (third).
        AddAt(PanelEx1, EtcGroupPanel, "EtcGroupPanel", "기타", 390, 120, 300, 90)
        AddAt(EtcGroupPanel, LabelX38, "LabelX38", "최초입원일", 4, 8, 90, 22)
        AddAt(EtcGroupPanel, dtpWFirstYmd, "dtpWFirstYmd", "", 96, 8, 120, 22)
        AddAt(EtcGroupPanel, LabelX39, "LabelX39", "요양기관기호", 4, 36, 90, 22)
        AddAt(EtcGroupPanel, WYoyangkihoTextBox, "WYoyangkihoTextBox", "", 96, 36, 120, 22)
        Me.EtcGroupPanel.Visible = False
        AddAt(PanelEx1, lblIb, "lblIb", "", 4, 3, 850, 24)
        Me.lblIb.BackColor = Color.DimGray

        AddAt(PanelEx1, LabelX2, "LabelX2", "차트번호", 4, 30, 76, 22)
        AddAt(PanelEx1, txtChart, "txtChart", "", 82, 30, 110, 22)
        AddAt(PanelEx1, WjItLabel, "WjItLabel", "", 196, 30, 80, 22)
        AddAt(PanelEx1, LabelX3, "LabelX3", "수진자명", 4, 55, 76, 22)
        AddAt(PanelEx1, txtName, "txtName", "", 82, 55, 200, 22)
        AddAt(PanelEx1, LabelX4, "LabelX4", "주민번호", 4, 80, 76, 22)
        AddAt(PanelEx1, mskJumin, "mskJumin", "", 82, 80, 200, 22)
        AddAt(PanelEx1, LabelX1, "LabelX1", "주치의", 4, 105, 76, 22)
        AddAt(PanelEx1, cmbJin, "cmbJin", "", 82, 105, 200, 22)
        AddAt(PanelEx1, LabelX5, "LabelX5", "피보험자", 4, 130, 76, 22)
        AddAt(PanelEx1, txtPiboname, "txtPiboname", "", 82, 130, 200, 22)
        AddAt(PanelEx1, LabelX6, "LabelX6", "전화번호", 4, 155, 76, 22)
        AddAt(PanelEx1, txtTel, "txtTel", "", 82, 155, 200, 22)
        AddAt(PanelEx1, LabelX7, "LabelX7", "주소", 4, 180, 76, 22)
        AddAt(PanelEx1, txtJuso, "txtJuso", "", 82, 180, 200, 22)
        AddAt(PanelEx1, LabelX8, "LabelX8", "환자참고", 4, 205, 76, 22)
        AddAt(PanelEx1, txtChamgo, "txtChamgo", "", 82, 205, 200, 22)
        AddAt(PanelEx1, LabelX9, "LabelX9", "보호자", 4, 230, 76, 22)
        AddAt(PanelEx1, sprBohoja, "sprBohoja", "", 82, 230, 200, 120)
        AddAt(PanelEx1, chkSanjae, "chkSanjae", "산재", 4, 355, 70, 22)
        AddAt(PanelEx1, chkDuty, "chkDuty", "당직", 76, 355, 70, 22)
        AddAt(PanelEx1, chkHighRisk, "chkHighRisk", "고위험", 148, 355, 80, 22)
        AddAt(PanelEx1, TextBoxX1, "TextBoxX1", "", 230, 355, 16, 22)
        AddAt(PanelEx1, TextBoxX2, "TextBoxX2", "", 248, 355, 16, 22)
        AddAt(PanelEx1, TextBoxX3, "TextBoxX3", "", 266, 355, 16, 22)
        Me.TextBoxX1.Visible = False : Me.TextBoxX2.Visible = False : Me.TextBoxX3.Visible = False

        AddAt(PanelEx1, LabelX10, "LabelX10", "최초입원일", 290, 30, 76, 22)
        AddAt(PanelEx1, dtpYmd, "dtpYmd", "", 368, 30, 200, 22)
        AddAt(PanelEx1, LabelX11, "LabelX11", "입원일자", 290, 55, 76, 22)
        AddAt(PanelEx1, IbDateInput, "IbDateInput", "", 368, 55, 200, 22)
        AddAt(PanelEx1, LabelX12, "LabelX12", "입원시간", 290, 80, 76, 22)
        AddAt(PanelEx1, txtTime1, "txtTime1", "", 368, 80, 36, 22)
        AddAt(PanelEx1, txtTime2, "txtTime2", "", 408, 80, 36, 22)
        AddAt(PanelEx1, cmdBsh, "cmdBsh", "병실이력", 468, 80, 100, 22)
        AddAt(PanelEx1, LabelX13, "LabelX13", "병실", 290, 105, 76, 22)
        AddAt(PanelEx1, txtLBs, "txtLBs", "", 368, 105, 40, 22)
        AddAt(PanelEx1, txtMBs, "txtMBs", "", 412, 105, 48, 22)
        AddAt(PanelEx1, txtSBs, "txtSBs", "", 464, 105, 32, 22)
        AddAt(PanelEx1, cmdBs, "cmdBs", "변경(&B)", 500, 105, 68, 22)
        Me.cmdBs.Enabled = False : Me.cmdBsh.Enabled = False
        AddAt(PanelEx1, LabelX14, "LabelX14", "초재진", 290, 130, 76, 22)
        AddAt(PanelEx1, cmbChojae, "cmbChojae", "", 368, 130, 200, 22)
        AddAt(PanelEx1, LabelX15, "LabelX15", "경로", 290, 155, 76, 22)
        AddAt(PanelEx1, cmbDo, "cmbDo", "", 368, 155, 200, 22)
        AddAt(PanelEx1, LabelX16, "LabelX16", "입원경로", 290, 180, 76, 22)
        AddAt(PanelEx1, cmbIB, "cmbIB", "", 368, 180, 200, 22)
        AddAt(PanelEx1, LabelX17, "LabelX17", "입원유형", 290, 205, 76, 22)
        AddAt(PanelEx1, IbYuhyungComboBox, "IbYuhyungComboBox", "", 368, 205, 200, 22)
        AddAt(PanelEx1, LabelX34, "LabelX34", "입원유형2", 290, 230, 76, 22)
        AddAt(PanelEx1, cmbIbYuhyung2, "cmbIbYuhyung2", "", 368, 230, 200, 22)
        AddAt(PanelEx1, LabelX18, "LabelX18", "퇴원유형", 290, 255, 76, 22)
        AddAt(PanelEx1, TeYuhyungComboBox, "TeYuhyungComboBox", "", 368, 255, 200, 22)
        AddAt(PanelEx1, LabelX19, "LabelX19", "퇴원후거주지", 290, 280, 76, 22)
        AddAt(PanelEx1, cmbAfterPlace, "cmbAfterPlace", "", 368, 280, 200, 22)
        AddAt(PanelEx1, LabelX20, "LabelX20", "입원구분", 290, 305, 76, 22)
        AddAt(PanelEx1, cmbIbIndex, "cmbIbIndex", "", 368, 305, 200, 22)
        AddAt(PanelEx1, LabelX21, "LabelX21", "퇴원구분", 290, 330, 76, 22)
        AddAt(PanelEx1, cmbTeIndex, "cmbTeIndex", "", 368, 330, 200, 22)
        AddAt(PanelEx1, LabelControl1, "LabelControl1", "결과", 290, 355, 76, 22)
        AddAt(PanelEx1, cmbResult, "cmbResult", "", 368, 355, 200, 22)

        AddAt(PanelEx1, LabelX22, "LabelX22", "차액", 576, 30, 76, 22)
        AddAt(PanelEx1, txtCha, "txtCha", "", 654, 30, 160, 22)
        AddAt(PanelEx1, cmdCha, "cmdCha", "...", 818, 30, 36, 22)
        AddAt(PanelEx1, LabelX23, "LabelX23", "식대", 576, 55, 76, 22)
        AddAt(PanelEx1, txtSik, "txtSik", "", 654, 55, 160, 22)
        AddAt(PanelEx1, cmdSik, "cmdSik", "...", 818, 55, 36, 22)
        AddAt(PanelEx1, LabelX24, "LabelX24", "식대2", 576, 80, 76, 22)
        AddAt(PanelEx1, txtSik1, "txtSik1", "", 654, 80, 160, 22)
        AddAt(PanelEx1, cmdSik1, "cmdSik1", "...", 818, 80, 36, 22)
        AddAt(PanelEx1, LabelX25, "LabelX25", "DRG", 576, 105, 76, 22)
        AddAt(PanelEx1, txtDrg, "txtDrg", "", 654, 105, 160, 22)
        AddAt(PanelEx1, cmdDrg, "cmdDrg", "...", 818, 105, 36, 22)
        AddAt(PanelEx1, LabelX26, "LabelX26", "공상", 576, 130, 76, 22)
        AddAt(PanelEx1, cmbGongsang, "cmbGongsang", "", 654, 130, 200, 22)
        AddAt(PanelEx1, LabelX27, "LabelX27", "산재구분", 576, 155, 76, 22)
        AddAt(PanelEx1, cmbSjGubun, "cmbSjGubun", "", 654, 155, 200, 22)
        AddAt(PanelEx1, LabelX28, "LabelX28", "그룹", 576, 180, 76, 22)
        AddAt(PanelEx1, cmbGroup, "cmbGroup", "", 654, 180, 200, 22)
        AddAt(PanelEx1, LabelX29, "LabelX29", "상한제", 576, 205, 76, 22)
        AddAt(PanelEx1, cmbSangGubun, "cmbSangGubun", "", 654, 205, 200, 22)
        AddAt(PanelEx1, lblPrevBonKumak, "lblPrevBonKumak", "이전본인부담", 576, 230, 76, 22)
        AddAt(PanelEx1, txtPrevKumak, "txtPrevKumak", "", 654, 230, 200, 22)
        AddAt(PanelEx1, lblPrevIlsu, "lblPrevIlsu", "이전입원일수", 576, 255, 76, 22)
        AddAt(PanelEx1, txtPrevIlsu, "txtPrevIlsu", "", 654, 255, 200, 22)
        AddAt(PanelEx1, LabelX30, "LabelX30", "반복구분", 576, 280, 76, 22)
        AddAt(PanelEx1, cmbDayIndex, "cmbDayIndex", "", 654, 280, 98, 22)
        AddAt(PanelEx1, cmbTermIndex, "cmbTermIndex", "", 756, 280, 98, 22)
        AddAt(PanelEx1, LabelX35, "LabelX35", "소개자", 576, 305, 76, 22)
        AddAt(PanelEx1, cmbIntroducer, "cmbIntroducer", "", 654, 305, 200, 22)
        AddAt(PanelEx1, LabelX31, "LabelX31", "입원참고", 576, 330, 76, 22)
        AddAt(PanelEx1, txtItChamgo, "txtItChamgo", "", 654, 330, 200, 22)
        AddAt(PanelEx1, chkEnd, "chkEnd", "퇴원처리완료", 576, 355, 100, 22)
        AddAt(PanelEx1, chkDeath, "chkDeath", "사망", 678, 355, 60, 22)
        AddAt(PanelEx1, cmdEtc, "cmdEtc", "기타", 774, 355, 80, 22)
        Me.chkEnd.Visible = False : Me.chkEnd.Enabled = False : Me.cmdEtc.Visible = False

        ' Left, below: the billing periods, with the stay's day counts under them.
        AddAt(Panel4, LabelX37, "LabelX37", "입원일수/정신과", 4, 3, 110, 22)
        AddAt(Panel4, txtIlsu, "txtIlsu", "", 116, 3, 50, 22)
        AddAt(Panel4, txtJungIlsu, "txtJungIlsu", "", 170, 3, 50, 22)
        Me.txtIlsu.ReadOnly = True : Me.txtJungIlsu.ReadOnly = True
        AddAt(Panel5, sprChung, "sprChung", "", 0, 0, 857, 400)
        AddAt(Panel5, Panel4, "Panel4", "", 0, 400, 857, 28)
        AddAt(PanelEx5, Panel5, "Panel5", "", 0, 388, 857, 428)
        AddAt(PanelEx5, Splitter4, "Splitter4", "", 0, 385, 857, 3)
        AddAt(PanelEx5, PanelEx1, "PanelEx1", "", 0, 0, 857, 385)

        ' The form: the left area fills what the bars above and the right column leave (docked in
        ' reverse order of adding, so the fill comes first and the top bar last).
        AddAt(Me, PanelEx5, "PanelEx5", "", 0, 90, 857, 816)
        AddAt(Me, Splitter3, "Splitter3", "", 857, 90, 3, 816)
        AddAt(Me, pnlRight, "pnlRight", "", 860, 90, 500, 816)
        AddAt(Me, SuperTabStrip1, "SuperTabStrip1", "", 0, 64, 1360, 26)
        AddAt(Me, PanelEx4, "PanelEx4", "", 0, 0, 1360, 64)
        Me.PanelEx4.Dock = DockStyle.Top : Me.SuperTabStrip1.Dock = DockStyle.Top
        Me.pnlRight.Dock = DockStyle.Right : Me.Splitter3.Dock = DockStyle.Right : Me.PanelEx5.Dock = DockStyle.Fill
        Me.Panel2.Dock = DockStyle.Top : Me.Splitter1.Dock = DockStyle.Top : Me.Panel1.Dock = DockStyle.Top
        Me.Splitter2.Dock = DockStyle.Top : Me.Panel3.Dock = DockStyle.Fill
        Me.PanelEx2.Dock = DockStyle.Top : Me.sprIt.Dock = DockStyle.Fill : Me.sprIb.Dock = DockStyle.Fill
        Me.PanelEx3.Dock = DockStyle.Top : Me.sprSunap.Dock = DockStyle.Fill
        Me.PanelEx1.Dock = DockStyle.Top : Me.Splitter4.Dock = DockStyle.Top : Me.Panel5.Dock = DockStyle.Fill
        Me.Panel4.Dock = DockStyle.Bottom : Me.sprChung.Dock = DockStyle.Fill

        ' The sheets, with the columns the code reads by label and by index.
        Me.sprChung.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChung_Sheet1})
        SetColumns(sprChung_Sheet1, 100,
                   {"유형", "진료시작", "진료마감", "구분", "퇴원시간", "협진", "과목", "사업", "종별", "정액", "ing", "특정기호", "급여제한", "투약일수", "심", "대불금", "본인부담금", "상", "공동시설요양기관", "특정구분", "산재간병범위", "임종실", "chAuto", "itAuto"},
                   {90, 80, 80, 60, 60, 80, 90, 40, 80, 80, 80, 80, 50, 50, 30, 60, 70, 30, 100, 100, 80, 60, 50, 50})
        Me.sprChung_Sheet1.Columns("chAuto").Visible = False
        Me.sprChung_Sheet1.Columns("itAuto").Visible = False
        For Each flag As String In {"급여제한", "심", "상"}
            Me.sprChung_Sheet1.Columns(flag).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Next
        Me.sprIb.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIb_Sheet1})
        SetColumns(sprIb_Sheet1, 0, {"최초입원일", "입원일자", "퇴원일자", "주치의", "병실", "초재진", "원입원일"}, {75, 75, 75, 45, 80, 60, 75})
        Me.sprIt.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIt_Sheet1})
        SetColumns(sprIt_Sheet1, 0, {"차트번호", "수진자명", "성별", "나이", "생년월일", "입원일자", "퇴원일자", "병실", "주치의"}, {65, 60, 30, 30, 70, 70, 70, 70, 40})
        Me.sprSunap.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSunap_Sheet1})
        SetColumns(sprSunap_Sheet1, 0,
                   {"수납일자", "유형", "수납구분", "현금", "현금영수증", "카드", "수납액", "마감구분", "수납자", "번호", "현금영수증구분", "신분확인번호", "승인번호", "참고", "사업", "auto", "과목"},
                   {65, 70, 70, 60, 60, 60, 60, 60, 50, 40, 50, 80, 60, 80, 30, 40, 40})
        Me.sprBohoja.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBohoja_Sheet1})
        SetColumns(sprBohoja_Sheet1, 10, {"이름", "전화번호", "관계"}, {50, 80, 50})

        Me.AutoScaleMode = AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1360, 906)
        Me.Name = "AdmissionForm"
        Me.Text = "입퇴원등록"
        Me.ResumeLayout(False)
    End Sub

End Class
