' Stand-in for FarPoint Spread: SheetView, one sheet of an FpSpread. It keeps the cells (value, text,
' tag, colours, font, alignment, spans, lock, cell type), the rows and columns (found by index or
' label), the column header, row header and footer, and the active cell. Rows and columns are added
' and cut by RowCount/ColumnCount, AddRows/RemoveRows; rows are sorted by a column; a DataSource
' (DataTable, DataView, DataSet or list of objects) fills the cells. Text is the value as the cell
' type formats it, and setting Text parses it into the value.
Imports System.ComponentModel

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' SheetView's public members pass their work to Grid and AxisList objects, which hold the real
    ''' storage, and each change ends in Changed, which asks an owning FpSpread to repaint.
    ''' </summary>
    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
        MultiSelect
        ExtendedSelect
    End Enum

    Public Enum NonEmptyItemFlag
        Data = 1
        Style = 2
        Tag = 4
    End Enum

    Public Enum GridLineType
        None
        Flat
    End Enum

    Public Enum GridLines
        None
        Horizontal
        Vertical
        Both
    End Enum

    Public Enum NoteStyle
        Hidden
        PopupNote
        StickyNote
    End Enum

    ''' <summary>A set of style values that a sheet area uses by default, or that a skin gives.</summary>
    Public Class NamedStyle
        Public Property Name As String = ""
        Public Property Parent As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Locked As Boolean
        Public Property CellType As CellType.BaseCellType
        Public Property Border As FarPoint.Win.IBorder
        Public Property Renderer As Object
        Public Property VisualStyles As FarPoint.Win.VisualStyles
        Public Property NoteStyle As NoteStyle
        Public Property NoteIndicatorColor As Color

        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class GridLine
        Public Property Type As GridLineType
        Public Property Color As Color = Color.LightGray
        Public Sub New(type As GridLineType)
            Me.Type = type
        End Sub
    End Class

    Public Class SheetView
        Implements ISupportInitialize, IDisposable

        Friend Owner As FpSpread
        Friend RowList As New AxisList()
        Friend ColumnList As New AxisList()
        Friend BodyGrid, ColumnHeaderGrid, RowHeaderGrid, ColumnFooterGrid, FilterBarGrid As Grid
        Private activeRow, activeColumn As Integer

        Public Sub New()
            Reset()
        End Sub

        Public Property SheetName As String = "Sheet1"
        Public Property Visible As Boolean = True
        Public Property Protect As Boolean = True
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property OperationMode As OperationMode
        Public Property SelectionUnit As Model.SelectionUnit
        Public Property SelectionPolicy As Model.SelectionPolicy
        Public Property GrayAreaBackColor As Color = Color.Gray
        Public Property ActiveSkin As SheetSkin
        Public Property FrozenRowCount As Integer
        Public Property FrozenTrailingRowCount As Integer
        Public Property AllowNoteEdit As Boolean
        Public Property MinZoomFactor As Single = 0.1F
        Public Property HorizontalGridLine As New GridLine(GridLineType.Flat)
        Public Property VerticalGridLine As New GridLine(GridLineType.Flat)
        Public Property DataAutoSizeColumns As Boolean = True
        Public Property SheetCornerStyle As New NamedStyle()
        Public Property ColumnFooterSheetCornerStyle As New NamedStyle()
        Public Property FilterBarHeaderStyle As New NamedStyle()
        Public Property PrintInfo As New PrintInfo()
        Public Property Charts As New List(Of Chart.SpreadChart)

        ''' <summary>Puts the sheet back to a new one: three rows and columns, one header row and column, no data.</summary>
        Public Sub Reset()
            For Each a As AxisData In RowList : a.Owner = Nothing : Next
            For Each a As AxisData In ColumnList : a.Owner = Nothing : Next
            RowList.Clear() : ColumnList.Clear()
            BodyGrid = New Grid(Me, RowList, ColumnList)
            ColumnHeaderGrid = New Grid(Me, New AxisList(), ColumnList)
            RowHeaderGrid = New Grid(Me, RowList, New AxisList())
            ColumnFooterGrid = New Grid(Me, New AxisList(), ColumnList)
            FilterBarGrid = New Grid(Me, New AxisList(), ColumnList)
            RowHeaderGrid.DefaultColumn.Size = 40
            For Each header As Grid In {ColumnHeaderGrid, RowHeaderGrid, ColumnFooterGrid}
                header.Style.BackColor = SystemColors.Control
                header.Style.HorizontalAlignment = CellHorizontalAlignment.Center
                header.Style.VerticalAlignment = CellVerticalAlignment.Center
            Next
            RowList.SetCount(3) : ColumnList.SetCount(3)
            ColumnHeaderGrid.RowList.SetCount(1) : RowHeaderGrid.ColumnList.SetCount(1)
            ColumnHeader = New SheetArea(ColumnHeaderGrid)
            RowHeader = New SheetArea(RowHeaderGrid)
            ColumnFooter = New SheetArea(ColumnFooterGrid) With {.Visible = False}
            FilterBar = New SheetArea(FilterBarGrid) With {.Visible = False}
            activeRow = 0 : activeColumn = 0
            Charts.Clear()
            Changed()
        End Sub

        ''' <summary>Lets go of the spread that shows the sheet.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If Owner IsNot Nothing AndAlso Owner.Sheets.Contains(Me) Then Owner.Sheets.Remove(Me)
            Owner = Nothing
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Asks the spread showing this sheet to repaint.</summary>
        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        Friend ReadOnly Property DefaultFont As Font
            Get
                Return If(BodyGrid.Style.Font, If(Owner IsNot Nothing, Owner.Font, Control.DefaultFont))
            End Get
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(BodyGrid)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(BodyGrid)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(BodyGrid)
            End Get
        End Property

        Public Property ColumnHeader As SheetArea
        Public Property RowHeader As SheetArea
        Public Property ColumnFooter As SheetArea
        Public Property FilterBar As SheetArea

        Public Property DefaultStyle As NamedStyle
            Get
                Return BodyGrid.Style
            End Get
            Set(v As NamedStyle)
                If v IsNot Nothing Then BodyGrid.Style = v
            End Set
        End Property

        Public Property ColumnHeaderVisible As Boolean
            Get
                Return ColumnHeader.Visible
            End Get
            Set(v As Boolean)
                ColumnHeader.Visible = v : Changed()
            End Set
        End Property

        Public Property RowHeaderVisible As Boolean
            Get
                Return RowHeader.Visible
            End Get
            Set(v As Boolean)
                RowHeader.Visible = v : Changed()
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(v As Integer)
                RowList.SetCount(v)
                If activeRow >= RowList.Count Then activeRow = Math.Max(0, RowList.Count - 1)
                Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return ColumnList.Count
            End Get
            Set(v As Integer)
                ColumnList.SetCount(v)
                If activeColumn >= ColumnList.Count Then activeColumn = Math.Max(0, ColumnList.Count - 1)
                Changed()
            End Set
        End Property

        Public Property ActiveRowIndex As Integer
            Get
                Return activeRow
            End Get
            Set(v As Integer)
                SetActiveCell(v, activeColumn)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return activeColumn
            End Get
            Set(v As Integer)
                SetActiveCell(activeRow, v)
            End Set
        End Property

        ''' <summary>Makes (row, column) the active cell; an edit under way is finished first.</summary>
        Public Sub SetActiveCell(row As Integer, column As Integer)
            If Owner IsNot Nothing Then Owner.FinishEdit()
            activeRow = Math.Max(0, row) : activeColumn = Math.Max(0, column)
            If Owner IsNot Nothing AndAlso Owner.ActiveSheet Is Me Then Owner.ShowActiveCell()
            Changed()
        End Sub

        ' ---- values and text ----

        Friend Function ValueOf(grid As Grid, r As Integer, c As Integer) As Object
            Dim d As CellData = grid.GetCell(r, c, False)
            If d Is Nothing Then Return Nothing
            If Not String.IsNullOrEmpty(d.Formula) Then Return FormulaEngine.Evaluate(Me, d.Formula, r, c)
            Return d.Value
        End Function

        Friend Function TextOf(grid As Grid, r As Integer, c As Integer) As String
            Dim v As Object = ValueOf(grid, r, c)
            Dim type As CellType.BaseCellType = If(grid.Resolve(r, c).CellType, New CellType.GeneralCellType())
            Return type.Format(v)
        End Function

        Friend Sub SetTextOf(grid As Grid, r As Integer, c As Integer, text As String)
            Dim d As CellData = grid.GetCell(r, c, True)
            If d Is Nothing Then Return
            Dim type As CellType.BaseCellType = If(grid.Resolve(r, c).CellType, New CellType.GeneralCellType())
            d.Value = type.Parse(text) : d.Formula = Nothing
            Changed()
        End Sub

        Public Function GetText(row As Integer, column As Integer) As String
            Return TextOf(BodyGrid, row, column)
        End Function

        Public Sub SetText(row As Integer, column As Integer, value As String)
            SetTextOf(BodyGrid, row, column, value)
        End Sub

        Public Function GetValue(row As Integer, column As Integer) As Object
            Return ValueOf(BodyGrid, row, column)
        End Function

        Public Sub SetValue(row As Integer, column As Integer, value As Object)
            Cells(row, column).Value = value
        End Sub

        Public Sub AddSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            SpanCell(BodyGrid, row, column, rowCount, columnCount)
        End Sub

        Public Sub AddColumnHeaderSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            SpanCell(ColumnHeaderGrid, row, column, rowCount, columnCount)
        End Sub

        Public Sub AddRowHeaderSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            SpanCell(RowHeaderGrid, row, column, rowCount, columnCount)
        End Sub

        Private Sub SpanCell(grid As Grid, row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Dim d As CellData = grid.GetCell(row, column, True)
            If d Is Nothing Then Return
            d.RowSpan = Math.Max(1, rowCount) : d.ColumnSpan = Math.Max(1, columnCount)
            Changed()
        End Sub

        ''' <summary>The first cell after the given one (row by row) whose Tag equals tag; Nothing when none.</summary>
        Public Function GetCellFromTag(startCell As Cell, tag As Object) As Cell
            Dim startRow As Integer = If(startCell Is Nothing, 0, startCell.Row1)
            Dim startColumn As Integer = If(startCell Is Nothing, 0, startCell.Column1 + 1)
            For r As Integer = startRow To RowList.Count - 1
                For c As Integer = If(r = startRow, startColumn, 0) To ColumnList.Count - 1
                    Dim d As CellData = BodyGrid.GetCell(r, c, False)
                    If d IsNot Nothing AndAlso d.Tag IsNot Nothing AndAlso Object.Equals(d.Tag, tag) Then Return Cells(r, c)
                Next
            Next
            Return Nothing
        End Function

        Public Sub SetRowHeight(row As Integer, height As Single)
            Rows(row).Height = height
        End Sub

        ''' <summary>The height that shows every line of the row's cells at their column widths.</summary>
        Public Function GetPreferredRowHeight(row As Integer) As Single
            Dim tallest As Integer = 0
            For c As Integer = 0 To ColumnList.Count - 1
                Dim text As String = GetText(row, c)
                If text = "" Then Continue For
                Dim width As Integer = Math.Max(1, CInt(BodyGrid.ColumnSize(c)) - 4)
                tallest = Math.Max(tallest, TextRenderer.MeasureText(text, If(BodyGrid.Resolve(row, c).Font, DefaultFont), New Size(width, 0), TextFormatFlags.WordBreak).Height)
            Next
            Return Math.Max(BodyGrid.DefaultRow.Size, tallest + 4)
        End Function

        Public Function GetPreferredColumnWidth(column As Integer) As Single
            Return Columns(column).GetPreferredWidth()
        End Function

        ' ---- selection ----

        ''' <summary>Selected blocks as (column, row, column count, row count); a count of -1 runs to the end.</summary>
        Friend Selections As New List(Of Rectangle)

        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Selections.Add(New Rectangle(column, row, columnCount, rowCount)) : Changed()
        End Sub

        Public Function IsSelected(row As Integer, column As Integer) As Boolean
            Return Selections.Any(Function(s) row >= s.Y AndAlso (s.Height < 0 OrElse row < s.Y + s.Height) AndAlso column >= s.X AndAlso (s.Width < 0 OrElse column < s.X + s.Width))
        End Function

        ''' <summary>A copy of the sheet with its own rows, columns, cells and headers.</summary>
        Public Function Clone() As SheetView
            Dim copy As SheetView = CType(MemberwiseClone(), SheetView)
            copy.Owner = Nothing
            copy.RowList = New AxisList() : copy.ColumnList = New AxisList()
            Dim map As New Dictionary(Of AxisData, AxisData)
            Dim copyList = Function(source As AxisList, target As AxisList) As AxisList
                               For Each a As AxisData In source
                                   Dim b As AxisData = a.Copy(target) : map(a) = b : target.Add(b)
                               Next
                               Return target
                           End Function
            copyList(RowList, copy.RowList) : copyList(ColumnList, copy.ColumnList)
            Dim copyGrid = Function(source As Grid, rows As AxisList, columns As AxisList) As Grid
                               Return New Grid(copy, rows, columns) With {.Style = source.Style, .DefaultRow = source.DefaultRow.Copy(Nothing), .DefaultColumn = source.DefaultColumn.Copy(Nothing)}
                           End Function
            copy.BodyGrid = copyGrid(BodyGrid, copy.RowList, copy.ColumnList)
            copy.ColumnHeaderGrid = copyGrid(ColumnHeaderGrid, copyList(ColumnHeaderGrid.RowList, New AxisList()), copy.ColumnList)
            copy.RowHeaderGrid = copyGrid(RowHeaderGrid, copy.RowList, copyList(RowHeaderGrid.ColumnList, New AxisList()))
            copy.ColumnFooterGrid = copyGrid(ColumnFooterGrid, copyList(ColumnFooterGrid.RowList, New AxisList()), copy.ColumnList)
            copy.FilterBarGrid = copyGrid(FilterBarGrid, New AxisList(), copy.ColumnList)
            For Each pair In map.ToList()
                If pair.Key.Cells Is Nothing Then Continue For
                pair.Value.Cells = New Dictionary(Of AxisData, CellData)
                For Each cell In pair.Key.Cells
                    If Not map.ContainsKey(cell.Key) Then Continue For
                    Dim d As CellData = cell.Value.Copy()
                    d.RowAxis = pair.Value : d.ColumnAxis = map(cell.Key)
                    pair.Value.Cells(d.ColumnAxis) = d
                Next
            Next
            copy.ColumnHeader = New SheetArea(copy.ColumnHeaderGrid) With {.Visible = ColumnHeader.Visible}
            copy.RowHeader = New SheetArea(copy.RowHeaderGrid) With {.Visible = RowHeader.Visible}
            copy.ColumnFooter = New SheetArea(copy.ColumnFooterGrid) With {.Visible = ColumnFooter.Visible}
            copy.FilterBar = New SheetArea(copy.FilterBarGrid) With {.Visible = FilterBar.Visible}
            copy.Selections = New List(Of Rectangle)
            copy.Charts = New List(Of Chart.SpreadChart)(Charts)
            Return copy
        End Function

        Friend Shared Function IsEmptyValue(d As CellData) As Boolean
            If d Is Nothing Then Return True
            If Not String.IsNullOrEmpty(d.Formula) Then Return False
            Return d.Value Is Nothing OrElse TypeOf d.Value Is DBNull OrElse (TypeOf d.Value Is String AndAlso CStr(d.Value) = "")
        End Function

        ''' <summary>The highest row that holds a value (or, with Style/Tag flags, a style or tag); -1 when none.</summary>
        Public Function GetLastNonEmptyRow(flags As NonEmptyItemFlag) As Integer
            For r As Integer = RowList.Count - 1 To 0 Step -1
                Dim row As AxisData = RowList(r)
                If row.Cells Is Nothing Then Continue For
                For Each d As CellData In row.Cells.Values
                    If d.ColumnAxis.Owner IsNot ColumnList Then Continue For
                    If (flags And NonEmptyItemFlag.Data) <> 0 AndAlso Not IsEmptyValue(d) Then Return r
                    If (flags And NonEmptyItemFlag.Tag) <> 0 AndAlso d.Tag IsNot Nothing Then Return r
                    If (flags And NonEmptyItemFlag.Style) <> 0 AndAlso (Not d.BackColor.IsEmpty OrElse d.CellType IsNot Nothing) Then Return r
                Next
            Next
            Return -1
        End Function

        Public Function GetLastNonEmptyColumn(flags As NonEmptyItemFlag) As Integer
            Dim last As Integer = -1
            For Each row As AxisData In RowList
                If row.Cells Is Nothing Then Continue For
                For Each d As CellData In row.Cells.Values
                    If d.ColumnAxis.Owner Is ColumnList AndAlso Not IsEmptyValue(d) Then last = Math.Max(last, ColumnList.IndexOfAxis(d.ColumnAxis))
                Next
            Next
            Return last
        End Function

        ''' <summary>Clears values (and with dataOnly False also styles and tags) of a block of cells.</summary>
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            If row < 0 Then row = 0 : rowCount = RowList.Count
            If column < 0 Then column = 0 : columnCount = ColumnList.Count
            For r As Integer = row To Math.Min(RowList.Count, row + rowCount) - 1
                Dim cellsOfRow As Dictionary(Of AxisData, CellData) = RowList(r).Cells
                If cellsOfRow Is Nothing Then Continue For
                For c As Integer = column To Math.Min(ColumnList.Count, column + columnCount) - 1
                    Dim d As CellData = Nothing
                    If Not cellsOfRow.TryGetValue(ColumnList(c), d) Then Continue For
                    If dataOnly Then d.Value = Nothing : d.Formula = Nothing Else cellsOfRow.Remove(ColumnList(c))
                Next
            Next
            Changed()
        End Sub

        ' ---- rows and columns ----

        Public Sub AddRows(row As Integer, count As Integer)
            RowList.InsertNew(row, count) : Changed()
        End Sub

        Public Sub RemoveRows(row As Integer, count As Integer)
            RowList.RemoveSpan(row, count)
            If activeRow >= RowList.Count Then activeRow = Math.Max(0, RowList.Count - 1)
            Changed()
        End Sub

        Public Sub AddColumns(column As Integer, count As Integer)
            ColumnList.InsertNew(column, count) : Changed()
        End Sub

        ''' <summary>Sorts the rows by one column; empty cells go last either way.</summary>
        Public Sub SortRows(column As Integer, ascending As Boolean, showIndicator As Boolean)
            If column < 0 OrElse column >= ColumnList.Count OrElse RowList.Count < 2 Then Return
            If Owner IsNot Nothing Then Owner.FinishEdit()
            Dim keyed = RowList.Select(Function(a, i) New With {.Axis = a, .Value = ValueOf(BodyGrid, i, column)}).ToList()
            Dim filled = keyed.Where(Function(k) Not IsEmptyValue(New CellData With {.Value = k.Value})).ToList()
            Dim comparer As New ValueComparer()
            Dim sorted = If(ascending, filled.OrderBy(Function(k) k.Value, comparer), filled.OrderByDescending(Function(k) k.Value, comparer)).ToList()
            sorted.AddRange(keyed.Where(Function(k) IsEmptyValue(New CellData With {.Value = k.Value})))
            RowList.Reorder(sorted.Select(Function(k) k.Axis), 0)
            For i As Integer = 0 To ColumnList.Count - 1
                ColumnList(i).SortIndicator = If(i = column AndAlso showIndicator, If(ascending, Model.SortIndicator.Ascending, Model.SortIndicator.Descending), Model.SortIndicator.None)
            Next
            Changed()
        End Sub

        ''' <summary>Sorts by the column, ascending first and reversing on each further call for the same column.</summary>
        Public Sub AutoSortColumn(column As Integer)
            If column < 0 OrElse column >= ColumnList.Count Then Return
            AutoSortColumn(column, ColumnList(column).SortIndicator <> Model.SortIndicator.Ascending)
        End Sub

        Public Sub AutoSortColumn(column As Integer, ascending As Boolean)
            SortRows(column, ascending, True)
        End Sub

        ''' <summary>Orders numbers by value, dates by time and everything else as text.</summary>
        Private Class ValueComparer
            Implements IComparer(Of Object)
            Public Function Compare(x As Object, y As Object) As Integer Implements IComparer(Of Object).Compare
                If TypeOf x Is Date AndAlso TypeOf y Is Date Then Return Date.Compare(CDate(x), CDate(y))
                If Not TypeOf x Is String AndAlso Not TypeOf y Is String AndAlso IsNumeric(x) AndAlso IsNumeric(y) Then Return CDbl(x).CompareTo(CDbl(y))
                Return String.Compare(CStr(x), CStr(y), StringComparison.CurrentCulture)
            End Function
        End Class

        ' ---- data binding ----

        Private boundSource As Object

        ''' <summary>Fills the sheet from a DataTable, DataView, DataSet (its first table) or a list of objects:
        ''' one row per record; columns bound by DataField, or one per field (labelled with its name) when none is bound.</summary>
        Public Property DataSource As Object
            Get
                Return boundSource
            End Get
            Set(v As Object)
                ' This stub copies the source's values into the cells once, so later changes to
                ' the source do not show on the sheet and edits to cells do not reach the source,
                ' unlike FarPoint Spread, whose bound sheets stay linked to their data source.
                boundSource = v
                If v Is Nothing Then RowCount = 0 : Return
                If TypeOf v Is DataSet Then v = CType(v, DataSet).Tables(0)
                If TypeOf v Is DataTable Then v = CType(v, DataTable).DefaultView
                Dim records As New List(Of Object)
                For Each item As Object In CType(v, IEnumerable)
                    records.Add(item)
                Next
                Dim fields As PropertyDescriptorCollection
                If TypeOf v Is ITypedList Then
                    fields = CType(v, ITypedList).GetItemProperties(Nothing)
                ElseIf records.Count > 0 Then
                    fields = TypeDescriptor.GetProperties(records(0))
                Else
                    fields = New PropertyDescriptorCollection(Nothing)
                End If
                If Not ColumnList.Any(Function(a) Not String.IsNullOrEmpty(a.DataField)) Then
                    ColumnCount = fields.Count
                    For i As Integer = 0 To fields.Count - 1
                        Columns(i).DataField = fields(i).Name
                        Columns(i).Label = fields(i).Name
                    Next
                End If
                RowCount = records.Count
                For c As Integer = 0 To ColumnList.Count - 1
                    Dim field As PropertyDescriptor = If(String.IsNullOrEmpty(ColumnList(c).DataField), Nothing, fields.Find(ColumnList(c).DataField, True))
                    If field Is Nothing Then Continue For
                    For r As Integer = 0 To records.Count - 1
                        Dim value As Object = field.GetValue(records(r))
                        BodyGrid.GetCell(r, c, True).Value = If(TypeOf value Is DBNull, Nothing, value)
                    Next
                Next
                Changed()
            End Set
        End Property

    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SelectionPolicy
        [Single]
        Range
        MultiRange
    End Enum

    Public Enum SelectionUnit
        Cell
        Row
        Column
    End Enum

    Public Enum SortIndicator
        None
        Ascending
        Descending
    End Enum

End Namespace
