<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmJdWaitlist
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer3 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim CheckBoxCellType7 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType8 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EnhancedRowHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedScrollBarRenderer4 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim CheckBoxCellType9 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType10 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EnhancedRowHeaderRenderer8 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedScrollBarRenderer5 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim CheckBoxCellType11 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType12 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EnhancedRowHeaderRenderer9 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedScrollBarRenderer6 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim CheckBoxCellType13 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType14 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim EnhancedRowHeaderRenderer10 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Me.PatientSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprJd1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ArrivalTimeCombo1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FluentDesignFormContainer1 = New DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PatientSpread4 = New FarPoint.Win.Spread.FpSpread()
        Me.sprJd4_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PatientSpread3 = New FarPoint.Win.Spread.FpSpread()
        Me.sprJd3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PatientSpread2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprJd2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ArrivalTimeCombo2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ComboTitleLabel2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboTitleLabel1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.ArrivalTimeCombo3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ComboTitleLabel3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboTitleLabel4 = New System.Windows.Forms.Label()
        Me.ArrivalTimeCombo4 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lbJinyoWait = New System.Windows.Forms.Label()
        Me.FluentDesignFormControl1 = New DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PatientSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJd1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArrivalTimeCombo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FluentDesignFormContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PatientSpread4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJd4_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PatientSpread3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJd3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PatientSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJd2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.ArrivalTimeCombo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.ArrivalTimeCombo3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.ArrivalTimeCombo4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FluentDesignFormControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PatientSpread1
        '
        Me.PatientSpread1.AccessibleDescription = "sprJd1, Sheet1, Row 0, Column 0"
        Me.PatientSpread1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatientSpread1.FocusRenderer = EnhancedFocusIndicatorRenderer3
        Me.PatientSpread1.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PatientSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.PatientSpread1.HorizontalScrollBar.Name = ""
        Me.PatientSpread1.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.PatientSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.PatientSpread1.Location = New System.Drawing.Point(3, 3)
        Me.PatientSpread1.Name = "PatientSpread1"
        Me.PatientSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJd1_Sheet1})
        Me.PatientSpread1.Size = New System.Drawing.Size(424, 772)
        Me.PatientSpread1.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.PatientSpread1.TabIndex = 13
        Me.sprJd1_Sheet1.Reset()
        Me.sprJd1_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.sprJd1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJd1_Sheet1.ColumnCount = 7
        Me.sprJd1_Sheet1.RowCount = 1
        Me.sprJd1_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJd1_Sheet1.Cells.Get(0, 0).CellType = CheckBoxCellType7
        Me.sprJd1_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJd1_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd1_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJd1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJd1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd1_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd1_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJd1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJd1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd1_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "보"
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "나이"
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "시간"
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJd1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "내원사유"
        Me.sprJd1_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJd1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJd1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd1_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.sprJd1_Sheet1.Columns.Get(0).CellType = CheckBoxCellType8
        Me.sprJd1_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(0).Label = "보"
        Me.sprJd1_Sheet1.Columns.Get(0).Tag = "보"
        Me.sprJd1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(0).Width = 19.0!
        Me.sprJd1_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.AliceBlue
        Me.sprJd1_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprJd1_Sheet1.Columns.Get(1).LockBackColor = System.Drawing.Color.White
        Me.sprJd1_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprJd1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(1).Width = 63.0!
        Me.sprJd1_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprJd1_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprJd1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(2).Width = 31.0!
        Me.sprJd1_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprJd1_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.sprJd1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(3).Width = 63.0!
        Me.sprJd1_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(4).Label = "나이"
        Me.sprJd1_Sheet1.Columns.Get(4).Tag = "나이"
        Me.sprJd1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(4).Width = 45.0!
        Me.sprJd1_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(5).Label = "시간"
        Me.sprJd1_Sheet1.Columns.Get(5).Tag = "시간"
        Me.sprJd1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(5).Width = 52.0!
        Me.sprJd1_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(6).Label = "내원사유"
        Me.sprJd1_Sheet1.Columns.Get(6).Tag = "내원사유"
        Me.sprJd1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd1_Sheet1.Columns.Get(6).Width = 107.0!
        Me.sprJd1_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.DefaultStyle.Locked = False
        Me.sprJd1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJd1_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd1_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJd1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJd1_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd1_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprJd1_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprJd1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd1_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJd1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer7.BackColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer7.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer7.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer7.Font = Nothing
        EnhancedRowHeaderRenderer7.ForeColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer7.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer7.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer7.Name = Nothing
        EnhancedRowHeaderRenderer7.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer7.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprJd1_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer7
        Me.sprJd1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd1_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJd1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprJd1_Sheet1.Protect = True
        Me.sprJd1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJd1_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.RowHeader.Columns.Get(0).Width = 23.0!
        Me.sprJd1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJd1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJd1_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd1_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.Rows.Get(0).Height = 17.0!
        Me.sprJd1_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprJd1_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprJd1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd1_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd1_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJd1_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJd1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd1_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ArrivalTimeCombo1
        '
        Me.ArrivalTimeCombo1.Location = New System.Drawing.Point(3, 3)
        Me.ArrivalTimeCombo1.Name = "ArrivalTimeCombo1"
        Me.ArrivalTimeCombo1.Properties.Appearance.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ArrivalTimeCombo1.Properties.Appearance.Options.UseFont = True
        Me.ArrivalTimeCombo1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.ArrivalTimeCombo1.Properties.DisplayFormat.FormatString = "HH:mm:ss"
        Me.ArrivalTimeCombo1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ArrivalTimeCombo1.Properties.EditFormat.FormatString = "HH:mm:ss"
        Me.ArrivalTimeCombo1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ArrivalTimeCombo1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ArrivalTimeCombo1.Size = New System.Drawing.Size(133, 18)
        Me.ArrivalTimeCombo1.TabIndex = 14
        '
        'FluentDesignFormContainer1
        '
        Me.FluentDesignFormContainer1.Controls.Add(Me.Panel3)
        Me.FluentDesignFormContainer1.Controls.Add(Me.Panel1)
        Me.FluentDesignFormContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FluentDesignFormContainer1.Location = New System.Drawing.Point(0, 30)
        Me.FluentDesignFormContainer1.Name = "FluentDesignFormContainer1"
        Me.FluentDesignFormContainer1.Size = New System.Drawing.Size(1725, 862)
        Me.FluentDesignFormContainer1.TabIndex = 15
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 80)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1725, 782)
        Me.Panel3.TabIndex = 16
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PatientSpread4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PatientSpread3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PatientSpread2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PatientSpread1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1721, 778)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'PatientSpread4
        '
        Me.PatientSpread4.AccessibleDescription = "sprJd1, Sheet1, Row 0, Column 0"
        Me.PatientSpread4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatientSpread4.FocusRenderer = EnhancedFocusIndicatorRenderer3
        Me.PatientSpread4.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PatientSpread4.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.PatientSpread4.HorizontalScrollBar.Name = ""
        Me.PatientSpread4.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer4
        Me.PatientSpread4.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.PatientSpread4.Location = New System.Drawing.Point(1293, 3)
        Me.PatientSpread4.Name = "PatientSpread4"
        Me.PatientSpread4.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJd4_Sheet1})
        Me.PatientSpread4.Size = New System.Drawing.Size(425, 772)
        Me.PatientSpread4.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.PatientSpread4.TabIndex = 16
        Me.sprJd4_Sheet1.Reset()
        Me.sprJd4_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.sprJd4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJd4_Sheet1.ColumnCount = 7
        Me.sprJd4_Sheet1.RowCount = 1
        Me.sprJd4_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJd4_Sheet1.Cells.Get(0, 0).CellType = CheckBoxCellType9
        Me.sprJd4_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("돋움", 9.0!)
        Me.sprJd4_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd4_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJd4_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJd4_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd4_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd4_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJd4_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJd4_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd4_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "보"
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "나이"
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "시간"
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd4_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "내원사유"
        Me.sprJd4_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd4_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJd4_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJd4_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd4_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.sprJd4_Sheet1.Columns.Get(0).CellType = CheckBoxCellType10
        Me.sprJd4_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd4_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(0).Label = "보"
        Me.sprJd4_Sheet1.Columns.Get(0).Tag = "보"
        Me.sprJd4_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(0).Width = 19.0!
        Me.sprJd4_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.AliceBlue
        Me.sprJd4_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd4_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprJd4_Sheet1.Columns.Get(1).LockBackColor = System.Drawing.Color.White
        Me.sprJd4_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprJd4_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(1).Width = 63.0!
        Me.sprJd4_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd4_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprJd4_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprJd4_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(2).Width = 31.0!
        Me.sprJd4_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd4_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprJd4_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.sprJd4_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(3).Width = 63.0!
        Me.sprJd4_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd4_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(4).Label = "나이"
        Me.sprJd4_Sheet1.Columns.Get(4).Tag = "나이"
        Me.sprJd4_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(4).Width = 45.0!
        Me.sprJd4_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd4_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(5).Label = "시간"
        Me.sprJd4_Sheet1.Columns.Get(5).Tag = "시간"
        Me.sprJd4_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(5).Width = 52.0!
        Me.sprJd4_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd4_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(6).Label = "내원사유"
        Me.sprJd4_Sheet1.Columns.Get(6).Tag = "내원사유"
        Me.sprJd4_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd4_Sheet1.Columns.Get(6).Width = 107.0!
        Me.sprJd4_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.DefaultStyle.Locked = False
        Me.sprJd4_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJd4_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd4_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJd4_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJd4_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd4_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprJd4_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprJd4_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd4_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJd4_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer8.BackColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer8.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer8.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer8.Font = Nothing
        EnhancedRowHeaderRenderer8.ForeColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer8.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer8.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer8.Name = Nothing
        EnhancedRowHeaderRenderer8.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer8.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprJd4_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer8
        Me.sprJd4_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd4_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJd4_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprJd4_Sheet1.Protect = True
        Me.sprJd4_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJd4_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.RowHeader.Columns.Get(0).Width = 23.0!
        Me.sprJd4_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd4_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJd4_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJd4_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd4_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.Rows.Get(0).Height = 17.0!
        Me.sprJd4_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprJd4_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprJd4_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd4_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd4_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJd4_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJd4_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd4_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PatientSpread3
        '
        Me.PatientSpread3.AccessibleDescription = "sprJd1, Sheet1, Row 0, Column 0"
        Me.PatientSpread3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatientSpread3.FocusRenderer = EnhancedFocusIndicatorRenderer3
        Me.PatientSpread3.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PatientSpread3.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.PatientSpread3.HorizontalScrollBar.Name = ""
        Me.PatientSpread3.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer5
        Me.PatientSpread3.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.PatientSpread3.Location = New System.Drawing.Point(863, 3)
        Me.PatientSpread3.Name = "PatientSpread3"
        Me.PatientSpread3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJd3_Sheet1})
        Me.PatientSpread3.Size = New System.Drawing.Size(424, 772)
        Me.PatientSpread3.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.PatientSpread3.TabIndex = 15
        Me.sprJd3_Sheet1.Reset()
        Me.sprJd3_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.sprJd3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJd3_Sheet1.ColumnCount = 7
        Me.sprJd3_Sheet1.RowCount = 1
        Me.sprJd3_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJd3_Sheet1.Cells.Get(0, 0).CellType = CheckBoxCellType11
        Me.sprJd3_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("돋움", 9.0!)
        Me.sprJd3_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd3_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJd3_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJd3_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd3_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd3_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJd3_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJd3_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd3_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "보"
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "나이"
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "시간"
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd3_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "내원사유"
        Me.sprJd3_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd3_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJd3_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJd3_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd3_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.sprJd3_Sheet1.Columns.Get(0).CellType = CheckBoxCellType12
        Me.sprJd3_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd3_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(0).Label = "보"
        Me.sprJd3_Sheet1.Columns.Get(0).Tag = "보"
        Me.sprJd3_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(0).Width = 19.0!
        Me.sprJd3_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.AliceBlue
        Me.sprJd3_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd3_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprJd3_Sheet1.Columns.Get(1).LockBackColor = System.Drawing.Color.White
        Me.sprJd3_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprJd3_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(1).Width = 63.0!
        Me.sprJd3_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd3_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprJd3_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprJd3_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(2).Width = 31.0!
        Me.sprJd3_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd3_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprJd3_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.sprJd3_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(3).Width = 63.0!
        Me.sprJd3_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd3_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(4).Label = "나이"
        Me.sprJd3_Sheet1.Columns.Get(4).Tag = "나이"
        Me.sprJd3_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(4).Width = 45.0!
        Me.sprJd3_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd3_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(5).Label = "시간"
        Me.sprJd3_Sheet1.Columns.Get(5).Tag = "시간"
        Me.sprJd3_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(5).Width = 52.0!
        Me.sprJd3_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd3_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(6).Label = "내원사유"
        Me.sprJd3_Sheet1.Columns.Get(6).Tag = "내원사유"
        Me.sprJd3_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd3_Sheet1.Columns.Get(6).Width = 107.0!
        Me.sprJd3_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.DefaultStyle.Locked = False
        Me.sprJd3_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJd3_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd3_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJd3_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJd3_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd3_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprJd3_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprJd3_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd3_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJd3_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer9.BackColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer9.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer9.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer9.Font = Nothing
        EnhancedRowHeaderRenderer9.ForeColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer9.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer9.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer9.Name = Nothing
        EnhancedRowHeaderRenderer9.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer9.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprJd3_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer9
        Me.sprJd3_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd3_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJd3_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprJd3_Sheet1.Protect = True
        Me.sprJd3_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJd3_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.RowHeader.Columns.Get(0).Width = 23.0!
        Me.sprJd3_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd3_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJd3_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJd3_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd3_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.Rows.Get(0).Height = 17.0!
        Me.sprJd3_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprJd3_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprJd3_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd3_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd3_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJd3_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJd3_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd3_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PatientSpread2
        '
        Me.PatientSpread2.AccessibleDescription = "sprJd1, Sheet1, Row 0, Column 0"
        Me.PatientSpread2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatientSpread2.FocusRenderer = EnhancedFocusIndicatorRenderer3
        Me.PatientSpread2.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PatientSpread2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.PatientSpread2.HorizontalScrollBar.Name = ""
        Me.PatientSpread2.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer6
        Me.PatientSpread2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.PatientSpread2.Location = New System.Drawing.Point(433, 3)
        Me.PatientSpread2.Name = "PatientSpread2"
        Me.PatientSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJd2_Sheet1})
        Me.PatientSpread2.Size = New System.Drawing.Size(424, 772)
        Me.PatientSpread2.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.PatientSpread2.TabIndex = 14
        Me.sprJd2_Sheet1.Reset()
        Me.sprJd2_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.sprJd2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJd2_Sheet1.ColumnCount = 7
        Me.sprJd2_Sheet1.RowCount = 1
        Me.sprJd2_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJd2_Sheet1.Cells.Get(0, 0).CellType = CheckBoxCellType13
        Me.sprJd2_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("돋움", 9.0!)
        Me.sprJd2_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd2_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJd2_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJd2_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd2_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd2_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJd2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJd2_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd2_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "보"
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "나이"
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 5).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "시간"
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 6).Font = New System.Drawing.Font("굴림", 9.0!)
        Me.sprJd2_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "내원사유"
        Me.sprJd2_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd2_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJd2_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJd2_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd2_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.sprJd2_Sheet1.Columns.Get(0).CellType = CheckBoxCellType14
        Me.sprJd2_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd2_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(0).Label = "보"
        Me.sprJd2_Sheet1.Columns.Get(0).Tag = "보"
        Me.sprJd2_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(0).Width = 19.0!
        Me.sprJd2_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.AliceBlue
        Me.sprJd2_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd2_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprJd2_Sheet1.Columns.Get(1).LockBackColor = System.Drawing.Color.White
        Me.sprJd2_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprJd2_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(1).Width = 63.0!
        Me.sprJd2_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd2_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(2).Label = "유형"
        Me.sprJd2_Sheet1.Columns.Get(2).Tag = "유형"
        Me.sprJd2_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(2).Width = 31.0!
        Me.sprJd2_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd2_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprJd2_Sheet1.Columns.Get(3).Tag = "수진자명"
        Me.sprJd2_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(3).Width = 63.0!
        Me.sprJd2_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd2_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(4).Label = "나이"
        Me.sprJd2_Sheet1.Columns.Get(4).Tag = "나이"
        Me.sprJd2_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(4).Width = 45.0!
        Me.sprJd2_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd2_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(5).Label = "시간"
        Me.sprJd2_Sheet1.Columns.Get(5).Tag = "시간"
        Me.sprJd2_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(5).Width = 52.0!
        Me.sprJd2_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("돋움체", 9.75!)
        Me.sprJd2_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(6).Label = "내원사유"
        Me.sprJd2_Sheet1.Columns.Get(6).Tag = "내원사유"
        Me.sprJd2_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd2_Sheet1.Columns.Get(6).Width = 107.0!
        Me.sprJd2_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.DefaultStyle.Locked = False
        Me.sprJd2_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJd2_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd2_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJd2_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJd2_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd2_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprJd2_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprJd2_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJd2_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJd2_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer10.BackColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer10.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer10.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer10.Font = Nothing
        EnhancedRowHeaderRenderer10.ForeColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer10.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer10.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer10.Name = Nothing
        EnhancedRowHeaderRenderer10.TextRotationAngle = 0.0R
        EnhancedRowHeaderRenderer10.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprJd2_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer10
        Me.sprJd2_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJd2_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJd2_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.sprJd2_Sheet1.Protect = True
        Me.sprJd2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJd2_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.RowHeader.Columns.Get(0).Width = 23.0!
        Me.sprJd2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd2_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJd2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJd2_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd2_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.Rows.Get(0).Height = 17.0!
        Me.sprJd2_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.sprJd2_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprJd2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJd2_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.[General]
        Me.sprJd2_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJd2_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJd2_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.[General]
        Me.sprJd2_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprJd2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Controls.Add(Me.lbJinyoWait)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1725, 80)
        Me.Panel1.TabIndex = 15
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.btnExit.Location = New System.Drawing.Point(1645, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnExit.Size = New System.Drawing.Size(80, 42)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.Symbol = ChrW(&HF011)
        Me.btnExit.SymbolColor = System.Drawing.Color.Red
        Me.btnExit.SymbolSize = 15.0!
        Me.btnExit.TabIndex = 196
        Me.btnExit.Text = "종료(&X)"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 42)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1725, 38)
        Me.TableLayoutPanel3.TabIndex = 18
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.33334!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.66666!))
        Me.TableLayoutPanel4.Controls.Add(Me.ArrivalTimeCombo2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ComboTitleLabel2, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(434, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(425, 32)
        Me.TableLayoutPanel4.TabIndex = 18
        '
        'ArrivalTimeCombo2
        '
        Me.ArrivalTimeCombo2.Location = New System.Drawing.Point(3, 3)
        Me.ArrivalTimeCombo2.Name = "ArrivalTimeCombo2"
        Me.ArrivalTimeCombo2.Properties.Appearance.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ArrivalTimeCombo2.Properties.Appearance.Options.UseFont = True
        Me.ArrivalTimeCombo2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.ArrivalTimeCombo2.Properties.DisplayFormat.FormatString = "HH:mm:ss"
        Me.ArrivalTimeCombo2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ArrivalTimeCombo2.Properties.EditFormat.FormatString = "HH:mm:ss"
        Me.ArrivalTimeCombo2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ArrivalTimeCombo2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ArrivalTimeCombo2.Size = New System.Drawing.Size(133, 18)
        Me.ArrivalTimeCombo2.TabIndex = 15
        '
        'ComboTitleLabel2
        '
        Me.ComboTitleLabel2.AutoSize = True
        Me.ComboTitleLabel2.Font = New System.Drawing.Font("Baskerville Old Face", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTitleLabel2.Location = New System.Drawing.Point(229, 0)
        Me.ComboTitleLabel2.Name = "ComboTitleLabel2"
        Me.ComboTitleLabel2.Size = New System.Drawing.Size(141, 22)
        Me.ComboTitleLabel2.TabIndex = 0
        Me.ComboTitleLabel2.Text = "『  2. 테스트  』"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ArrivalTimeCombo1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboTitleLabel1, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(425, 32)
        Me.TableLayoutPanel2.TabIndex = 197
        '
        'ComboTitleLabel1
        '
        Me.ComboTitleLabel1.AutoSize = True
        Me.ComboTitleLabel1.Font = New System.Drawing.Font("Baskerville Old Face", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTitleLabel1.Location = New System.Drawing.Point(215, 0)
        Me.ComboTitleLabel1.Name = "ComboTitleLabel1"
        Me.ComboTitleLabel1.Size = New System.Drawing.Size(141, 22)
        Me.ComboTitleLabel1.TabIndex = 0
        Me.ComboTitleLabel1.Text = "『  1. 테스트  』"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.ArrivalTimeCombo3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ComboTitleLabel3, 1, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(865, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(425, 32)
        Me.TableLayoutPanel5.TabIndex = 198
        '
        'ArrivalTimeCombo3
        '
        Me.ArrivalTimeCombo3.Location = New System.Drawing.Point(3, 3)
        Me.ArrivalTimeCombo3.Name = "ArrivalTimeCombo3"
        Me.ArrivalTimeCombo3.Properties.Appearance.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ArrivalTimeCombo3.Properties.Appearance.Options.UseFont = True
        Me.ArrivalTimeCombo3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.ArrivalTimeCombo3.Properties.DisplayFormat.FormatString = "HH:mm:ss"
        Me.ArrivalTimeCombo3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ArrivalTimeCombo3.Properties.EditFormat.FormatString = "HH:mm:ss"
        Me.ArrivalTimeCombo3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ArrivalTimeCombo3.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ArrivalTimeCombo3.Size = New System.Drawing.Size(133, 18)
        Me.ArrivalTimeCombo3.TabIndex = 16
        '
        'ComboTitleLabel3
        '
        Me.ComboTitleLabel3.AutoSize = True
        Me.ComboTitleLabel3.Font = New System.Drawing.Font("Baskerville Old Face", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTitleLabel3.Location = New System.Drawing.Point(215, 0)
        Me.ComboTitleLabel3.Name = "ComboTitleLabel3"
        Me.ComboTitleLabel3.Size = New System.Drawing.Size(141, 22)
        Me.ComboTitleLabel3.TabIndex = 0
        Me.ComboTitleLabel3.Text = "『  3. 테스트  』"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.ComboTitleLabel4, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ArrivalTimeCombo4, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(1296, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(426, 32)
        Me.TableLayoutPanel6.TabIndex = 198
        '
        'ComboTitleLabel4
        '
        Me.ComboTitleLabel4.AutoSize = True
        Me.ComboTitleLabel4.Font = New System.Drawing.Font("Baskerville Old Face", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTitleLabel4.Location = New System.Drawing.Point(216, 0)
        Me.ComboTitleLabel4.Name = "ComboTitleLabel4"
        Me.ComboTitleLabel4.Size = New System.Drawing.Size(141, 22)
        Me.ComboTitleLabel4.TabIndex = 0
        Me.ComboTitleLabel4.Text = "『  4. 테스트  』"
        '
        'ArrivalTimeCombo4
        '
        Me.ArrivalTimeCombo4.Location = New System.Drawing.Point(3, 3)
        Me.ArrivalTimeCombo4.Name = "ArrivalTimeCombo4"
        Me.ArrivalTimeCombo4.Properties.Appearance.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ArrivalTimeCombo4.Properties.Appearance.Options.UseFont = True
        Me.ArrivalTimeCombo4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Delete])})
        Me.ArrivalTimeCombo4.Properties.DisplayFormat.FormatString = "HH:mm:ss"
        Me.ArrivalTimeCombo4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ArrivalTimeCombo4.Properties.EditFormat.FormatString = "HH:mm:ss"
        Me.ArrivalTimeCombo4.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ArrivalTimeCombo4.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ArrivalTimeCombo4.Size = New System.Drawing.Size(133, 18)
        Me.ArrivalTimeCombo4.TabIndex = 17
        '
        'lbJinyoWait
        '
        Me.lbJinyoWait.AutoSize = True
        Me.lbJinyoWait.Font = New System.Drawing.Font("Baskerville Old Face", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbJinyoWait.Location = New System.Drawing.Point(4, 4)
        Me.lbJinyoWait.Name = "lbJinyoWait"
        Me.lbJinyoWait.Size = New System.Drawing.Size(161, 31)
        Me.lbJinyoWait.TabIndex = 0
        Me.lbJinyoWait.Text = "진료대기자현황"
        '
        'FluentDesignFormControl1
        '
        Me.FluentDesignFormControl1.FluentDesignForm = Me
        Me.FluentDesignFormControl1.Location = New System.Drawing.Point(0, 0)
        Me.FluentDesignFormControl1.Name = "FluentDesignFormControl1"
        Me.FluentDesignFormControl1.Size = New System.Drawing.Size(1725, 30)
        Me.FluentDesignFormControl1.TabIndex = 17
        Me.FluentDesignFormControl1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'frmJdWaitlist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1725, 892)
        Me.ControlContainer = Me.FluentDesignFormContainer1
        Me.Controls.Add(Me.FluentDesignFormContainer1)
        Me.Controls.Add(Me.FluentDesignFormControl1)
        Me.FluentDesignFormControl = Me.FluentDesignFormControl1
        Me.IconOptions.Image = Global.welvaVik.My.Resources.Resources._48x48
        Me.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "frmJdWaitlist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "진료대기자현황"
        CType(Me.PatientSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJd1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArrivalTimeCombo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FluentDesignFormContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PatientSpread4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJd4_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PatientSpread3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJd3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PatientSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJd2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.ArrivalTimeCombo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.ArrivalTimeCombo3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.ArrivalTimeCombo4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FluentDesignFormControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PatientSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJd1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ArrivalTimeCombo1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FluentDesignFormContainer1 As DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormContainer
    Friend WithEvents FluentDesignFormControl1 As DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbJinyoWait As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ArrivalTimeCombo4 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ComboTitleLabel4 As Label
    Friend WithEvents ComboTitleLabel3 As Label
    Friend WithEvents ComboTitleLabel2 As Label
    Friend WithEvents ComboTitleLabel1 As Label
    Friend WithEvents ArrivalTimeCombo3 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ArrivalTimeCombo2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PatientSpread4 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJd4_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PatientSpread3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJd3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PatientSpread2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJd2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer1 As Timer
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
End Class
