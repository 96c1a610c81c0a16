<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJagukSeek
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ImageCellType1 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType2 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType3 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType65 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType66 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType67 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType68 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType69 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType70 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType71 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType72 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJagukSeek))
        Me.sprMyungdan = New FarPoint.Win.Spread.FpSpread()
        Me.sprMyungdan_외래 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX()
        Me.dtpYmd = New System.Windows.Forms.DateTimePicker()
        Me.btnJaguk = New DevComponents.DotNetBar.ButtonX()
        Me.btnMyungDanSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnMyungDanPrint = New DevComponents.DotNetBar.ButtonX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
        CType(Me.sprMyungdan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMyungdan_외래, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'sprMyungdan
        '
        Me.sprMyungdan.AccessibleDescription = "sprMyungdan, 외래, Row 0, Column 0, "
        Me.sprMyungdan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprMyungdan.Location = New System.Drawing.Point(0, 34)
        Me.sprMyungdan.Name = "sprMyungdan"
        Me.sprMyungdan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMyungdan_외래})
        Me.sprMyungdan.Size = New System.Drawing.Size(1264, 827)
        Me.sprMyungdan.TabIndex = 67
        Me.sprMyungdan.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.HideScrollButtons
        Me.sprMyungdan.TabStripInsertTab = False
        Me.sprMyungdan.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprMyungdan.TabStripRatio = 0.0970464135021097R
        '
        'sprMyungdan_외래
        '
        Me.sprMyungdan_외래.Reset()
        Me.sprMyungdan_외래.SheetName = "입원"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprMyungdan_외래.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMyungdan_외래.ColumnCount = 37
        Me.sprMyungdan_외래.ColumnHeader.RowCount = 3
        Me.sprMyungdan_외래.RowCount = 0
        Me.sprMyungdan_외래.ActiveColumnIndex = -1
        Me.sprMyungdan_외래.ActiveRowIndex = -1
        Me.sprMyungdan_외래.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin8", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer)), False, False, False, False, False, True, False, True, "HeaderDefault", "HeaderDefault", "HeaderDefault", "DataAreaDefault", "HeaderDefault")
        Me.sprMyungdan_외래.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMyungdan_외래.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMyungdan_외래.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 0).Value = "C"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 1).RowSpan = 3
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 2).RowSpan = 3
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 2).Value = "유형"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 3).RowSpan = 3
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 3).Value = "유형코드"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 4).RowSpan = 3
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 4).Value = "수진자명"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 7).ColumnSpan = 7
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 7).Value = "청구사항"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 8).Value = "청구시작일"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 9).Value = "청구종료일"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 10).Value = "입원상태"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 11).Value = "입원구분"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 13).Value = "종별"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 14).ColumnSpan = 3
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 14).Value = "체크항목"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 16).Value = "체크항목"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 22).ColumnSpan = 14
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 22).Value = "자격확인사항"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 36).RowSpan = 3
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 36).Value = "변경"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(0, 36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 4).Value = "수진자명"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 7).RowSpan = 2
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 7).Value = "입원일자"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 8).RowSpan = 2
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 8).Value = "청구시작일"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 9).RowSpan = 2
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 9).Value = "청구종료일"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 10).RowSpan = 2
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 10).Value = "입원상태"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 11).RowSpan = 2
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 11).Value = "입원구분"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 13).RowSpan = 2
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 13).Value = "종별"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 22).ColumnSpan = 7
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 22).Value = "D-1 day 자격사항"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 29).ColumnSpan = 7
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(1, 29).Value = "D day 자격사항"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 5).Value = "주민번호"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 6).Value = "최초입원일"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 12).Value = "진료실"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 14).Value = "자"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 15).Value = "검"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 16).Value = "심"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 17).Value = "사업기호"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 18).Value = "사업명칭"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 19).Value = "산모주민번호"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 20).Value = "산모이름"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 21).Value = "공상"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 22).Value = "취득일자"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 23).Value = "유형"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 24).Value = "종별"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 25).Value = "사업장기호"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 26).Value = "공상"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 27).Value = "자격시작일"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 28).Value = "자격종료일"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 29).Value = "취득일자"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 30).Value = "유형"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 31).Value = "종별"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 32).Value = "사업장기호"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 33).Value = "공상"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 34).Value = "자격시작일"
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.ColumnHeader.Cells.Get(2, 35).Value = "자격종료일"
        Me.sprMyungdan_외래.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMyungdan_외래.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.ColumnHeader.Rows.Get(0).Height = 29.0!
        Me.sprMyungdan_외래.ColumnHeader.Rows.Get(1).Height = 19.0!
        CheckBoxCellType5.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(0).CellType = CheckBoxCellType5
        Me.sprMyungdan_외래.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(0).Tag = "C"
        Me.sprMyungdan_외래.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(0).Width = 19.0!
        Me.sprMyungdan_외래.Columns.Get(1).AllowAutoSort = True
        TextCellType41.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(1).CellType = TextCellType41
        Me.sprMyungdan_외래.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(1).Locked = True
        Me.sprMyungdan_외래.Columns.Get(1).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.sprMyungdan_외래.Columns.Get(1).Tag = "차트번호"
        Me.sprMyungdan_외래.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(1).Width = 70.0!
        TextCellType42.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(2).CellType = TextCellType42
        Me.sprMyungdan_외래.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(2).Locked = True
        Me.sprMyungdan_외래.Columns.Get(2).Tag = "유형"
        Me.sprMyungdan_외래.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(2).Width = 58.0!
        Me.sprMyungdan_외래.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(3).Tag = "유형코드"
        Me.sprMyungdan_외래.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(4).AllowAutoSort = True
        TextCellType43.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(4).CellType = TextCellType43
        Me.sprMyungdan_외래.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(4).Locked = True
        Me.sprMyungdan_외래.Columns.Get(4).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.sprMyungdan_외래.Columns.Get(4).Tag = "수진자명"
        Me.sprMyungdan_외래.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(4).Width = 80.0!
        TextCellType44.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(5).CellType = TextCellType44
        Me.sprMyungdan_외래.Columns.Get(5).Label = "주민번호"
        Me.sprMyungdan_외래.Columns.Get(5).Locked = True
        Me.sprMyungdan_외래.Columns.Get(5).Tag = "주민번호"
        TextCellType45.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(6).CellType = TextCellType45
        Me.sprMyungdan_외래.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(6).Label = "최초입원일"
        Me.sprMyungdan_외래.Columns.Get(6).Locked = True
        Me.sprMyungdan_외래.Columns.Get(6).Tag = "최초입원일"
        Me.sprMyungdan_외래.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(6).Width = 70.0!
        TextCellType46.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(7).CellType = TextCellType46
        Me.sprMyungdan_외래.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(7).Locked = True
        Me.sprMyungdan_외래.Columns.Get(7).Tag = "입원일자"
        Me.sprMyungdan_외래.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(7).Width = 65.0!
        TextCellType47.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(8).CellType = TextCellType47
        Me.sprMyungdan_외래.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(8).Locked = True
        Me.sprMyungdan_외래.Columns.Get(8).Tag = "청구시작일"
        Me.sprMyungdan_외래.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(8).Width = 68.0!
        TextCellType48.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(9).CellType = TextCellType48
        Me.sprMyungdan_외래.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(9).Locked = True
        Me.sprMyungdan_외래.Columns.Get(9).Tag = "청구종료일"
        Me.sprMyungdan_외래.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(9).Width = 83.0!
        TextCellType49.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(10).CellType = TextCellType49
        Me.sprMyungdan_외래.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(10).Locked = True
        Me.sprMyungdan_외래.Columns.Get(10).Tag = "입원상태"
        Me.sprMyungdan_외래.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType50.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(11).CellType = TextCellType50
        Me.sprMyungdan_외래.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(11).Locked = True
        Me.sprMyungdan_외래.Columns.Get(11).Tag = "입원구분"
        Me.sprMyungdan_외래.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType51.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(12).CellType = TextCellType51
        Me.sprMyungdan_외래.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(12).Label = "진료실"
        Me.sprMyungdan_외래.Columns.Get(12).Locked = True
        Me.sprMyungdan_외래.Columns.Get(12).Tag = "진료실"
        Me.sprMyungdan_외래.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType52.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(13).CellType = TextCellType52
        Me.sprMyungdan_외래.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(13).Locked = True
        Me.sprMyungdan_외래.Columns.Get(13).Tag = "종별1"
        Me.sprMyungdan_외래.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ImageCellType1.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType1.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType1.TransparencyTolerance = 0
        Me.sprMyungdan_외래.Columns.Get(14).CellType = ImageCellType1
        Me.sprMyungdan_외래.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(14).Label = "자"
        Me.sprMyungdan_외래.Columns.Get(14).Tag = "자료"
        Me.sprMyungdan_외래.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(14).Width = 20.0!
        ImageCellType2.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType2.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType2.TransparencyTolerance = 0
        Me.sprMyungdan_외래.Columns.Get(15).CellType = ImageCellType2
        Me.sprMyungdan_외래.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(15).Label = "검"
        Me.sprMyungdan_외래.Columns.Get(15).Tag = "검색"
        Me.sprMyungdan_외래.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(15).Width = 20.0!
        ImageCellType3.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType3.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType3.TransparencyTolerance = 0
        Me.sprMyungdan_외래.Columns.Get(16).CellType = ImageCellType3
        Me.sprMyungdan_외래.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(16).Label = "심"
        Me.sprMyungdan_외래.Columns.Get(16).Tag = "심사"
        Me.sprMyungdan_외래.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(16).Width = 20.0!
        TextCellType53.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(17).CellType = TextCellType53
        Me.sprMyungdan_외래.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(17).Label = "사업기호"
        Me.sprMyungdan_외래.Columns.Get(17).Locked = True
        Me.sprMyungdan_외래.Columns.Get(17).Tag = "사업기호1"
        Me.sprMyungdan_외래.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(17).Width = 83.0!
        TextCellType54.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(18).CellType = TextCellType54
        Me.sprMyungdan_외래.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(18).Label = "사업명칭"
        Me.sprMyungdan_외래.Columns.Get(18).Locked = True
        Me.sprMyungdan_외래.Columns.Get(18).Tag = "사업명칭1"
        Me.sprMyungdan_외래.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType55.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(19).CellType = TextCellType55
        Me.sprMyungdan_외래.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(19).Label = "산모주민번호"
        Me.sprMyungdan_외래.Columns.Get(19).Locked = True
        Me.sprMyungdan_외래.Columns.Get(19).Tag = "산모주민번호"
        Me.sprMyungdan_외래.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(19).Width = 105.0!
        TextCellType56.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(20).CellType = TextCellType56
        Me.sprMyungdan_외래.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(20).Label = "산모이름"
        Me.sprMyungdan_외래.Columns.Get(20).Locked = True
        Me.sprMyungdan_외래.Columns.Get(20).Tag = "산모이름"
        Me.sprMyungdan_외래.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType57.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(21).CellType = TextCellType57
        Me.sprMyungdan_외래.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(21).Label = "공상"
        Me.sprMyungdan_외래.Columns.Get(21).Locked = True
        Me.sprMyungdan_외래.Columns.Get(21).Tag = "공상1"
        Me.sprMyungdan_외래.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType58.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(22).CellType = TextCellType58
        Me.sprMyungdan_외래.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(22).Label = "취득일자"
        Me.sprMyungdan_외래.Columns.Get(22).Locked = True
        Me.sprMyungdan_외래.Columns.Get(22).Tag = "취득일자2"
        Me.sprMyungdan_외래.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType59.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(23).CellType = TextCellType59
        Me.sprMyungdan_외래.Columns.Get(23).Label = "유형"
        Me.sprMyungdan_외래.Columns.Get(23).Locked = True
        Me.sprMyungdan_외래.Columns.Get(23).Tag = "유형2"
        Me.sprMyungdan_외래.Columns.Get(23).Width = 48.0!
        TextCellType60.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(24).CellType = TextCellType60
        Me.sprMyungdan_외래.Columns.Get(24).Label = "종별"
        Me.sprMyungdan_외래.Columns.Get(24).Locked = True
        Me.sprMyungdan_외래.Columns.Get(24).Tag = "종별2"
        Me.sprMyungdan_외래.Columns.Get(24).Width = 48.0!
        TextCellType61.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(25).CellType = TextCellType61
        Me.sprMyungdan_외래.Columns.Get(25).Label = "사업장기호"
        Me.sprMyungdan_외래.Columns.Get(25).Locked = True
        Me.sprMyungdan_외래.Columns.Get(25).Tag = "사업기호2"
        Me.sprMyungdan_외래.Columns.Get(25).Width = 67.0!
        TextCellType62.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(26).CellType = TextCellType62
        Me.sprMyungdan_외래.Columns.Get(26).Label = "공상"
        Me.sprMyungdan_외래.Columns.Get(26).Locked = True
        Me.sprMyungdan_외래.Columns.Get(26).Tag = "공상2"
        TextCellType63.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(27).CellType = TextCellType63
        Me.sprMyungdan_외래.Columns.Get(27).Label = "자격시작일"
        Me.sprMyungdan_외래.Columns.Get(27).Locked = True
        Me.sprMyungdan_외래.Columns.Get(27).Tag = "자격시작일2"
        Me.sprMyungdan_외래.Columns.Get(27).Width = 66.0!
        TextCellType64.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(28).CellType = TextCellType64
        Me.sprMyungdan_외래.Columns.Get(28).Label = "자격종료일"
        Me.sprMyungdan_외래.Columns.Get(28).Locked = True
        Me.sprMyungdan_외래.Columns.Get(28).Tag = "자격종료일2"
        Me.sprMyungdan_외래.Columns.Get(28).Width = 66.0!
        TextCellType65.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(29).CellType = TextCellType65
        Me.sprMyungdan_외래.Columns.Get(29).Label = "취득일자"
        Me.sprMyungdan_외래.Columns.Get(29).Locked = True
        Me.sprMyungdan_외래.Columns.Get(29).Tag = "취득일자3"
        TextCellType66.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(30).CellType = TextCellType66
        Me.sprMyungdan_외래.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(30).Label = "유형"
        Me.sprMyungdan_외래.Columns.Get(30).Locked = True
        Me.sprMyungdan_외래.Columns.Get(30).Tag = "유형3"
        Me.sprMyungdan_외래.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(30).Width = 48.0!
        TextCellType67.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(31).CellType = TextCellType67
        Me.sprMyungdan_외래.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(31).Label = "종별"
        Me.sprMyungdan_외래.Columns.Get(31).Locked = True
        Me.sprMyungdan_외래.Columns.Get(31).Tag = "종별3"
        Me.sprMyungdan_외래.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(31).Width = 48.0!
        TextCellType68.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(32).CellType = TextCellType68
        Me.sprMyungdan_외래.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(32).Label = "사업장기호"
        Me.sprMyungdan_외래.Columns.Get(32).Locked = True
        Me.sprMyungdan_외래.Columns.Get(32).Tag = "사업기호3"
        Me.sprMyungdan_외래.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(32).Width = 67.0!
        TextCellType69.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(33).CellType = TextCellType69
        Me.sprMyungdan_외래.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMyungdan_외래.Columns.Get(33).Label = "공상"
        Me.sprMyungdan_외래.Columns.Get(33).Locked = True
        Me.sprMyungdan_외래.Columns.Get(33).Tag = "공상3"
        Me.sprMyungdan_외래.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType70.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(34).CellType = TextCellType70
        Me.sprMyungdan_외래.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(34).Label = "자격시작일"
        Me.sprMyungdan_외래.Columns.Get(34).Locked = True
        Me.sprMyungdan_외래.Columns.Get(34).Tag = "자격시작일3"
        Me.sprMyungdan_외래.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(34).Width = 66.0!
        TextCellType71.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(35).CellType = TextCellType71
        Me.sprMyungdan_외래.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(35).Label = "자격종료일"
        Me.sprMyungdan_외래.Columns.Get(35).Locked = True
        Me.sprMyungdan_외래.Columns.Get(35).Tag = "자격종료일3"
        Me.sprMyungdan_외래.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(35).Width = 66.0!
        TextCellType72.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center)
        Me.sprMyungdan_외래.Columns.Get(36).CellType = TextCellType72
        Me.sprMyungdan_외래.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(36).Locked = True
        Me.sprMyungdan_외래.Columns.Get(36).Tag = "변경"
        Me.sprMyungdan_외래.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMyungdan_외래.Columns.Get(36).Width = 37.0!
        Me.sprMyungdan_외래.DataAutoSizeColumns = False
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMyungdan_외래.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMyungdan_외래.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMyungdan_외래.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.sprMyungdan_외래.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMyungdan_외래.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.RowHeader.Columns.Default.Resizable = False
        Me.sprMyungdan_외래.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMyungdan_외래.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.Rows.Default.Height = 23.0!
        Me.sprMyungdan_외래.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMyungdan_외래.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprMyungdan_외래.SheetCornerStyle.Parent = "HeaderDefault"
        Me.sprMyungdan_외래.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMyungdan_외래.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprMyungdan_외래.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.cmdExit)
        Me.PanelEx1.Controls.Add(Me.btnExcel)
        Me.PanelEx1.Controls.Add(Me.dtpYmd)
        Me.PanelEx1.Controls.Add(Me.btnJaguk)
        Me.PanelEx1.Controls.Add(Me.btnMyungDanSearch)
        Me.PanelEx1.Controls.Add(Me.btnMyungDanPrint)
        Me.PanelEx1.Controls.Add(Me.lblTitle)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1264, 34)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 68
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(1187, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdExit.Size = New System.Drawing.Size(70, 27)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 38
        Me.cmdExit.Text = "종료"
        Me.cmdExit.TextColor = System.Drawing.Color.Black
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExcel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExcel.Location = New System.Drawing.Point(1097, 3)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnExcel.Size = New System.Drawing.Size(65, 27)
        Me.btnExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExcel.Symbol = ChrW(&HF02F)
        Me.btnExcel.SymbolSize = 15.0!
        Me.btnExcel.TabIndex = 37
        Me.btnExcel.Text = "엑셀"
        '
        'dtpYmd
        '
        Me.dtpYmd.Location = New System.Drawing.Point(638, 6)
        Me.dtpYmd.Name = "dtpYmd"
        Me.dtpYmd.Size = New System.Drawing.Size(207, 21)
        Me.dtpYmd.TabIndex = 6
        '
        'btnJaguk
        '
        Me.btnJaguk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnJaguk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJaguk.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnJaguk.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnJaguk.Location = New System.Drawing.Point(857, 4)
        Me.btnJaguk.Name = "btnJaguk"
        Me.btnJaguk.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnJaguk.Size = New System.Drawing.Size(91, 27)
        Me.btnJaguk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnJaguk.Symbol = ChrW(&HF007)
        Me.btnJaguk.SymbolColor = System.Drawing.Color.LimeGreen
        Me.btnJaguk.SymbolSize = 15.0!
        Me.btnJaguk.TabIndex = 36
        Me.btnJaguk.Text = "자격확인"
        '
        'btnMyungDanSearch
        '
        Me.btnMyungDanSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMyungDanSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMyungDanSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnMyungDanSearch.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnMyungDanSearch.Location = New System.Drawing.Point(962, 4)
        Me.btnMyungDanSearch.Name = "btnMyungDanSearch"
        Me.btnMyungDanSearch.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnMyungDanSearch.Size = New System.Drawing.Size(65, 27)
        Me.btnMyungDanSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnMyungDanSearch.Symbol = ChrW(&HF01D)
        Me.btnMyungDanSearch.SymbolSize = 15.0!
        Me.btnMyungDanSearch.TabIndex = 34
        Me.btnMyungDanSearch.Text = "조회"
        '
        'btnMyungDanPrint
        '
        Me.btnMyungDanPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMyungDanPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMyungDanPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnMyungDanPrint.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnMyungDanPrint.Location = New System.Drawing.Point(1029, 4)
        Me.btnMyungDanPrint.Name = "btnMyungDanPrint"
        Me.btnMyungDanPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.btnMyungDanPrint.Size = New System.Drawing.Size(65, 27)
        Me.btnMyungDanPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnMyungDanPrint.Symbol = ChrW(&HF02F)
        Me.btnMyungDanPrint.SymbolSize = 15.0!
        Me.btnMyungDanPrint.TabIndex = 35
        Me.btnMyungDanPrint.Text = "출력"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(20, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(138, 22)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "입원환자 자격조회"
        '
        'cBar
        '
        Me.cBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cBar.BackColor = System.Drawing.Color.White
        Me.cBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cBar.Location = New System.Drawing.Point(407, 109)
        Me.cBar.Name = "cBar"
        Me.cBar.ProgressTextFormat = "{0}%"
        Me.cBar.ProgressTextVisible = True
        Me.cBar.Size = New System.Drawing.Size(170, 121)
        Me.cBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.cBar.TabIndex = 69
        Me.cBar.Visible = False
        '
        'frmJagukSeek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 861)
        Me.Controls.Add(Me.cBar)
        Me.Controls.Add(Me.sprMyungdan)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmJagukSeek"
        Me.Text = "입원환자 자격조회"
        CType(Me.sprMyungdan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMyungdan_외래, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents sprMyungdan As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMyungdan_외래 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnJaguk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnMyungDanSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnMyungDanPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents dtpYmd As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
End Class
