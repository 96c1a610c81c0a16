Partial Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ' The view in its plainest working form: every control that the other pieces declare is
    ' created here, named, given the text, items and sheet columns that the code reads, and placed
    ' in the container that its name implies. The class is DesignerGenerated (frmChungit.vb), so
    ' the compiler's default constructor calls InitializeComponent.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ItemSheet = New FarPoint.Win.Spread.FpSpread()
        Me.sprIt_청구명단 = New FarPoint.Win.Spread.SheetView()
        Me.sprIt_재원명단 = New FarPoint.Win.Spread.SheetView()
        Me.sprIt_퇴원명단 = New FarPoint.Win.Spread.SheetView()
        Me.sprIt_협진명단 = New FarPoint.Win.Spread.SheetView()
        Me.sprTotal = New FarPoint.Win.Spread.FpSpread()
        Me.sprTotal_입원 = New FarPoint.Win.Spread.SheetView()
        Me.sprTotal_협진 = New FarPoint.Win.Spread.SheetView()
        Me.sprTotal_장기 = New FarPoint.Win.Spread.SheetView()
        Me.sTab = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.LtcDrgCheck = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbEtc = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.cmbIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sprIb = New FarPoint.Win.Spread.FpSpread()
        Me.sprIb_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.txtSunap = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.sprSunap = New FarPoint.Win.Spread.FpSpread()
        Me.sprSunap_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.txtCha = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDrg = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmdDrg = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSik1 = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSik = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCha = New DevComponents.DotNetBar.ButtonX()
        Me.txtPrevKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmbSangGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbGroup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbGongsang = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtSik1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSik = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmbAfterPlace = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbTeYuhyung = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIbYuhyung = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIB = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbDo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbChojae = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btnBs = New DevComponents.DotNetBar.ButtonX()
        Me.txtSBs = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtMBs = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtLBs = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblPrevBonKumak = New DevComponents.DotNetBar.LabelX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.btnEtc = New DevComponents.DotNetBar.ButtonX()
        Me.grpEtc = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.txtWYoyangkiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dtpWFirstYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.txtGuardianTel2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX()
        Me.txtGuardianTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.chkDuty = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkHighRisk = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnBsh = New DevComponents.DotNetBar.ButtonX()
        Me.cmbTermIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbDayIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbTeIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIbIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chkSanjae = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkEnd = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtJungIlsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtIlsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmbSjGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtItChamgo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJuso = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtPiboname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.mskJumin = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.txtName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTime2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtTime1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.admissionDatePicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX40 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX41 = New DevComponents.DotNetBar.LabelX()
        Me.cmbGuardianName = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbGuardianName2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.JinCombo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.btnBSLoad = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnRefresh = New DevComponents.DotNetBar.ButtonX()
        Me.btnSeparation = New DevComponents.DotNetBar.ButtonX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.YmdPicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX43 = New DevComponents.DotNetBar.LabelX()
        Me.InsuranceTypeCombo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX42 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.lblJinryoyu = New DevComponents.DotNetBar.LabelX()
        Me.InpatientStatusLabel = New DevComponents.DotNetBar.LabelX()
        Me.progressBar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.txtSteymd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSibymd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSchart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.MenuBar = New DevComponents.DotNetBar.ContextMenuBar()
        Me.청구 = New DevComponents.DotNetBar.ButtonItem()
        Me.줄삭제 = New DevComponents.DotNetBar.ButtonItem()
        Me.수납 = New DevComponents.DotNetBar.ButtonItem()
        Me.영수증 = New DevComponents.DotNetBar.ButtonItem()
        Me.수납줄삭제 = New DevComponents.DotNetBar.ButtonItem()
        Me.dtpIbYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.mnuYongsu = New DevComponents.DotNetBar.ButtonItem()
        Me.dtpFymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.UserResizeControl1 = New UserResizeControl.UserResizeControl()
        Me.sprChung = New FarPoint.Win.Spread.FpSpread()
        Me.sprChung_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.chkDeath = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.cmbIbYuhyung2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbResult = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()

        ' Title bar: month and type of the list, the patient's state, the buttons.
        PlaceControl(Me, pnlTitle, "pnlTitle", "", 0, 0, 1366, 40)
        PlaceControl(pnlTitle, PanelEx1, "PanelEx1", "", 0, 0, 400, 40)
        PlaceControl(PanelEx1, LabelX43, "LabelX43", "청구년월", 4, 10, 60)
        PlaceControl(PanelEx1, YmdPicker, "YmdPicker", "", 66, 8, 120)
        PlaceControl(PanelEx1, LabelX42, "LabelX42", "유형", 196, 10, 40)
        PlaceControl(PanelEx1, InsuranceTypeCombo, "InsuranceTypeCombo", "", 238, 8, 150)
        PlaceControl(pnlTitle, PanelEx2, "PanelEx2", "", 404, 0, 340, 40)
        PlaceControl(PanelEx2, InpatientStatusLabel, "InpatientStatusLabel", "", 4, 2, 330, 18)
        PlaceControl(PanelEx2, lblJinryoyu, "lblJinryoyu", "", 4, 20, 330, 18)
        PlaceControl(pnlTitle, pnlButton, "pnlButton", "", 748, 0, 618, 40)
        PlaceControl(pnlButton, ButtonX4, "ButtonX4", "병실", 4, 6, 80, 28)
        PlaceControl(pnlButton, btnSeparation, "btnSeparation", "분리청구", 88, 6, 80, 28)
        PlaceControl(pnlButton, btnRefresh, "btnRefresh", "새로고침", 172, 6, 80, 28)
        PlaceControl(pnlButton, btnSave, "btnSave", "저장", 256, 6, 80, 28)
        PlaceControl(pnlButton, btnDelete, "btnDelete", "삭제", 340, 6, 80, 28)
        PlaceControl(pnlButton, btnCancel, "btnCancel", "취소", 424, 6, 80, 28)
        PlaceControl(pnlButton, btnPrint, "btnPrint", "출력", 508, 6, 80, 28)
        Me.btnBSLoad.Name = "btnBSLoad"
        Me.btnBSLoad.Text = "병실현황"
        Me.ButtonX4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnBSLoad})

        ' Left: the month's list (four sheets), its header search boxes, progress and totals.
        PlaceControl(Me, ItemSheet, "ItemSheet", "", 0, 44, 560, 656)
        Dim listLabels As String() = {"차트번호", "유형", "성명", "입원일자", "시작일자", "종료일자", "과목", "협진", "정액", "최초입원일", "병실", "퇴원", "진찰실", "사업"}
        SheetSetup(sprIt_청구명단, "청구명단", listLabels)
        SheetSetup(sprIt_재원명단, "재원명단", listLabels)
        SheetSetup(sprIt_퇴원명단, "퇴원명단", listLabels)
        SheetSetup(sprIt_협진명단, "협진명단", listLabels)
        Me.ItemSheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIt_청구명단, Me.sprIt_재원명단, Me.sprIt_퇴원명단, Me.sprIt_협진명단})
        PlaceControl(Me, txtSchart, "txtSchart", "", 2, 46, 80)
        PlaceControl(Me, txtSname, "txtSname", "", 84, 46, 80)
        PlaceControl(Me, txtSibymd, "txtSibymd", "", 166, 46, 80)
        PlaceControl(Me, txtSteymd, "txtSteymd", "", 248, 46, 80)
        PlaceControl(Me, Bar, "Bar", "", 0, 704, 560, 14)
        PlaceControl(Me, progressBar, "progressBar", "", 0, 704, 560, 14)
        Me.progressBar.Visible = False
        PlaceControl(Me, sprTotal, "sprTotal", "", 0, 722, 560, 130)
        ' Columns 0-5 are the types 04-09, column 6 the row total (TotalSetting); sheet 2 has
        ' three groups of three types and the total in column 9.
        Dim typeLabels As String() = {"보험", "의료급여", "일반", "자보", "산재", "보험100%", "계"}
        SheetSetup(sprTotal_입원, "입원", typeLabels, 3)
        SheetSetup(sprTotal_협진, "협진", typeLabels, 3)
        SheetSetup(sprTotal_장기, "장기", {"정액보험", "정액급여", "정액자보", "특정보험", "특정급여", "특정산재", "제외보험", "제외급여", "제외산재", "계"}, 2)
        Me.sprTotal.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTotal_입원, Me.sprTotal_협진, Me.sprTotal_장기})

        ' Right: the inpatient's details.
        PlaceControl(Me, GroupPanel1, "GroupPanel1", "입원정보", 565, 44, 795, 350)
        Dim g As Control = GroupPanel1
        PlaceControl(g, LabelX5, "LabelX5", "차트번호", 4, 4, 62)
        PlaceControl(g, txtChart, "txtChart", "", 68, 4, 128)
        PlaceControl(g, LabelX6, "LabelX6", "성명", 200, 4, 62)
        PlaceControl(g, txtName, "txtName", "", 264, 4, 128)
        PlaceControl(g, LabelX7, "LabelX7", "주민번호", 396, 4, 62)
        PlaceControl(g, mskJumin, "mskJumin", "", 460, 4, 128)
        PlaceControl(g, LabelX8, "LabelX8", "진찰실", 592, 4, 62)
        PlaceControl(g, JinCombo, "JinCombo", "", 656, 4, 128)
        PlaceControl(g, LabelX9, "LabelX9", "최초입원일", 4, 32, 62)
        PlaceControl(g, dtpFymd, "dtpFymd", "", 68, 32, 128)
        PlaceControl(g, LabelX10, "LabelX10", "입원일자", 200, 32, 62)
        PlaceControl(g, dtpIbYmd, "dtpIbYmd", "", 264, 32, 128)
        PlaceControl(g, admissionDatePicker, "admissionDatePicker", "", 264, 32, 128)
        Me.admissionDatePicker.Visible = False
        PlaceControl(g, LabelX11, "LabelX11", "입원시간", 396, 32, 62)
        PlaceControl(g, txtTime1, "txtTime1", "", 460, 32, 30)
        PlaceControl(g, txtTime2, "txtTime2", "", 494, 32, 30)
        PlaceControl(g, LabelX12, "LabelX12", "피보험자", 592, 32, 62)
        PlaceControl(g, txtPiboname, "txtPiboname", "", 656, 32, 128)
        PlaceControl(g, LabelX13, "LabelX13", "전화", 4, 60, 62)
        PlaceControl(g, txtTel, "txtTel", "", 68, 60, 128)
        PlaceControl(g, LabelX14, "LabelX14", "주소", 200, 60, 62)
        PlaceControl(g, txtJuso, "txtJuso", "", 264, 60, 324)
        PlaceControl(g, LabelX15, "LabelX15", "환자참고", 592, 60, 62)
        PlaceControl(g, txtChamgo, "txtChamgo", "", 656, 60, 128)
        PlaceControl(g, LabelX16, "LabelX16", "입원참고", 4, 88, 62)
        PlaceControl(g, txtItChamgo, "txtItChamgo", "", 68, 88, 324)
        PlaceControl(g, LabelX17, "LabelX17", "병실", 396, 88, 62)
        PlaceControl(g, txtLBs, "txtLBs", "", 460, 88, 36)
        PlaceControl(g, txtMBs, "txtMBs", "", 500, 88, 44)
        PlaceControl(g, txtSBs, "txtSBs", "", 548, 88, 30)
        PlaceControl(g, btnBs, "btnBs", "변경", 592, 88, 60)
        PlaceControl(g, btnBsh, "btnBsh", "병실이력", 656, 88, 70)
        PlaceControl(g, LabelX18, "LabelX18", "초재진", 4, 116, 62)
        PlaceControl(g, cmbChojae, "cmbChojae", "", 68, 116, 128)
        PlaceControl(g, LabelX19, "LabelX19", "경유", 200, 116, 62)
        PlaceControl(g, cmbDo, "cmbDo", "", 264, 116, 128)
        PlaceControl(g, LabelX20, "LabelX20", "입원경로", 396, 116, 62)
        PlaceControl(g, cmbIB, "cmbIB", "", 460, 116, 128)
        PlaceControl(g, LabelX21, "LabelX21", "입원유형", 592, 116, 62)
        PlaceControl(g, cmbIbYuhyung, "cmbIbYuhyung", "", 656, 116, 128)
        PlaceControl(g, LabelX4, "LabelX4", "입원유형2", 4, 144, 62)
        PlaceControl(g, cmbIbYuhyung2, "cmbIbYuhyung2", "", 68, 144, 128)
        PlaceControl(g, LabelX22, "LabelX22", "퇴원유형", 200, 144, 62)
        PlaceControl(g, cmbTeYuhyung, "cmbTeYuhyung", "", 264, 144, 128)
        PlaceControl(g, LabelX23, "LabelX23", "퇴원후", 396, 144, 62)
        PlaceControl(g, cmbAfterPlace, "cmbAfterPlace", "", 460, 144, 128)
        PlaceControl(g, chkDeath, "chkDeath", "사망", 592, 144, 60)
        PlaceControl(g, LabelControl1, "LabelControl1", "결과", 656, 144, 40)
        PlaceControl(g, cmbResult, "cmbResult", "", 698, 144, 86)
        PlaceControl(g, LabelX24, "LabelX24", "차액", 4, 172, 62)
        PlaceControl(g, txtCha, "txtCha", "", 68, 172, 100)
        PlaceControl(g, cmdCha, "cmdCha", "…", 170, 172, 26)
        PlaceControl(g, LabelX25, "LabelX25", "식대", 200, 172, 62)
        PlaceControl(g, txtSik, "txtSik", "", 264, 172, 100)
        PlaceControl(g, cmdSik, "cmdSik", "…", 366, 172, 26)
        PlaceControl(g, LabelX26, "LabelX26", "식대2", 396, 172, 62)
        PlaceControl(g, txtSik1, "txtSik1", "", 460, 172, 100)
        PlaceControl(g, cmdSik1, "cmdSik1", "…", 562, 172, 26)
        PlaceControl(g, LabelX27, "LabelX27", "DRG", 592, 172, 62)
        PlaceControl(g, txtDrg, "txtDrg", "", 656, 172, 100)
        PlaceControl(g, cmdDrg, "cmdDrg", "…", 758, 172, 26)
        PlaceControl(g, LabelX28, "LabelX28", "공상", 4, 200, 62)
        PlaceControl(g, cmbGongsang, "cmbGongsang", "", 68, 200, 128)
        PlaceControl(g, LabelX29, "LabelX29", "그룹", 200, 200, 62)
        PlaceControl(g, cmbGroup, "cmbGroup", "", 264, 200, 128)
        ' GroupLoad binds the kt rows; the group code leads the text that itSave reads.
        Me.cmbGroup.DisplayMember = "igroup"
        PlaceControl(g, LabelX30, "LabelX30", "상한제", 396, 200, 62)
        PlaceControl(g, cmbSangGubun, "cmbSangGubun", "", 460, 200, 128)
        PlaceControl(g, lblPrevBonKumak, "lblPrevBonKumak", "이전본인금", 592, 200, 62)
        PlaceControl(g, txtPrevKumak, "txtPrevKumak", "", 656, 200, 128)
        PlaceControl(g, LabelX31, "LabelX31", "특진구분", 4, 228, 62)
        PlaceControl(g, cmbSjGubun, "cmbSjGubun", "", 68, 228, 128)
        PlaceControl(g, LabelX32, "LabelX32", "재원일수", 200, 228, 62)
        PlaceControl(g, txtIlsu, "txtIlsu", "", 264, 228, 128)
        PlaceControl(g, LabelX33, "LabelX33", "정신과일수", 396, 228, 62)
        PlaceControl(g, txtJungIlsu, "txtJungIlsu", "", 460, 228, 128)
        PlaceControl(g, chkSanjae, "chkSanjae", "산재", 592, 228, 60)
        PlaceControl(g, chkEnd, "chkEnd", "입퇴원완료", 656, 228, 100)
        ' Load shows chkEnd only when Setup153 is "Y".
        Me.chkEnd.Visible = False
        PlaceControl(g, LabelX37, "LabelX37", "반복구분", 4, 256, 62)
        PlaceControl(g, cmbDayIndex, "cmbDayIndex", "", 68, 256, 62)
        PlaceControl(g, cmbTermIndex, "cmbTermIndex", "", 132, 256, 64)
        PlaceControl(g, LabelX40, "LabelX40", "입원구분", 200, 256, 62)
        PlaceControl(g, cmbIbIndex, "cmbIbIndex", "", 264, 256, 128)
        PlaceControl(g, LabelX41, "LabelX41", "퇴원구분", 396, 256, 62)
        PlaceControl(g, cmbTeIndex, "cmbTeIndex", "", 460, 256, 128)
        PlaceControl(g, chkDuty, "chkDuty", "당직", 592, 256, 60)
        PlaceControl(g, chkHighRisk, "chkHighRisk", "고위험", 656, 256, 100)
        PlaceControl(g, LabelX34, "LabelX34", "보호자1", 4, 284, 62)
        PlaceControl(g, cmbGuardianName, "cmbGuardianName", "", 68, 284, 128)
        PlaceControl(g, LabelX35, "LabelX35", "연락처", 200, 284, 62)
        PlaceControl(g, txtGuardianTel, "txtGuardianTel", "", 264, 284, 128)
        PlaceControl(g, LabelX36, "LabelX36", "보호자2", 4, 312, 62)
        PlaceControl(g, cmbGuardianName2, "cmbGuardianName2", "", 68, 312, 128)
        PlaceControl(g, txtGuardianTel2, "txtGuardianTel2", "", 264, 312, 128)
        PlaceControl(g, btnEtc, "btnEtc", "기타", 592, 284, 60)

        ' The pop-up that btnEtc shows at (748, 83) on the form.
        PlaceControl(Me, grpEtc, "grpEtc", "기타", 748, 83, 260, 70)
        PlaceControl(grpEtc, LabelX38, "LabelX38", "최초요양일", 4, 4, 70)
        PlaceControl(grpEtc, dtpWFirstYmd, "dtpWFirstYmd", "", 78, 4, 120)
        PlaceControl(grpEtc, LabelX39, "LabelX39", "요양기호", 4, 32, 70)
        PlaceControl(grpEtc, txtWYoyangkiho, "txtWYoyangkiho", "", 78, 32, 120)
        Me.grpEtc.Visible = False

        ' The claim lines. Columns are read by number (itSave, chDisplay, chungListCheck) and by
        ' label (유형, 진료시작, 협진, 과목, 사업, 종별, 정액, ing, 특정기호).
        PlaceControl(Me, sprChung, "sprChung", "", 565, 398, 795, 250)
        SheetSetup(sprChung_Sheet1, "Sheet1", {"유형", "진료시작", "진료종료", "구분", "퇴원시간", "협진", "과목", "사업", "종별", "정액", "ing", "특정기호", "급여제한", "투약일수", "심사", "대불금", "본인금액", "상병", "시설", "비고", "auto", "itauto"}, 9999)
        For Each checkColumn As Integer In {12, 14, 17}
            Me.sprChung_Sheet1.Columns(checkColumn).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Next
        Me.sprChung_Sheet1.Columns(20).Visible = False
        Me.sprChung_Sheet1.Columns(21).Visible = False
        Me.sprChung.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChung_Sheet1})

        ' Tabs: stay options, payments (column 15 the receipt key, 16 the department), history.
        PlaceControl(Me, sTab, "sTab", "", 565, 652, 795, 200)
        TabSetup(SuperTabControlPanel1, "SuperTabControlPanel1", SuperTabItem1, "SuperTabItem1", "입원구분")
        TabSetup(SuperTabControlPanel2, "SuperTabControlPanel2", SuperTabItem2, "SuperTabItem2", "수납내역")
        TabSetup(SuperTabControlPanel3, "SuperTabControlPanel3", SuperTabItem3, "SuperTabItem3", "입원이력")
        Me.sTab.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3})
        PlaceControl(SuperTabControlPanel1, LabelX1, "LabelX1", "입원형태", 4, 8, 62)
        PlaceControl(SuperTabControlPanel1, cmbIndex, "cmbIndex", "", 68, 8, 180)
        PlaceControl(SuperTabControlPanel1, LabelX2, "LabelX2", "기타구분", 256, 8, 62)
        PlaceControl(SuperTabControlPanel1, cmbEtc, "cmbEtc", "", 320, 8, 150)
        PlaceControl(SuperTabControlPanel1, LtcDrgCheck, "LtcDrgCheck", "장기요양", 480, 8, 120)
        PlaceControl(SuperTabControlPanel2, LabelX3, "LabelX3", "수납합계", 4, 4, 62)
        PlaceControl(SuperTabControlPanel2, txtSunap, "txtSunap", "", 68, 4, 128)
        PlaceControl(SuperTabControlPanel2, sprSunap, "sprSunap", "", 0, 30, 790, 140)
        SheetSetup(sprSunap_Sheet1, "Sheet1", {"수납일자", "유형", "수납구분", "현금", "현금영수", "카드", "합계", "마감구분", "수납자", "번호", "현금영수구분", "신분번호", "현금영수번호", "", "", "auto", "과목"})
        For hiddenColumn As Integer = 13 To 16
            Me.sprSunap_Sheet1.Columns(hiddenColumn).Visible = False
        Next
        Me.sprSunap.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSunap_Sheet1})
        PlaceControl(SuperTabControlPanel3, sprIb, "sprIb", "", 0, 0, 790, 170)
        Me.sprIb.Dock = DockStyle.Fill
        SheetSetup(sprIb_Sheet1, "Sheet1", {"최초입원일", "입원일자", "퇴원일자", "진찰실", "병실", "초재진", "원입원일"})
        Me.sprIb.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIb_Sheet1})

        PlaceControl(Me, lblInfo, "lblInfo", "", 0, 856, 1366, 22)
        PlaceControl(Me, UserResizeControl1, "UserResizeControl1", "", 0, 0, 10, 10)
        Me.UserResizeControl1.Visible = False

        ' Right-click menus: 청구 on sprChung, 수납 on sprSunap (SetContextMenuEx).
        Me.청구.Name = "청구"
        Me.청구.Text = "청구"
        Me.줄삭제.Name = "줄삭제"
        Me.줄삭제.Text = "줄삭제"
        Me.수납.Name = "수납"
        Me.수납.Text = "수납"
        Me.영수증.Name = "영수증"
        Me.영수증.Text = "영수증 재발행"
        Me.수납줄삭제.Name = "수납줄삭제"
        Me.수납줄삭제.Text = "수납줄삭제"
        Me.mnuYongsu.Name = "mnuYongsu"
        Me.mnuYongsu.Text = "영수증"
        Me.청구.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.줄삭제})
        Me.수납.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.영수증, Me.수납줄삭제})
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.청구, Me.수납})

        Me.grpEtc.BringToFront()
        For Each searchBox As Control In {txtSchart, txtSname, txtSibymd, txtSteymd}
            searchBox.BringToFront()
        Next
        Me.ClientSize = New System.Drawing.Size(1366, 880)
        Me.Name = "frmChungit"
        Me.Text = "청구 입퇴원 관리"
        Me.ResumeLayout(False)
    End Sub

    Private Sub PlaceControl(parent As Control, ctl As Control, name As String, text As String, x As Integer, y As Integer, width As Integer, Optional height As Integer = 22)
        ctl.Name = name
        If text <> "" Then ctl.Text = text
        ctl.SetBounds(x, y, width, height)
        parent.Controls.Add(ctl)
    End Sub

    Private Sub TabSetup(panel As DevComponents.DotNetBar.SuperTabControlPanel, panelName As String, item As DevComponents.DotNetBar.SuperTabItem, itemName As String, text As String)
        panel.Name = panelName
        panel.Dock = DockStyle.Fill
        panel.TabItem = item
        item.Name = itemName
        item.Text = text
        item.AttachedControl = panel
        Me.sTab.Controls.Add(panel)
    End Sub

    ' Names the sheet and gives it one column per label; the code finds columns by index and by
    ' label.
    Private Sub SheetSetup(sheet As FarPoint.Win.Spread.SheetView, name As String, labels As String(), Optional rowCount As Integer = 0)
        sheet.SheetName = name
        sheet.ColumnCount = labels.Length
        sheet.RowCount = rowCount
        For i As Integer = 0 To labels.Length - 1
            sheet.Columns(i).Label = labels(i)
        Next
    End Sub
End Class
