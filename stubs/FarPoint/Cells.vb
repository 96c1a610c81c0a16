' Stand-in for FarPoint Spread: the views through which the screens reach a sheet's cells, rows and
' columns (Cells(r, c), Cells(r1, c1, r2, c2), Columns("label"), Rows(i) ...). A view reads the
' top-left item of its range and writes every item of it; the data stays in the sheet.

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum

    ''' <summary>A cell or a block of cells of one area of a sheet.</summary>
    Public Class Cell
        Friend ReadOnly Grid As Grid
        Friend ReadOnly Row1, Column1, Row2, Column2 As Integer

        Friend Sub New(grid As Grid, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.Grid = grid : Row1 = r1 : Column1 = c1 : Row2 = r2 : Column2 = c2
        End Sub

        Private ReadOnly Property Data As CellData
            Get
                Return Grid.GetCell(Row1, Column1, False)
            End Get
        End Property

        Private Sub Apply(action As Action(Of CellData))
            Grid.ForEachCell(Row1, Column1, Row2, Column2, action)
        End Sub

        Public ReadOnly Property Row As Row
            Get
                Return New Row(Grid, Row1, Row1)
            End Get
        End Property

        Public ReadOnly Property Column As Column
            Get
                Return New Column(Grid, Column1, Column1)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return Grid.Sheet.ValueOf(Grid, Row1, Column1)
            End Get
            Set(v As Object)
                Apply(Sub(d) d.Value = v)
            End Set
        End Property

        ''' <summary>The value as the cell's type shows it; setting it parses the text into the value.</summary>
        Public Property Text As String
            Get
                Return Grid.Sheet.TextOf(Grid, Row1, Column1)
            End Get
            Set(v As String)
                For r As Integer = Row1 To Row2
                    For c As Integer = Column1 To Column2
                        Grid.Sheet.SetTextOf(Grid, r, c, v)
                    Next
                Next
            End Set
        End Property

        Public Property Formula As String
            Get
                Return If(Data?.Formula, "")
            End Get
            Set(v As String)
                Apply(Sub(d) d.Formula = v)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return Data?.Tag
            End Get
            Set(v As Object)
                Apply(Sub(d) d.Tag = v)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return If(Data Is Nothing, Color.Empty, Data.BackColor)
            End Get
            Set(v As Color)
                Apply(Sub(d) d.BackColor = v)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return If(Data Is Nothing, Color.Empty, Data.ForeColor)
            End Get
            Set(v As Color)
                Apply(Sub(d) d.ForeColor = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return Grid.Resolve(Row1, Column1).Font
            End Get
            Set(v As Font)
                Apply(Sub(d) d.Font = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Grid.Resolve(Row1, Column1).HorizontalAlignment
            End Get
            Set(v As CellHorizontalAlignment)
                Apply(Sub(d) d.HorizontalAlignment = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Grid.Resolve(Row1, Column1).VerticalAlignment
            End Get
            Set(v As CellVerticalAlignment)
                Apply(Sub(d) d.VerticalAlignment = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return Grid.Resolve(Row1, Column1).Locked.GetValueOrDefault()
            End Get
            Set(v As Boolean)
                Apply(Sub(d) d.Locked = v)
            End Set
        End Property

        Public Property CellType As CellType.BaseCellType
            Get
                Return Grid.Resolve(Row1, Column1).CellType
            End Get
            Set(v As CellType.BaseCellType)
                Apply(Sub(d) d.CellType = v)
            End Set
        End Property

        Public Property Border As FarPoint.Win.IBorder
            Get
                Return Data?.Border
            End Get
            Set(v As FarPoint.Win.IBorder)
                Apply(Sub(d) d.Border = v)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Return If(Data Is Nothing, 1, Data.RowSpan)
            End Get
            Set(v As Integer)
                Apply(Sub(d) d.RowSpan = Math.Max(1, v))
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Return If(Data Is Nothing, 1, Data.ColumnSpan)
            End Get
            Set(v As Integer)
                Apply(Sub(d) d.ColumnSpan = Math.Max(1, v))
            End Set
        End Property
    End Class

    Public Class Cells
        Friend ReadOnly Grid As Grid
        Friend Sub New(grid As Grid)
            Me.Grid = grid
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(Grid, row, column, row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(Grid, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function

        Public Function [Get](row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Return Item(row, column, row2, column2)
        End Function
    End Class

    ''' <summary>A row or column (or a run of them) of one area; settings apply to every one of the run.</summary>
    Public MustInherit Class AxisView
        Friend ReadOnly Grid As Grid
        Friend ReadOnly First, Last As Integer
        Friend ReadOnly Template As AxisData

        Friend Sub New(grid As Grid, first As Integer, last As Integer, template As AxisData)
            Me.Grid = grid : Me.First = first : Me.Last = last : Me.Template = template
        End Sub

        Friend MustOverride ReadOnly Property List As AxisList

        Friend ReadOnly Property Data As AxisData
            Get
                If Template IsNot Nothing Then Return Template
                If First < 0 OrElse First >= List.Count Then Return New AxisData()
                Return List(First)
            End Get
        End Property

        Friend Sub Apply(action As Action(Of AxisData))
            If Template IsNot Nothing Then
                action(Template)
            Else
                For i As Integer = Math.Max(0, First) To Math.Min(Last, List.Count - 1)
                    action(List(i))
                Next
            End If
            Grid.Sheet.Changed()
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return First
            End Get
        End Property

        Public Property Label As String
            Get
                Return If(Data.Label, "")
            End Get
            Set(v As String)
                Apply(Sub(a) a.Label = v)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Data.Visible
            End Get
            Set(v As Boolean)
                Apply(Sub(a) a.Visible = v)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return Data.Tag
            End Get
            Set(v As Object)
                Apply(Sub(a) a.Tag = v)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return Data.BackColor
            End Get
            Set(v As Color)
                Apply(Sub(a) a.BackColor = v)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Data.ForeColor
            End Get
            Set(v As Color)
                Apply(Sub(a) a.ForeColor = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return Data.Font
            End Get
            Set(v As Font)
                Apply(Sub(a) a.Font = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Data.HorizontalAlignment
            End Get
            Set(v As CellHorizontalAlignment)
                Apply(Sub(a) a.HorizontalAlignment = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Data.VerticalAlignment
            End Get
            Set(v As CellVerticalAlignment)
                Apply(Sub(a) a.VerticalAlignment = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return Data.Locked.GetValueOrDefault(Grid.Style.Locked)
            End Get
            Set(v As Boolean)
                Apply(Sub(a) a.Locked = v)
            End Set
        End Property

        Public Property CellType As CellType.BaseCellType
            Get
                Return Data.CellType
            End Get
            Set(v As CellType.BaseCellType)
                Apply(Sub(a) a.CellType = v)
            End Set
        End Property

        Public Property Border As FarPoint.Win.IBorder
            Get
                Return Data.Border
            End Get
            Set(v As FarPoint.Win.IBorder)
                Apply(Sub(a) a.Border = v)
            End Set
        End Property

        Public Property Resizable As Boolean
            Get
                Return Data.Resizable
            End Get
            Set(v As Boolean)
                Apply(Sub(a) a.Resizable = v)
            End Set
        End Property

        Public Property VisualStyles As FarPoint.Win.VisualStyles
            Get
                Return Data.VisualStyles
            End Get
            Set(v As FarPoint.Win.VisualStyles)
                Apply(Sub(a) a.VisualStyles = v)
            End Set
        End Property
    End Class

    Public Class Column
        Inherits AxisView
        Friend Sub New(grid As Grid, first As Integer, last As Integer, Optional template As AxisData = Nothing)
            MyBase.New(grid, first, last, template)
        End Sub

        Friend Overrides ReadOnly Property List As AxisList
            Get
                Return Grid.ColumnList
            End Get
        End Property

        Public Property Width As Single
            Get
                If Template IsNot Nothing Then Return Template.Size
                Return If(First >= 0 AndAlso First < List.Count, Grid.ColumnSize(First), 0)
            End Get
            Set(v As Single)
                Apply(Sub(a) a.Size = v)
            End Set
        End Property

        ''' <summary>The column's header text: the header cell that reaches the bottom header row (itself or spanning
        ''' down to it) when it holds text, else the label given.</summary>
        Public Shadows Property Label As String
            Get
                Dim header As Grid = Grid.Sheet.ColumnHeaderGrid
                Dim last As Integer = header.RowList.Count - 1
                If Template Is Nothing AndAlso header.ColumnList Is List Then
                    For r As Integer = last To 0 Step -1
                        Dim cell As CellData = header.GetCell(r, First, False)
                        If cell IsNot Nothing AndAlso r + cell.RowSpan - 1 >= last AndAlso cell.Value IsNot Nothing AndAlso CStr(cell.Value) <> "" Then Return CStr(cell.Value)
                    Next
                End If
                Return MyBase.Label
            End Get
            Set(v As String)
                MyBase.Label = v
                Dim header As Grid = Grid.Sheet.ColumnHeaderGrid
                If Template Is Nothing AndAlso header.ColumnList Is List AndAlso header.RowList.Count > 0 Then
                    header.ForEachCell(header.RowList.Count - 1, First, header.RowList.Count - 1, Last, Sub(d) d.Value = v)
                End If
            End Set
        End Property

        Public Property DataField As String
            Get
                Return If(Data.DataField, "")
            End Get
            Set(v As String)
                Apply(Sub(a) a.DataField = v)
            End Set
        End Property

        Public Property SortIndicator As Model.SortIndicator
            Get
                Return Data.SortIndicator
            End Get
            Set(v As Model.SortIndicator)
                Apply(Sub(a) a.SortIndicator = v)
            End Set
        End Property

        Public Property AllowAutoSort As Boolean
            Get
                Return Data.AllowAutoSort
            End Get
            Set(v As Boolean)
                Apply(Sub(a) a.AllowAutoSort = v)
            End Set
        End Property

        Public Property LockBackColor As Color
            Get
                Return Data.LockBackColor
            End Get
            Set(v As Color)
                Apply(Sub(a) a.LockBackColor = v)
            End Set
        End Property

        ''' <summary>The width that fits the widest text of the column (cells and header).</summary>
        Public Function GetPreferredWidth() As Single
            Dim sheet As SheetView = Grid.Sheet
            Dim widest As Integer = 0
            For Each area As Grid In {sheet.BodyGrid, sheet.ColumnHeaderGrid}
                For r As Integer = 0 To area.RowList.Count - 1
                    If area.RowList(r).Cells Is Nothing Then Continue For
                    ' a cell spanning several columns (a group's header) is no measure of its first one
                    Dim own As CellData = area.GetCell(r, First, False)
                    If own IsNot Nothing AndAlso own.ColumnSpan > 1 Then Continue For
                    Dim text As String = sheet.TextOf(area, r, First)
                    If text <> "" Then widest = Math.Max(widest, TextRenderer.MeasureText(text, If(area.Resolve(r, First).Font, sheet.DefaultFont)).Width)
                Next
            Next
            Return widest + 6
        End Function
    End Class

    Public Class Row
        Inherits AxisView
        Friend Sub New(grid As Grid, first As Integer, last As Integer, Optional template As AxisData = Nothing)
            MyBase.New(grid, first, last, template)
        End Sub

        Friend Overrides ReadOnly Property List As AxisList
            Get
                Return Grid.RowList
            End Get
        End Property

        Public Property Height As Single
            Get
                If Template IsNot Nothing Then Return Template.Size
                Return If(First >= 0 AndAlso First < List.Count, Grid.RowSize(First), 0)
            End Get
            Set(v As Single)
                Apply(Sub(a) a.Size = v)
            End Set
        End Property
    End Class

    Public Class Columns
        Friend ReadOnly Grid As Grid
        Friend Sub New(grid As Grid)
            Me.Grid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(Grid, index, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(first As Integer, last As Integer) As Column
            Get
                Return New Column(Grid, first, last)
            End Get
        End Property

        ''' <summary>The column whose label (header text) is the given one, or Nothing.</summary>
        Default Public ReadOnly Property Item(label As String) As Column
            Get
                For i As Integer = 0 To Grid.ColumnList.Count - 1
                    If CStr(New Column(Grid, i, i).Tag & "") = label Then Return New Column(Grid, i, i)
                Next
                For i As Integer = 0 To Grid.ColumnList.Count - 1
                    If New Column(Grid, i, i).Label = label Then Return New Column(Grid, i, i)
                Next
                Return Nothing
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Grid.ColumnList.Count
            End Get
        End Property

        Public ReadOnly Property [Default] As Column
            Get
                Return New Column(Grid, -1, -1, Grid.DefaultColumn)
            End Get
        End Property
    End Class

    Public Class Rows
        Implements IEnumerable(Of Row)
        Friend ReadOnly Grid As Grid

        Public Function GetEnumerator() As IEnumerator(Of Row) Implements IEnumerable(Of Row).GetEnumerator
            Return Enumerable.Range(0, Grid.RowList.Count).Select(Function(i) New Row(Grid, i, i)).GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Friend Sub New(grid As Grid)
            Me.Grid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(Grid, index, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(first As Integer, last As Integer) As Row
            Get
                Return New Row(Grid, first, last)
            End Get
        End Property

        ''' <summary>The row whose label is the given one, or Nothing.</summary>
        Default Public ReadOnly Property Item(label As String) As Row
            Get
                For r As Integer = 0 To Grid.RowList.Count - 1
                    If CStr(New Row(Grid, r, r).Tag & "") = label Then Return New Row(Grid, r, r)
                Next
                Dim i As Integer = Grid.FindLabel(Grid.RowList, label)
                Return If(i < 0, Nothing, New Row(Grid, i, i))
            End Get
        End Property

        Public Function [Get](index As Integer) As Row
            Return Item(index)
        End Function

        Public Property Count As Integer
            Get
                Return Grid.RowList.Count
            End Get
            Set(v As Integer)
                Grid.RowList.SetCount(v) : Grid.Sheet.Changed()
            End Set
        End Property

        Public ReadOnly Property [Default] As Row
            Get
                Return New Row(Grid, -1, -1, Grid.DefaultRow)
            End Get
        End Property

        Public Sub Clear()
            Grid.Sheet.RowCount = 0
        End Sub
    End Class

    ''' <summary>A header or footer area of a sheet: its own cells, rows or columns, and default style.</summary>
    Public Class SheetArea
        Friend ReadOnly Grid As Grid
        Friend Sub New(grid As Grid)
            Me.Grid = grid
        End Sub

        Public Property Visible As Boolean = True

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Grid)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Grid)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Grid)
            End Get
        End Property

        Public Property DefaultStyle As NamedStyle
            Get
                Return Grid.Style
            End Get
            Set(v As NamedStyle)
                If v IsNot Nothing Then Grid.Style = v
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return Grid.RowList.Count
            End Get
            Set(v As Integer)
                Grid.RowList.SetCount(v) : Grid.Sheet.Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Grid.ColumnList.Count
            End Get
            Set(v As Integer)
                Grid.ColumnList.SetCount(v) : Grid.Sheet.Changed()
            End Set
        End Property
    End Class

End Namespace
