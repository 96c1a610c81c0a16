Partial Public Class FrmBDList
    Inherits System.Windows.Forms.UserControl

    '참고: 다음 프로시저는 Windows 폼 디자이너에 필요합니다.
    '수정하려면 Windows 폼 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()

        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder11 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder12 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder13 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder14 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder15 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder16 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder17 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder18 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder19 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder20 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder21 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder22 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder23 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim ComplexBorder24 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine, System.Drawing.Color.Silver), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        sprList0_Sheet1.Cells.Get(4, 19).Border = ComplexBorder1
        sprList0_Sheet1.Cells.Get(4, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList0_Sheet1.Cells.Get(4, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList0_Sheet1.Cells.Get(4, 20).Border = ComplexBorder2
        sprList0_Sheet1.Cells.Get(4, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList0_Sheet1.Cells.Get(4, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList0_Sheet1.Cells.Get(4, 21).Border = ComplexBorder3
        sprList0_Sheet1.Cells.Get(4, 21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList0_Sheet1.Cells.Get(4, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList0_Sheet1.Cells.Get(5, 1).Border = ComplexBorder4
        sprList0_Sheet1.Cells.Get(5, 1).ColumnSpan = 21
        sprList0_Sheet1.Cells.Get(5, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        sprList0_Sheet1.Cells.Get(5, 1).Locked = True
        sprList0_Sheet1.Cells.Get(5, 1).Value = "* 병동별, 보험자격별 각각 산출하여 서식에 기재"
        sprList0_Sheet1.Cells.Get(5, 2).Border = ComplexBorder5
        sprList0_Sheet1.Cells.Get(5, 3).Border = ComplexBorder6
        sprList0_Sheet1.Cells.Get(5, 4).Border = ComplexBorder7
        sprList0_Sheet1.Cells.Get(5, 5).Border = ComplexBorder8
        sprList0_Sheet1.Cells.Get(5, 6).Border = ComplexBorder9
        sprList0_Sheet1.Cells.Get(5, 7).Border = ComplexBorder10
        sprList0_Sheet1.Cells.Get(5, 8).Border = ComplexBorder11
        sprList0_Sheet1.Cells.Get(5, 9).Border = ComplexBorder12
        sprList0_Sheet1.Cells.Get(5, 10).Border = ComplexBorder13
        sprList0_Sheet1.Cells.Get(5, 11).Border = ComplexBorder14
        sprList0_Sheet1.Cells.Get(5, 12).Border = ComplexBorder15
        sprList0_Sheet1.Cells.Get(5, 13).Border = ComplexBorder16
        sprList0_Sheet1.Cells.Get(5, 14).Border = ComplexBorder17
        sprList0_Sheet1.Cells.Get(5, 15).Border = ComplexBorder18
        sprList0_Sheet1.Cells.Get(5, 16).Border = ComplexBorder19
        sprList0_Sheet1.Cells.Get(5, 17).Border = ComplexBorder20
        sprList0_Sheet1.Cells.Get(5, 18).Border = ComplexBorder21
        sprList0_Sheet1.Cells.Get(5, 19).Border = ComplexBorder22
        sprList0_Sheet1.Cells.Get(5, 20).Border = ComplexBorder23
        sprList0_Sheet1.Cells.Get(5, 21).Border = ComplexBorder24
        sprList0_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList0_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        sprList0_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        sprList0_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList0_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList0_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        sprList0_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        sprList0_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList0_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList0_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        sprList0_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        sprList0_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList0_Sheet1.Columns.Get(0).Width = 23.0!
        sprList0_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList0_Sheet1.Columns.Get(1).Tag = "구분"
        sprList0_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList0_Sheet1.Columns.Get(1).Width = 43.0!
        sprList0_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList0_Sheet1.Columns.Get(2).Tag = "병동별"
        sprList0_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList0_Sheet1.Columns.Get(2).Width = 58.0!
        sprList0_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        sprList0_Sheet1.Columns.Get(3).Tag = "계"
        sprList0_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprList0_Sheet1.Columns.Get(3).Width = 36.0!
        sprList0_Sheet1.Columns.Get(4).Tag = "건강보험1"
        sprList0_Sheet1.Columns.Get(4).Width = 30.0!
        sprList0_Sheet1.Columns.Get(5).Tag = "의료급여1"
        sprList0_Sheet1.Columns.Get(5).Width = 30.0!
        sprList0_Sheet1.Columns.Get(6).Tag = "자보1"
        sprList0_Sheet1.Columns.Get(6).Width = 30.0!
        sprList0_Sheet1.Columns.Get(7).Tag = "보훈1"
        sprList0_Sheet1.Columns.Get(7).Width = 30.0!
        sprList0_Sheet1.Columns.Get(8).Tag = "산재1"
        sprList0_Sheet1.Columns.Get(8).Width = 30.0!
        sprList0_Sheet1.Columns.Get(9).Tag = "기타1"
        sprList0_Sheet1.Columns.Get(9).Width = 30.0!
        sprList0_Sheet1.Columns.Get(10).Tag = "건강보험2"
        sprList0_Sheet1.Columns.Get(10).Width = 30.0!
        sprList0_Sheet1.Columns.Get(11).Tag = "의료급여2"
        sprList0_Sheet1.Columns.Get(11).Width = 30.0!
        sprList0_Sheet1.Columns.Get(12).Tag = "자보2"
        sprList0_Sheet1.Columns.Get(12).Width = 30.0!
        sprList0_Sheet1.Columns.Get(13).Tag = "보훈2"
        sprList0_Sheet1.Columns.Get(13).Width = 30.0!
        sprList0_Sheet1.Columns.Get(14).Tag = "산재2"
        sprList0_Sheet1.Columns.Get(14).Width = 30.0!
        sprList0_Sheet1.Columns.Get(15).Tag = "기타2"
        sprList0_Sheet1.Columns.Get(15).Width = 30.0!
        sprList0_Sheet1.Columns.Get(16).Tag = "건강보험3"
        sprList0_Sheet1.Columns.Get(16).Width = 30.0!
        sprList0_Sheet1.Columns.Get(17).Tag = "의료급여3"
        sprList0_Sheet1.Columns.Get(17).Width = 30.0!
        sprList0_Sheet1.Columns.Get(18).Tag = "자보3"
        sprList0_Sheet1.Columns.Get(18).Width = 30.0!
        sprList0_Sheet1.Columns.Get(19).Tag = "보훈3"
        sprList0_Sheet1.Columns.Get(19).Width = 30.0!
        sprList0_Sheet1.Columns.Get(20).Tag = "산재3"
        sprList0_Sheet1.Columns.Get(20).Width = 30.0!
        sprList0_Sheet1.Columns.Get(21).Tag = "기타3"
        sprList0_Sheet1.Columns.Get(21).Width = 30.0!
        sprList0_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList0_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        sprList0_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        sprList0_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList0_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList0_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        sprList0_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        sprList0_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList0_Sheet1.FrozenRowCount = 2
        sprList0_Sheet1.FrozenTrailingRowCount = 3
        sprList0_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        sprList0_Sheet1.RowHeader.Columns.Default.Resizable = False
        sprList0_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList0_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        sprList0_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        sprList0_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList0_Sheet1.Rows.Get(0).Height = 33.0!
        sprList0_Sheet1.Rows.Get(1).Height = 39.0!
        sprList0_Sheet1.Rows.Get(1).Tag = "startrow"
        sprList0_Sheet1.Rows.Get(2).Height = 21.0!
        sprList0_Sheet1.Rows.Get(3).Height = 21.0!
        sprList0_Sheet1.Rows.Get(3).Tag = "endrow"
        sprList0_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        sprList0_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        sprList0_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        sprList0_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        sprList0_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        sprList0_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        sprList0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.PanelEx4.Controls.Add(Me.PanelEx8)
        Me.PanelEx4.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelEx4.Location = New System.Drawing.Point(945, 0)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(328, 743)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 4
        Me.PanelEx4.Text = "기재일수(월별)"
        '
        'PanelEx8
        '
        Me.PanelEx8.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.PanelEx8.Controls.Add(Me.ipnlBDlist)
        Me.PanelEx8.Controls.Add(Me.lbMonAvrg)
        Me.PanelEx8.Controls.Add(Me.lbMon3)
        Me.PanelEx8.Controls.Add(Me.lbMon2)
        Me.PanelEx8.Controls.Add(Me.lbMon1)
        Me.PanelEx8.Controls.Add(Me.lbSub4)
        Me.PanelEx8.Controls.Add(Me.lbSub3)
        Me.PanelEx8.Controls.Add(Me.lbSUb2)
        Me.PanelEx8.Controls.Add(Me.lbSub1)
        Me.PanelEx8.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx8.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx8.Name = "PanelEx8"
        Me.PanelEx8.Size = New System.Drawing.Size(328, 743)
        Me.PanelEx8.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx8.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx8.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx8.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx8.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx8.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx8.Style.GradientAngle = 90
        Me.PanelEx8.TabIndex = 24
        '
        'ipnlBDlist
        '
        '
        '
        '
        Me.ipnlBDlist.BackgroundStyle.Class = "ItemPanel"
        Me.ipnlBDlist.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ipnlBDlist.ContainerControlProcessDialogKey = True
        Me.ipnlBDlist.DragDropSupport = True
        Me.ipnlBDlist.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ipnlBDlist.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ipnlBDlist.Location = New System.Drawing.Point(16, 683)
        Me.ipnlBDlist.Name = "ipnlBDlist"
        Me.ipnlBDlist.Size = New System.Drawing.Size(27, 41)
        Me.ipnlBDlist.TabIndex = 1
        Me.ipnlBDlist.Text = "ItemPanel1"
        Me.ipnlBDlist.Visible = False
        '
        'lbMonAvrg
        '
        '
        '
        '
        Me.lbMonAvrg.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbMonAvrg.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbMonAvrg.ForeColor = System.Drawing.Color.Black
        Me.lbMonAvrg.Location = New System.Drawing.Point(113, 481)
        Me.lbMonAvrg.Name = "lbMonAvrg"
        Me.lbMonAvrg.Size = New System.Drawing.Size(114, 23)
        Me.lbMonAvrg.TabIndex = 1
        Me.lbMonAvrg.Text = "명"
        Me.lbMonAvrg.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbMon3
        '
        '
        '
        '
        Me.lbMon3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbMon3.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbMon3.ForeColor = System.Drawing.Color.Black
        Me.lbMon3.Location = New System.Drawing.Point(113, 367)
        Me.lbMon3.Name = "lbMon3"
        Me.lbMon3.Size = New System.Drawing.Size(114, 23)
        Me.lbMon3.TabIndex = 1
        Me.lbMon3.Text = "명"
        Me.lbMon3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbMon2
        '
        '
        '
        '
        Me.lbMon2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbMon2.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbMon2.ForeColor = System.Drawing.Color.Black
        Me.lbMon2.Location = New System.Drawing.Point(113, 230)
        Me.lbMon2.Name = "lbMon2"
        Me.lbMon2.Size = New System.Drawing.Size(114, 23)
        Me.lbMon2.TabIndex = 1
        Me.lbMon2.Text = "명"
        Me.lbMon2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbMon1
        '
        '
        '
        '
        Me.lbMon1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbMon1.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbMon1.ForeColor = System.Drawing.Color.Black
        Me.lbMon1.Location = New System.Drawing.Point(113, 91)
        Me.lbMon1.Name = "lbMon1"
        Me.lbMon1.Size = New System.Drawing.Size(114, 23)
        Me.lbMon1.TabIndex = 1
        Me.lbMon1.Text = "명"
        Me.lbMon1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbSub4
        '
        '
        '
        '
        Me.lbSub4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbSub4.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbSub4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbSub4.Location = New System.Drawing.Point(16, 433)
        Me.lbSub4.Name = "lbSub4"
        Me.lbSub4.Size = New System.Drawing.Size(279, 23)
        Me.lbSub4.TabIndex = 0
        Me.lbSub4.Text = "▶ 3개월 평균 재원환자수"
        '
        'lbSub3
        '
        '
        '
        '
        Me.lbSub3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbSub3.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbSub3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbSub3.Location = New System.Drawing.Point(14, 316)
        Me.lbSub3.Name = "lbSub3"
        Me.lbSub3.Size = New System.Drawing.Size(312, 23)
        Me.lbSub3.TabIndex = 0
        Me.lbSub3.Text = "▶ 2018년 1월 기재일수(월별)"
        '
        'lbSUb2
        '
        '
        '
        '
        Me.lbSUb2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbSUb2.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbSUb2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbSUb2.Location = New System.Drawing.Point(14, 179)
        Me.lbSUb2.Name = "lbSUb2"
        Me.lbSUb2.Size = New System.Drawing.Size(312, 23)
        Me.lbSUb2.TabIndex = 0
        Me.lbSUb2.Text = "▶ 2018년 1월 기재일수(월별)"
        '
        'lbSub1
        '
        '
        '
        '
        Me.lbSub1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbSub1.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lbSub1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbSub1.Location = New System.Drawing.Point(14, 42)
        Me.lbSub1.Name = "lbSub1"
        Me.lbSub1.Size = New System.Drawing.Size(312, 23)
        Me.lbSub1.TabIndex = 0
        Me.lbSub1.Text = "▶ 2018년 1월 기재일수(월별)"
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.PanelEx3.Controls.Add(Me.tv)
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx3.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(200, 743)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 0
        Me.PanelEx3.Text = "병동리스트"
        '
        'tv
        '
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tv.Location = New System.Drawing.Point(0, 0)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(200, 743)
        Me.tv.TabIndex = 1
        '
        'FrmBDList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.PanelEx1)
        Me.Name = "FrmBDList"
        Me.Size = New System.Drawing.Size(1273, 762)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx5.ResumeLayout(False)
        Me.PanelEx7.ResumeLayout(False)
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx6.ResumeLayout(False)
        CType(Me.sprList0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx4.ResumeLayout(False)
        Me.PanelEx8.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
