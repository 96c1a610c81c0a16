' The view of frmYuhyungConv in its plainest working form: creates each control declared in
' frmYuhyungConv.vb, names it, gives it the text and initial state that the code relies on, and
' places it in the container its name implies. The constructor in frmYuhyungConv.vb calls it.
Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmdChange = New DevComponents.DotNetBar.ButtonX()
        Me.cmdRefund = New DevComponents.DotNetBar.ButtonX()
        Me.cmdRefundList = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.pnlBody = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmdInjuk = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.dtpSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.pnlGubun = New System.Windows.Forms.Panel()
        Me.optJinryoData = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optChungData = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.optYangbang = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optHanbang = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkAdd = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpBefore = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optIb_B = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optWe_B = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSaup_B = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.cmbJinchal_B = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.cmbYuhyung_B = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.grpAfter = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optIb_A = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optWe_A = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSaup_A = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.cmbJinchal_A = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.cmbYuhyung_A = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.pnlInfo = New DevComponents.DotNetBar.PanelEx()
        Me.grpInfo = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.lblInfor = New DevComponents.DotNetBar.LabelX()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.Bar1 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.SuspendLayout()

        ' Title bar: the screen's name and its buttons.
        AddAt(Me, pnlTitle, "pnlTitle", "", 0, 0, 640, 40)
        AddAt(pnlTitle, LabelX1, "LabelX1", "유형변환", 8, 9, 200, 22)
        AddAt(pnlTitle, cmdChange, "cmdChange", "변환(&C)", 308, 5, 80, 29)
        AddAt(pnlTitle, cmdRefund, "cmdRefund", "환불", 392, 5, 75, 29)
        AddAt(pnlTitle, cmdRefundList, "cmdRefundList", "환불내역", 471, 5, 80, 29)
        AddAt(pnlTitle, cmdExit, "cmdExit", "종료(&X)", 555, 5, 80, 29)

        ' Body: the patient, the period, the kind of data; then the before and after conditions.
        AddAt(Me, pnlBody, "pnlBody", "", 0, 40, 640, 300)
        AddAt(pnlBody, LabelX20, "LabelX20", "차트번호", 8, 8, 60, 22)
        AddAt(pnlBody, txtChart, "txtChart", "", 70, 8, 90, 22)
        AddAt(pnlBody, LabelX3, "LabelX3", "수진자명", 170, 8, 60, 22)
        AddAt(pnlBody, txtSuname, "txtSuname", "", 232, 8, 100, 22)
        AddAt(pnlBody, cmdInjuk, "cmdInjuk", "조회(&S)", 340, 6, 75, 26)
        AddAt(pnlBody, LabelX14, "LabelX14", "시작일자", 8, 38, 60, 22)
        AddAt(pnlBody, dtpSymd, "dtpSymd", "", 70, 38, 120, 22)
        AddAt(pnlBody, LabelX6, "LabelX6", "종료일자", 200, 38, 60, 22)
        AddAt(pnlBody, dtpEymd, "dtpEymd", "", 262, 38, 120, 22)
        AddAt(pnlBody, pnlGubun, "pnlGubun", "", 8, 66, 260, 26)
        AddAt(pnlGubun, optJinryoData, "optJinryoData", "진료데이터변환", 0, 2, 125, 22)
        AddAt(pnlGubun, optChungData, "optChungData", "청구데이터변환", 130, 2, 125, 22)
        AddAt(pnlBody, Panel3, "Panel3", "", 276, 66, 260, 26)
        AddAt(Panel3, optYangbang, "optYangbang", "양방데이터변환", 0, 2, 125, 22)
        AddAt(Panel3, optHanbang, "optHanbang", "한방데이터변환", 130, 2, 125, 22)
        AddAt(pnlBody, chkAdd, "chkAdd", "추가", 544, 68, 80, 22)
        Radio(optJinryoData, True) : Radio(optChungData, False)
        Radio(optYangbang, True) : Radio(optHanbang, False)

        AddAt(pnlBody, grpBefore, "grpBefore", "변환전", 8, 98, 306, 196)
        AddAt(pnlBody, grpAfter, "grpAfter", "변환후", 326, 98, 306, 196)
        ConditionSetup(grpBefore, LabelX4, "LabelX4", Panel1, "Panel1", optIb_B, "optIb_B", optWe_B, "optWe_B",
                       LabelX10, "LabelX10", cmbSaup_B, "cmbSaup_B", LabelX2, "LabelX2", cmbJinchal_B, "cmbJinchal_B", LabelX12, "LabelX12", cmbYuhyung_B, "cmbYuhyung_B")
        ConditionSetup(grpAfter, LabelX5, "LabelX5", Panel2, "Panel2", optIb_A, "optIb_A", optWe_A, "optWe_A",
                       LabelX11, "LabelX11", cmbSaup_A, "cmbSaup_A", LabelX9, "LabelX9", cmbJinchal_A, "cmbJinchal_A", LabelX7, "LabelX7", cmbYuhyung_A, "cmbYuhyung_A")

        ' Info: what the conversion is doing and how it ended, with its progress.
        AddAt(Me, pnlInfo, "pnlInfo", "", 0, 340, 640, 100)
        AddAt(pnlInfo, grpInfo, "grpInfo", "안내", 8, 4, 624, 92)
        AddAt(grpInfo, lblInfor, "lblInfor", "", 6, 4, 610, 22)
        AddAt(grpInfo, lblInfo, "lblInfo", "", 6, 28, 610, 22)
        AddAt(grpInfo, Bar, "Bar", "", 6, 52, 300, 14)
        AddAt(grpInfo, Bar1, "Bar1", "", 316, 52, 300, 14)

        Me.ClientSize = New System.Drawing.Size(640, 440)
        Me.Name = "frmYuhyungConv"
        Me.Text = "유형변환"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub

    ' One side's conditions: in/out, business, room and type, as "code name" combos.
    Private Sub ConditionSetup(group As Control, lblGubun As Control, lblGubunName As String, panel As Panel, panelName As String,
                               optIb As DevComponents.DotNetBar.Controls.CheckBoxX, optIbName As String,
                               optWe As DevComponents.DotNetBar.Controls.CheckBoxX, optWeName As String,
                               lblSaup As Control, lblSaupName As String, cmbSaup As Control, cmbSaupName As String,
                               lblJinchal As Control, lblJinchalName As String, cmbJinchal As Control, cmbJinchalName As String,
                               lblYuhyung As Control, lblYuhyungName As String, cmbYuhyung As Control, cmbYuhyungName As String)
        AddAt(group, lblGubun, lblGubunName, "구분", 8, 8, 60, 22)
        AddAt(group, panel, panelName, "", 70, 6, 220, 26)
        AddAt(panel, optIb, optIbName, "입원", 0, 2, 70, 22)
        AddAt(panel, optWe, optWeName, "외래", 80, 2, 70, 22)
        Radio(optIb, False) : Radio(optWe, True)
        AddAt(group, lblSaup, lblSaupName, "사업자", 8, 40, 60, 22)
        AddAt(group, cmbSaup, cmbSaupName, "", 70, 40, 220, 22)
        AddAt(group, lblJinchal, lblJinchalName, "진료실", 8, 72, 60, 22)
        AddAt(group, cmbJinchal, cmbJinchalName, "", 70, 72, 220, 22)
        AddAt(group, lblYuhyung, lblYuhyungName, "유형", 8, 104, 60, 22)
        AddAt(group, cmbYuhyung, cmbYuhyungName, "", 70, 104, 220, 22)
    End Sub

    Private Sub Radio(box As DevComponents.DotNetBar.Controls.CheckBoxX, isChecked As Boolean)
        box.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        box.Checked = isChecked
    End Sub

    Private Sub AddAt(parent As Control, c As Control, name As String, text As String, x As Integer, y As Integer, w As Integer, h As Integer)
        c.Name = name
        If text <> "" Then c.Text = text
        c.SetBounds(x, y, w, h)
        parent.Controls.Add(c)
    End Sub
End Class
