' Stand-in for FarPoint Spread: FpSpread, the grid control. It holds SheetViews, draws the active one
' (column header, row header, cells with their colours, fonts, borders, spans and cell types, and its
' charts), scrolls it, shows a tab per sheet when there are several, and lets the user move the
' active cell, resize columns and edit a cell in an editor placed over it. It raises CellClick and
' CellDoubleClick with the row and column under the mouse, LeaveCell, EditChange, Change,
' EditModeOff, ComboCloseUp, ButtonClicked, DialogKey (keys that end an edit), ActiveSheetChanged,
' LeftChange and ColumnWidthChanged, besides the Control events.
Imports System.ComponentModel

Namespace FarPoint.Win.Spread

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum TabStripPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum TabStripButtonPolicy
        AsNeeded
        Always
        Never
        HideScrollButtons
    End Enum

    Public Enum VerticalPosition
        Nearest
        Top
        Center
        Bottom
    End Enum

    Public Enum HorizontalPosition
        Nearest
        Left
        Center
        Right
    End Enum

    <Flags>
    Public Enum ButtonDrawModes
        Always = 0
        CurrentCell = 1
        CurrentRow = 2
        CurrentColumn = 4
    End Enum

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SheetView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
        Public Property Cancel As Boolean
        Public Sub New(view As SheetView, row As Integer, column As Integer, x As Integer, y As Integer, button As MouseButtons, columnHeader As Boolean, rowHeader As Boolean)
            Me.View = view : Me.Row = row : Me.Column = column : Me.X = x : Me.Y = y
            Me.Button = button : Me.ColumnHeader = columnHeader : Me.RowHeader = rowHeader
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SheetView
        Public ReadOnly Property EditingControl As Control
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(view As SheetView, editingControl As Control, row As Integer, column As Integer)
            Me.View = view : Me.EditingControl = editingControl : Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class DialogKeyEventArgs
        Inherits KeyEventArgs
        Public Sub New(keyData As Keys)
            MyBase.New(keyData)
        End Sub
    End Class

    Public Class LeaveCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SheetView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Public Property Cancel As Boolean
        Public Sub New(view As SheetView, row As Integer, column As Integer, newRow As Integer, newColumn As Integer)
            Me.View = view : Me.Row = row : Me.Column = column : Me.NewRow = newRow : Me.NewColumn = newColumn
        End Sub
    End Class

    Public Class ChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property View As SheetView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(view As SheetView, row As Integer, column As Integer)
            Me.View = view : Me.Row = row : Me.Column = column
        End Sub
    End Class

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly owner As FpSpread
        Friend Sub New(owner As FpSpread)
            Me.owner = owner
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each sheet As SheetView In sheets
                Add(sheet)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As SheetView
            Get
                Return Me.FirstOrDefault(Function(s) s.SheetName = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            item.Owner = owner
            MyBase.InsertItem(index, item)
            owner.SheetChanged(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            owner.SheetChanged(Nothing)
        End Sub
    End Class

    Public Class NamedStyleCollection
        Inherits List(Of NamedStyle)
    End Class

    Partial Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private Const TabStripHeight As Integer = 20
        Private ReadOnly vertical As New FpScrollBar(True)
        Private ReadOnly horizontal As New FpScrollBar(False)
        Private sheetIndex As Integer
        Private topRow, leftColumn As Integer
        Private paintRequested As Boolean
        Private editor As Control
        Private editSheet As SheetView
        Private editRow, editColumn As Integer
        Private editStartText As String
        Private resizeColumn As Integer = -1
        Private resizeStartX As Integer
        Private resizeStartWidth As Single
        Private anchorRow, anchorColumn As Integer

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event EditChange As EventHandler(Of EditorNotifyEventArgs)
        Public Event EditModeOff As EventHandler
        Public Event ComboCloseUp As EventHandler(Of EditorNotifyEventArgs)
        Public Event ButtonClicked As EventHandler(Of EditorNotifyEventArgs)
        Public Event LeaveCell As EventHandler(Of LeaveCellEventArgs)
        Public Event Change As EventHandler(Of ChangeEventArgs)
        Public Event DialogKey As EventHandler(Of DialogKeyEventArgs)
        Public Event ActiveSheetChanged As EventHandler
        Public Event LeftChange As EventHandler
        Public Event ColumnWidthChanged As EventHandler
        Public Event PrintPreviewShowing As EventHandler(Of PrintPreviewShowingEventArgs)

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = SystemColors.Window
            Controls.Add(vertical) : Controls.Add(horizontal)
            AddHandler vertical.Bar.ValueChanged, Sub() ScrollTo(vertical.Bar.Value, leftColumn)
            AddHandler horizontal.Bar.ValueChanged, Sub() ScrollTo(topRow, horizontal.Bar.Value)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            SheetChanged(Nothing)
        End Sub

        Public ReadOnly Property HorizontalScrollBar As FpScrollBar
            Get
                Return horizontal
            End Get
        End Property

        Public ReadOnly Property VerticalScrollBar As FpScrollBar
            Get
                Return vertical
            End Get
        End Property

        ' ---- settings the screens give (the policies and tab-strip policy act; the rest only style) ----
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
        Public Property Skin As SpreadSkin
        Public Property FocusRenderer As Object
        Public Property BorderStyle As BorderStyle = BorderStyle.Fixed3D
        Public Property AllowCellOverflow As Boolean
        Public Property AllowUserFormulas As Boolean
        Public Property EditModeReplace As Boolean
        Public Property TabStripInsertTab As Boolean = True
        Public Property TabStripPolicy As TabStripPolicy
        Public Property TabStrip As New SheetTabStrip()
        Public Property TabStripRatio As Double = 0.5
        Public Property ButtonDrawMode As ButtonDrawModes
        Public Property PaintSelectionBorder As Boolean = True
        Public Property PaintSelectionHeader As Boolean = True
        Public Property PaintActiveCellInSelection As Boolean
        Public Property ClipboardOptions As Integer
        Public Property NamedStyles As New NamedStyleCollection()

        Public ReadOnly Property Sheets As SheetViewCollection

        Public Property ActiveSheetIndex As Integer
            Get
                If Sheets.Count = 0 Then Return -1
                ' A hidden sheet gives way to the next visible one (else the last visible one).
                Dim i As Integer = Math.Min(sheetIndex, Sheets.Count - 1)
                If Sheets(i).Visible Then Return i
                Dim visible = Enumerable.Range(0, Sheets.Count).Where(Function(k) Sheets(k).Visible).ToList()
                Return If(visible.Count = 0, i, If(visible.Any(Function(k) k > i), visible.First(Function(k) k > i), visible.Last()))
            End Get
            Set(v As Integer)
                If v = sheetIndex OrElse v < 0 OrElse v >= Sheets.Count Then sheetIndex = Math.Max(0, v) : Return
                FinishEdit()
                sheetIndex = v : topRow = 0 : leftColumn = 0
                Invalidate()
                RaiseEvent ActiveSheetChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveSheet As SheetView
            Get
                Return If(Sheets.Count = 0, Nothing, Sheets(ActiveSheetIndex))
            End Get
            Set(v As SheetView)
                If Sheets.Contains(v) Then ActiveSheetIndex = Sheets.IndexOf(v)
            End Set
        End Property

        Friend Sub SheetChanged(sheet As SheetView)
            If sheet IsNot Nothing AndAlso sheet IsNot ActiveSheet Then Return
            If paintRequested Then Return
            paintRequested = True
            Invalidate()
        End Sub

        ' ---- layout ----

        ''' <summary>A row or column as placed on the screen or page.</summary>
        Friend Structure Band
            Friend Index, Start, Size As Integer
            Friend Sub New(index As Integer, start As Integer, size As Integer)
                Me.Index = index : Me.Start = start : Me.Size = size
            End Sub
        End Structure

        ''' <summary>The visible rows (or columns) of a list from index first, placed from start until limit.</summary>
        Friend Shared Function Bands(grid As Grid, rows As Boolean, first As Integer, start As Integer, limit As Integer) As List(Of Band)
            Dim result As New List(Of Band)
            Dim list As AxisList = If(rows, grid.RowList, grid.ColumnList)
            Dim position As Integer = start
            For i As Integer = Math.Max(0, first) To list.Count - 1
                If position >= limit Then Exit For
                If Not list(i).Visible Then Continue For
                Dim size As Integer = CInt(If(rows, grid.RowSize(i), grid.ColumnSize(i)))
                If size <= 0 Then Continue For
                result.Add(New Band(i, position, size))
                position += size
            Next
            Return result
        End Function

        Friend Shared Function HeaderHeight(sheet As SheetView) As Integer
            If Not sheet.ColumnHeader.Visible Then Return 0
            Return Bands(sheet.ColumnHeaderGrid, True, 0, 0, Integer.MaxValue).Sum(Function(b) b.Size)
        End Function

        Friend Shared Function HeaderWidth(sheet As SheetView) As Integer
            If Not sheet.RowHeader.Visible Then Return 0
            Return Bands(sheet.RowHeaderGrid, False, 0, 0, Integer.MaxValue).Sum(Function(b) b.Size)
        End Function

        Private ReadOnly Property ShowsTabs As Boolean
            Get
                Return TabStripPolicy = TabStripPolicy.Always OrElse (TabStripPolicy = TabStripPolicy.AsNeeded AndAlso Sheets.Count > 1)
            End Get
        End Property

        ''' <summary>The part of the control left for the sheet (without scroll bars and tab strip).</summary>
        Private Function SheetArea() As Rectangle
            Dim r As Rectangle = ClientRectangle
            If ShowsTabs Then r.Height -= TabStripHeight
            If vertical.Visible Then r.Width -= vertical.Width
            If horizontal.Visible Then r.Height -= horizontal.Height
            Return r
        End Function

        Private Function Fits(grid As Grid, rows As Boolean, space As Integer) As Boolean
            Dim list As AxisList = If(rows, grid.RowList, grid.ColumnList)
            Dim total As Integer = 0
            For i As Integer = 0 To list.Count - 1
                If list(i).Visible Then total += CInt(If(rows, grid.RowSize(i), grid.ColumnSize(i)))
                If total > space Then Return False
            Next
            Return True
        End Function

        Private Sub UpdateScrollBars(sheet As SheetView)
            Dim client As Rectangle = ClientRectangle
            Dim bottom As Integer = client.Height - If(ShowsTabs, TabStripHeight, 0)
            Dim showV As Boolean = VerticalScrollBarPolicy = ScrollBarPolicy.Always OrElse (VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso Not Fits(sheet.BodyGrid, True, bottom - HeaderHeight(sheet) - horizontal.Height))
            Dim showH As Boolean = HorizontalScrollBarPolicy = ScrollBarPolicy.Always OrElse (HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso Not Fits(sheet.BodyGrid, False, client.Width - HeaderWidth(sheet) - If(showV, vertical.Width, 0)))
            vertical.Bounds = New Rectangle(client.Width - vertical.Width, 0, vertical.Width, bottom - If(showH, horizontal.Height, 0))
            horizontal.Bounds = New Rectangle(0, bottom - horizontal.Height, client.Width - If(showV, vertical.Width, 0), horizontal.Height)
            vertical.Bar.Maximum = Math.Max(0, sheet.RowCount - 1) : vertical.Bar.LargeChange = 10
            horizontal.Bar.Maximum = Math.Max(0, sheet.ColumnCount - 1) : horizontal.Bar.LargeChange = 1
            If vertical.Bar.Value <> Math.Min(topRow, vertical.Bar.Maximum) Then vertical.Bar.Value = Math.Min(topRow, vertical.Bar.Maximum)
            If horizontal.Bar.Value <> Math.Min(leftColumn, horizontal.Bar.Maximum) Then horizontal.Bar.Value = Math.Min(leftColumn, horizontal.Bar.Maximum)
            If vertical.Visible <> showV Then vertical.Visible = showV
            If horizontal.Visible <> showH Then horizontal.Visible = showH
        End Sub

        Private Sub ScrollTo(row As Integer, column As Integer)
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return
            row = Math.Max(0, Math.Min(row, sheet.RowCount - 1)) : column = Math.Max(0, Math.Min(column, sheet.ColumnCount - 1))
            If row = topRow AndAlso column = leftColumn Then Return
            If editor IsNot Nothing Then FinishEdit()
            Dim leftMoved As Boolean = column <> leftColumn
            topRow = row : leftColumn = column
            Invalidate()
            If leftMoved Then RaiseEvent LeftChange(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The screen rectangle of a body cell (with its span), or Empty when it is not in view.</summary>
        Friend Function CellBounds(sheet As SheetView, row As Integer, column As Integer) As Rectangle
            Dim area As Rectangle = SheetArea()
            Dim rows As List(Of Band) = Bands(sheet.BodyGrid, True, topRow, area.Top + HeaderHeight(sheet), area.Bottom)
            Dim cols As List(Of Band) = Bands(sheet.BodyGrid, False, leftColumn, area.Left + HeaderWidth(sheet), area.Right)
            Dim rb = rows.Where(Function(b) b.Index = row).ToList(), cb = cols.Where(Function(b) b.Index = column).ToList()
            If rb.Count = 0 OrElse cb.Count = 0 Then Return Rectangle.Empty
            Dim d As CellData = sheet.BodyGrid.GetCell(row, column, False)
            Dim rowSpan As Integer = If(d Is Nothing, 1, d.RowSpan), columnSpan As Integer = If(d Is Nothing, 1, d.ColumnSpan)
            Dim bottom As Integer = rows.Where(Function(b) b.Index < row + rowSpan).Max(Function(b) b.Start + b.Size)
            Dim right As Integer = cols.Where(Function(b) b.Index < column + columnSpan).Max(Function(b) b.Start + b.Size)
            Return Rectangle.FromLTRB(cb(0).Start, rb(0).Start, right, bottom)
        End Function

        Public Sub ShowActiveCell(verticalPosition As VerticalPosition, horizontalPosition As HorizontalPosition)
            ' Both position arguments are ignored here. The stub only scrolls far enough to bring
            ' the active cell into view, whereas Spread places the active cell at the requested
            ' position, such as Top or Center.
            ShowActiveCell()
        End Sub

        Friend Sub ShowActiveCell()
            Dim sheet As SheetView = ActiveSheet
            If sheet IsNot Nothing Then ShowCell(0, 0, sheet.ActiveRowIndex, sheet.ActiveColumnIndex, VerticalPosition.Nearest, HorizontalPosition.Nearest)
        End Sub

        ''' <summary>Scrolls so that the cell is in view.</summary>
        Public Sub ShowCell(rowViewport As Integer, columnViewport As Integer, row As Integer, column As Integer, verticalPosition As VerticalPosition, horizontalPosition As HorizontalPosition)
            ' Both viewport arguments are ignored. Of the positions, only Top and Left change the
            ' placement. Center and Bottom scroll only when the cell's row is not fully in view,
            ' and Right only when its column is not fully in view. Spread instead centres or
            ' edge-aligns the cell within the named viewport.
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing OrElse row < 0 OrElse column < 0 OrElse row >= sheet.RowCount OrElse column >= sheet.ColumnCount Then Return
            Dim area As Rectangle = SheetArea()
            Dim newTop As Integer = topRow, newLeft As Integer = leftColumn
            If row < topRow OrElse verticalPosition = VerticalPosition.Top Then
                newTop = row
            ElseIf Not Bands(sheet.BodyGrid, True, topRow, area.Top + HeaderHeight(sheet), area.Bottom).Any(Function(b) b.Index = row AndAlso b.Start + b.Size <= area.Bottom) Then
                ' the top row that leaves the cell's row at the bottom of the view
                Dim space As Integer = area.Height - HeaderHeight(sheet), used As Integer = 0
                newTop = row
                For r As Integer = row To 0 Step -1
                    If Not sheet.RowList(r).Visible Then Continue For
                    used += CInt(sheet.BodyGrid.RowSize(r))
                    If used > space Then Exit For
                    newTop = r
                Next
            End If
            If column < leftColumn OrElse horizontalPosition = HorizontalPosition.Left Then
                newLeft = column
            ElseIf Not Bands(sheet.BodyGrid, False, leftColumn, area.Left + HeaderWidth(sheet), area.Right).Any(Function(b) b.Index = column AndAlso b.Start + b.Size <= area.Right) Then
                newLeft = column
            End If
            ScrollTo(newTop, newLeft)
        End Sub

        Public Sub SetViewportTopRow(viewport As Integer, row As Integer)
            ' The viewport argument is ignored, and the stub's single scroll position moves
            ' instead. In Spread, each viewport of a split sheet keeps its own top row.
            ScrollTo(row, leftColumn)
        End Sub

        Public Sub SetViewportTopRow(sheet As Integer, viewport As Integer, row As Integer)
            ' Only the active sheet is scrolled. For any other sheet index the call does nothing,
            ' whereas Spread sets the top row of that sheet's viewport.
            If sheet = ActiveSheetIndex Then ScrollTo(row, leftColumn)
        End Sub

        ''' <summary>
        ''' The viewport argument is ignored, and the stub's single left column is returned.
        ''' </summary>
        Public Function GetViewportLeftColumn(viewport As Integer) As Integer
            Return leftColumn
        End Function

        Public Sub SetViewportLeftColumn(viewport As Integer, column As Integer)
            ScrollTo(topRow, column)
        End Sub

        Public Sub SetViewportLeftColumn(sheet As Integer, viewport As Integer, column As Integer)
            ' As with the top-row overload, the call only acts when the index is the active sheet.
            ' For other sheets nothing changes here, unlike Spread.
            If sheet = ActiveSheetIndex Then ScrollTo(topRow, column)
        End Sub

        ''' <summary>This grid has one viewport, so choosing one changes nothing.</summary>
        Public Sub SetActiveViewport(sheet As Integer, rowViewport As Integer, columnViewport As Integer)
        End Sub

        ' ---- painting ----

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            paintRequested = False
            Dim g As Graphics = e.Graphics
            Dim sheet As SheetView = ActiveSheet
            g.Clear(BackColor)
            If sheet Is Nothing Then Return
            UpdateScrollBars(sheet)
            Dim area As Rectangle = SheetArea()
            Using gray As New SolidBrush(sheet.GrayAreaBackColor)
                g.FillRectangle(gray, area)
            End Using
            Dim headerHeight As Integer = FpSpread.HeaderHeight(sheet), headerWidth As Integer = FpSpread.HeaderWidth(sheet)
            Dim rows As List(Of Band) = Bands(sheet.BodyGrid, True, topRow, area.Top + headerHeight, area.Bottom)
            Dim cols As List(Of Band) = Bands(sheet.BodyGrid, False, leftColumn, area.Left + headerWidth, area.Right)
            g.SetClip(area)
            PaintSheet(g, sheet, rows, cols, area.Top, area.Left, Font, True, True)
            For Each chart As Chart.SpreadChart In sheet.Charts
                chart.Paint(g, New Rectangle(chart.Rectangle.X + area.Left + headerWidth, chart.Rectangle.Y + area.Top + headerHeight, chart.Rectangle.Width, chart.Rectangle.Height))
            Next
            ' the selection, then the active cell (a frame) or row (shaded)
            Using brush As New SolidBrush(Color.FromArgb(60, SystemColors.Highlight))
                For Each rb As Band In rows
                    For Each cb As Band In cols
                        Dim isActive As Boolean = rb.Index = sheet.ActiveRowIndex AndAlso (RowSelecting(sheet) OrElse cb.Index = sheet.ActiveColumnIndex)
                        If Not isActive AndAlso sheet.IsSelected(rb.Index, cb.Index) Then g.FillRectangle(brush, cb.Start, rb.Start, cb.Size, rb.Size)
                    Next
                Next
                If sheet.OperationMode <> OperationMode.ReadOnly Then
                    Dim rowBand = rows.Where(Function(b) b.Index = sheet.ActiveRowIndex).ToList()
                    If rowBand.Count > 0 AndAlso Not RowSelecting(sheet) Then
                        Dim r As Rectangle = CellBounds(sheet, sheet.ActiveRowIndex, sheet.ActiveColumnIndex)
                        If Not r.IsEmpty Then g.DrawRectangle(New Pen(Color.Black, 2), r.X + 1, r.Y + 1, r.Width - 2, r.Height - 2)
                    ElseIf rowBand.Count > 0 AndAlso cols.Count > 0 Then
                        g.FillRectangle(brush, cols(0).Start, rowBand(0).Start, cols.Last().Start + cols.Last().Size - cols(0).Start, rowBand(0).Size)
                    End If
                End If
            End Using
            g.ResetClip()
            If ShowsTabs Then PaintTabs(g)
            If BorderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        ''' <summary>Draws a sheet's column header, row header, corner and the given rows and columns of cells
        ''' (rows and cols are placed already; top and left are where the headers start). Used for screen and paper.</summary>
        Friend Shared Sub PaintSheet(g As Graphics, sheet As SheetView, rows As List(Of Band), cols As List(Of Band), top As Integer, left As Integer, font As Font, showColumnHeader As Boolean, showRowHeader As Boolean)
            Dim headerHeight As Integer = If(showColumnHeader, FpSpread.HeaderHeight(sheet), 0)
            Dim headerWidth As Integer = If(showRowHeader, FpSpread.HeaderWidth(sheet), 0)
            Dim lineColor As Color = If(sheet.HorizontalGridLine.Type = GridLineType.None, Color.Empty, sheet.HorizontalGridLine.Color)
            PaintGrid(g, sheet, sheet.BodyGrid, rows, cols, font, lineColor, False)
            If headerHeight > 0 Then
                PaintGrid(g, sheet, sheet.ColumnHeaderGrid, Bands(sheet.ColumnHeaderGrid, True, 0, top, top + headerHeight), cols, font, Color.Gray, True)
            End If
            If headerWidth > 0 Then
                PaintGrid(g, sheet, sheet.RowHeaderGrid, rows, Bands(sheet.RowHeaderGrid, False, 0, left, left + headerWidth), font, Color.Gray, True)
            End If
            If headerHeight > 0 AndAlso headerWidth > 0 Then
                Dim corner As New Rectangle(left, top, headerWidth, headerHeight)
                g.FillRectangle(New SolidBrush(If(sheet.SheetCornerStyle.BackColor.IsEmpty, SystemColors.Control, sheet.SheetCornerStyle.BackColor)), corner)
                g.DrawRectangle(Pens.Gray, corner.X, corner.Y, corner.Width - 1, corner.Height - 1)
            End If
        End Sub

        ''' <summary>Draws the cells of one area at the placed rows and columns, merging spanned cells.</summary>
        Private Shared Sub PaintGrid(g As Graphics, sheet As SheetView, grid As Grid, rows As List(Of Band), cols As List(Of Band), font As Font, lineColor As Color, header As Boolean)
            If rows.Count = 0 OrElse cols.Count = 0 Then Return
            Dim rowAt As Dictionary(Of Integer, Band) = rows.ToDictionary(Function(b) b.Index)
            Dim colAt As Dictionary(Of Integer, Band) = cols.ToDictionary(Function(b) b.Index)
            Dim covered As New HashSet(Of Long)
            Dim spans As New Dictionary(Of Long, Rectangle)
            For Each rb As Band In rows
                Dim cellsOfRow As Dictionary(Of AxisData, CellData) = grid.RowList(rb.Index).Cells
                If cellsOfRow Is Nothing Then Continue For
                For Each d As CellData In cellsOfRow.Values
                    If d.RowSpan <= 1 AndAlso d.ColumnSpan <= 1 Then Continue For
                    Dim c As Integer = grid.ColumnList.IndexOfAxis(d.ColumnAxis)
                    If c < 0 OrElse Not colAt.ContainsKey(c) Then Continue For
                    Dim right As Integer = 0, bottom As Integer = 0
                    For r As Integer = rb.Index To rb.Index + d.RowSpan - 1
                        For k As Integer = c To c + d.ColumnSpan - 1
                            If r <> rb.Index OrElse k <> c Then covered.Add(CLng(r) << 32 Or k)
                            If rowAt.ContainsKey(r) Then bottom = Math.Max(bottom, rowAt(r).Start + rowAt(r).Size)
                            If colAt.ContainsKey(k) Then right = Math.Max(right, colAt(k).Start + colAt(k).Size)
                        Next
                    Next
                    spans(CLng(rb.Index) << 32 Or c) = Rectangle.FromLTRB(colAt(c).Start, rb.Start, right, bottom)
                Next
            Next
            Dim lastHeaderRow As Integer = grid.RowList.Count - 1, lastHeaderColumn As Integer = grid.ColumnList.Count - 1
            For Each rb As Band In rows
                For Each cb As Band In cols
                    Dim key As Long = CLng(rb.Index) << 32 Or cb.Index
                    If covered.Contains(key) Then Continue For
                    Dim bounds As Rectangle = If(spans.ContainsKey(key), spans(key), New Rectangle(cb.Start, rb.Start, cb.Size, rb.Size))
                    Dim style As ItemData = grid.Resolve(rb.Index, cb.Index)
                    Dim back As Color = If(style.BackColor.IsEmpty, If(header, SystemColors.Control, Color.White), style.BackColor)
                    Using brush As New SolidBrush(back)
                        g.FillRectangle(brush, bounds)
                    End Using
                    Dim value As Object = sheet.ValueOf(grid, rb.Index, cb.Index)
                    Dim text As String = sheet.TextOf(grid, rb.Index, cb.Index)
                    If header AndAlso value Is Nothing Then
                        If grid Is sheet.ColumnHeaderGrid AndAlso rb.Index = lastHeaderRow Then
                            text = If(grid.ColumnList(cb.Index).Label, FormulaEngine.ColumnLetters(cb.Index))
                        ElseIf grid Is sheet.RowHeaderGrid AndAlso cb.Index = lastHeaderColumn Then
                            text = If(grid.RowList(rb.Index).Label, CStr(rb.Index + 1))
                        End If
                    End If
                    Dim type As CellType.BaseCellType = If(style.CellType, New CellType.GeneralCellType())
                    Dim horizontal As CellHorizontalAlignment = If(header AndAlso style.HorizontalAlignment = CellHorizontalAlignment.General, CellHorizontalAlignment.Center, style.HorizontalAlignment)
                    type.Paint(g, bounds, value, text, If(style.Font, font), style.ForeColor, horizontal, style.VerticalAlignment)
                    If Not lineColor.IsEmpty Then
                        Using pen As New Pen(lineColor)
                            g.DrawLine(pen, bounds.Right - 1, bounds.Top, bounds.Right - 1, bounds.Bottom - 1)
                            g.DrawLine(pen, bounds.Left, bounds.Bottom - 1, bounds.Right - 1, bounds.Bottom - 1)
                        End Using
                    End If
                    If style.Border IsNot Nothing Then style.Border.Paint(g, bounds)
                Next
            Next
        End Sub

        Private Function TabBounds() As List(Of Rectangle)
            Dim result As New List(Of Rectangle)
            Dim x As Integer = 2, y As Integer = ClientRectangle.Height - TabStripHeight
            For Each sheet As SheetView In Sheets
                Dim width As Integer = If(sheet.Visible, TextRenderer.MeasureText(sheet.SheetName, Font).Width + 16, 0)
                result.Add(New Rectangle(x, y, width, TabStripHeight - 2))
                x += width
            Next
            Return result
        End Function

        Private Sub PaintTabs(g As Graphics)
            Dim tabs As List(Of Rectangle) = TabBounds()
            g.FillRectangle(SystemBrushes.Control, 0, ClientRectangle.Height - TabStripHeight, ClientRectangle.Width, TabStripHeight)
            For i As Integer = 0 To Sheets.Count - 1
                If tabs(i).Width = 0 Then Continue For
                g.FillRectangle(If(i = ActiveSheetIndex, Brushes.White, SystemBrushes.ControlLight), tabs(i))
                g.DrawRectangle(Pens.Gray, tabs(i))
                TextRenderer.DrawText(g, Sheets(i).SheetName, Font, tabs(i), Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        ' ---- hit testing and mouse ----

        Private Enum Part
            None
            Cell
            ColumnHeader
            RowHeader
            Corner
        End Enum

        Private Function HitTest(p As Point, ByRef row As Integer, ByRef column As Integer) As Part
            row = -1 : column = -1
            Dim sheet As SheetView = ActiveSheet
            Dim area As Rectangle = SheetArea()
            If sheet Is Nothing OrElse Not area.Contains(p) Then Return Part.None
            Dim headerHeight As Integer = FpSpread.HeaderHeight(sheet), headerWidth As Integer = FpSpread.HeaderWidth(sheet)
            Dim inHeaderRows As Boolean = p.Y < area.Top + headerHeight, inHeaderCols As Boolean = p.X < area.Left + headerWidth
            Dim rowGrid As Grid = If(inHeaderRows, sheet.ColumnHeaderGrid, sheet.BodyGrid)
            Dim colGrid As Grid = If(inHeaderCols, sheet.RowHeaderGrid, sheet.BodyGrid)
            For Each b As Band In Bands(rowGrid, True, If(inHeaderRows, 0, topRow), area.Top + If(inHeaderRows, 0, headerHeight), area.Bottom)
                If p.Y >= b.Start AndAlso p.Y < b.Start + b.Size Then row = b.Index
            Next
            For Each b As Band In Bands(colGrid, False, If(inHeaderCols, 0, leftColumn), area.Left + If(inHeaderCols, 0, headerWidth), area.Right)
                If p.X >= b.Start AndAlso p.X < b.Start + b.Size Then column = b.Index
            Next
            If row < 0 OrElse column < 0 Then Return Part.None
            ' a point inside a spanned cell belongs to the cell that spans it
            If Not inHeaderRows AndAlso Not inHeaderCols Then
                For r As Integer = Math.Max(0, row - 20) To row
                    For c As Integer = Math.Max(0, column - 20) To column
                        Dim d As CellData = sheet.BodyGrid.GetCell(r, c, False)
                        If d IsNot Nothing AndAlso (r <> row OrElse c <> column) AndAlso r + d.RowSpan > row AndAlso c + d.ColumnSpan > column Then row = r : column = c : Return Part.Cell
                    Next
                Next
            End If
            If inHeaderRows AndAlso inHeaderCols Then Return Part.Corner
            If inHeaderRows Then Return Part.ColumnHeader
            If inHeaderCols Then Return Part.RowHeader
            Return Part.Cell
        End Function

        ''' <summary>The column whose right edge in the column header is under x, for resizing; -1 when none.</summary>
        Private Function ColumnEdgeAt(p As Point) As Integer
            Dim sheet As SheetView = ActiveSheet
            Dim area As Rectangle = SheetArea()
            If sheet Is Nothing OrElse p.Y < area.Top OrElse p.Y >= area.Top + HeaderHeight(sheet) Then Return -1
            For Each b As Band In Bands(sheet.BodyGrid, False, leftColumn, area.Left + HeaderWidth(sheet), area.Right)
                If Math.Abs(p.X - (b.Start + b.Size)) <= 2 AndAlso sheet.BodyGrid.ColumnList(b.Index).Resizable Then Return b.Index
            Next
            Return -1
        End Function

        ''' <summary>True when the sheet selects and shows whole rows.</summary>
        Private Shared Function RowSelecting(sheet As SheetView) As Boolean
            Return sheet.OperationMode <> OperationMode.Normal OrElse sheet.SelectionUnit = Model.SelectionUnit.Row
        End Function

        ''' <summary>Moves the active cell as the user asks, raising LeaveCell (which may cancel the move), and selects
        ''' it: alone, added to the selection (Ctrl, where several blocks are allowed) or as a block from the last cell (Shift).</summary>
        Private Function MoveActiveCell(row As Integer, column As Integer) As Boolean
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return False
            row = Math.Max(0, Math.Min(row, sheet.RowCount - 1)) : column = Math.Max(0, Math.Min(column, sheet.ColumnCount - 1))
            If row <> sheet.ActiveRowIndex OrElse column <> sheet.ActiveColumnIndex Then
                FinishEdit()
                Dim args As New LeaveCellEventArgs(sheet, sheet.ActiveRowIndex, sheet.ActiveColumnIndex, row, column)
                RaiseEvent LeaveCell(Me, args)
                If args.Cancel Then Return False
                sheet.SetActiveCell(row, column)
            End If
            Dim several As Boolean = sheet.OperationMode = OperationMode.ExtendedSelect OrElse sheet.OperationMode = OperationMode.MultiSelect OrElse sheet.SelectionPolicy = Model.SelectionPolicy.MultiRange
            Dim wholeRow As Boolean = RowSelecting(sheet)
            If (ModifierKeys And Keys.Shift) <> 0 AndAlso sheet.OperationMode <> OperationMode.SingleSelect Then
                If sheet.Selections.Count > 0 Then sheet.Selections.RemoveAt(sheet.Selections.Count - 1)
                Dim top As Integer = Math.Min(anchorRow, row), left As Integer = Math.Min(anchorColumn, column)
                sheet.Selections.Add(New Rectangle(If(wholeRow, 0, left), top, If(wholeRow, -1, Math.Abs(anchorColumn - column) + 1), Math.Abs(anchorRow - row) + 1))
            Else
                If Not (several AndAlso (ModifierKeys And Keys.Control) <> 0) Then sheet.Selections.Clear()
                sheet.Selections.Add(New Rectangle(If(wholeRow, 0, column), row, If(wholeRow, -1, 1), 1))
                anchorRow = row : anchorColumn = column
            End If
            sheet.Changed()
            Return True
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not Focused Then Focus()
            FinishEdit()
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return
            If ShowsTabs AndAlso e.Y >= ClientRectangle.Height - TabStripHeight Then
                Dim tabs As List(Of Rectangle) = TabBounds()
                For i As Integer = 0 To tabs.Count - 1
                    If tabs(i).Contains(e.Location) Then ActiveSheetIndex = i
                Next
                Return
            End If
            resizeColumn = If(e.Button = MouseButtons.Left, ColumnEdgeAt(e.Location), -1)
            If resizeColumn >= 0 Then resizeStartX = e.X : resizeStartWidth = sheet.Columns(resizeColumn).Width : Return
            If e.Clicks > 1 Then Return
            Dim row, column As Integer
            Select Case HitTest(e.Location, row, column)
                Case Part.Cell
                    If e.Button = MouseButtons.Left AndAlso Not MoveActiveCell(row, column) Then Return
                    RaiseEvent CellClick(Me, New CellClickEventArgs(sheet, row, column, e.X, e.Y, e.Button, False, False))
                    If e.Button = MouseButtons.Left Then ClickCell(sheet, row, column)
                Case Part.ColumnHeader
                    RaiseEvent CellClick(Me, New CellClickEventArgs(sheet, row, column, e.X, e.Y, e.Button, True, False))
                Case Part.RowHeader
                    If e.Button = MouseButtons.Left AndAlso MoveActiveCell(row, sheet.ActiveColumnIndex) AndAlso sheet.Selections.Count > 0 Then
                        sheet.Selections(sheet.Selections.Count - 1) = New Rectangle(0, sheet.Selections.Last().Y, -1, sheet.Selections.Last().Height)
                    End If
                    RaiseEvent CellClick(Me, New CellClickEventArgs(sheet, row, column, e.X, e.Y, e.Button, False, True))
                Case Part.Corner
                    RaiseEvent CellClick(Me, New CellClickEventArgs(sheet, row, column, e.X, e.Y, e.Button, True, True))
            End Select
        End Sub

        ''' <summary>A left click on a cell: check boxes turn over, buttons report, combo boxes drop down.</summary>
        Private Sub ClickCell(sheet As SheetView, row As Integer, column As Integer)
            Dim type As CellType.BaseCellType = sheet.BodyGrid.Resolve(row, column).CellType
            If TypeOf type Is CellType.ButtonCellType Then
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(sheet, Nothing, row, column))
            ElseIf TypeOf type Is CellType.CheckBoxCellType AndAlso CanEdit(sheet, row, column) Then
                sheet.Cells(row, column).Value = type.ClickValue(sheet.GetValue(row, column))
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(sheet, Nothing, row, column))
                RaiseEvent Change(Me, New ChangeEventArgs(sheet, row, column))
            ElseIf TypeOf type Is CellType.ComboBoxCellType AndAlso CanEdit(sheet, row, column) Then
                BeginEdit(Nothing)
                Dim combo As ComboBox = TryCast(editor, ComboBox)
                If combo IsNot Nothing Then combo.DroppedDown = True
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim sheet As SheetView = ActiveSheet
            If resizeColumn >= 0 AndAlso sheet IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                sheet.Columns(resizeColumn).Width = Math.Max(4, resizeStartWidth + e.X - resizeStartX)
                Return
            End If
            Cursor = If(ColumnEdgeAt(e.Location) >= 0, Cursors.VSplit, Cursors.Default)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If resizeColumn >= 0 Then
                resizeColumn = -1
                RaiseEvent ColumnWidthChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return
            Dim row, column As Integer
            Dim part As Part = HitTest(e.Location, row, column)
            If part = Part.None Then Return
            Dim args As New CellClickEventArgs(sheet, row, column, e.X, e.Y, e.Button, part = Part.ColumnHeader OrElse part = Part.Corner, part = Part.RowHeader OrElse part = Part.Corner)
            RaiseEvent CellDoubleClick(Me, args)
            If Not args.Cancel AndAlso part = Part.Cell AndAlso editor Is Nothing AndAlso sheet Is ActiveSheet Then
                Dim type As CellType.BaseCellType = sheet.BodyGrid.Resolve(row, column).CellType
                If type Is Nothing OrElse Not type.ActsOnClick Then BeginEdit(Nothing)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollTo(topRow - Math.Sign(e.Delta) * 3, leftColumn)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        ' ---- keyboard ----

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Tab, Keys.Enter, Keys.Escape, Keys.Delete, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Keys on the grid (not editing) raise KeyDown, then move the active cell; Delete also raises DialogKey.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sheet As SheetView = ActiveSheet
            If e.Handled OrElse sheet Is Nothing OrElse sheet IsNot ActiveSheet Then Return
            Dim row As Integer = sheet.ActiveRowIndex, column As Integer = sheet.ActiveColumnIndex
            Select Case e.KeyCode
                Case Keys.Up : MoveActiveCell(row - 1, column)
                Case Keys.Down : MoveActiveCell(row + 1, column)
                Case Keys.Left : MoveActiveCell(row, column - 1)
                Case Keys.Right : MoveActiveCell(row, column + 1)
                Case Keys.Tab : MoveActiveCell(row, column + If(e.Shift, -1, 1))
                Case Keys.PageUp : MoveActiveCell(row - 10, column)
                Case Keys.PageDown : MoveActiveCell(row + 10, column)
                Case Keys.F2 : BeginEdit(Nothing)
                Case Keys.Delete : RaiseEvent DialogKey(Me, New DialogKeyEventArgs(e.KeyData))
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        ''' <summary>Typing a character on an editable cell starts editing it with that character.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse editor IsNot Nothing Then Return
            BeginEdit(e.KeyChar.ToString())
            e.Handled = editor IsNot Nothing
        End Sub

        ' ---- editing ----

        Private Function CanEdit(sheet As SheetView, row As Integer, column As Integer) As Boolean
            If Not sheet.BodyGrid.InRange(row, column) Then Return False
            If sheet.OperationMode <> OperationMode.Normal AndAlso sheet.OperationMode <> OperationMode.RowMode Then Return False
            Dim style As ItemData = sheet.BodyGrid.Resolve(row, column)
            If sheet.Protect AndAlso style.Locked.GetValueOrDefault() Then Return False
            Return style.CellType Is Nothing OrElse Not style.CellType.ReadOnly
        End Function

        ''' <summary>Opens the cell type's editor over the active cell, holding the cell's text or the typed character.</summary>
        Private Sub BeginEdit(typed As String)
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing OrElse editor IsNot Nothing Then Return
            Dim row As Integer = sheet.ActiveRowIndex, column As Integer = sheet.ActiveColumnIndex
            If Not CanEdit(sheet, row, column) Then Return
            Dim style As ItemData = sheet.BodyGrid.Resolve(row, column)
            If style.CellType IsNot Nothing AndAlso style.CellType.ActsOnClick Then Return
            ShowActiveCell()
            Dim bounds As Rectangle = CellBounds(sheet, row, column)
            If bounds.IsEmpty Then Return
            Dim type As CellType.BaseCellType = If(style.CellType, New CellType.GeneralCellType())
            editSheet = sheet : editRow = row : editColumn = column
            editStartText = sheet.GetText(row, column)
            Dim box As Control = type.CreateEditor()
            box.Font = If(style.Font, Font)
            box.BackColor = If(style.BackColor.IsEmpty, Color.White, style.BackColor)
            box.Bounds = Rectangle.Inflate(bounds, -1, -1)
            box.Text = If(typed, editStartText)
            Dim rich As CellType.RichTextEditor = TryCast(box, CellType.RichTextEditor)
            If rich IsNot Nothing AndAlso typed Is Nothing AndAlso CStr(sheet.GetValue(row, column) & "").StartsWith("{\rtf") Then rich.Value = CStr(sheet.GetValue(row, column))
            If TypeOf box Is ComboBox AndAlso typed Is Nothing Then CType(box, ComboBox).SelectedItem = CType(box, ComboBox).Items.Cast(Of Object).FirstOrDefault(Function(i) CStr(i) = editStartText)
            AddHandler box.PreviewKeyDown, AddressOf EditorPreviewKeyDown
            AddHandler box.KeyDown, AddressOf EditorKeyDown
            AddHandler box.TextChanged, AddressOf EditorTextChanged
            AddHandler box.LostFocus, AddressOf EditorLostFocus
            If TypeOf box Is ComboBox Then AddHandler CType(box, ComboBox).DropDownClosed, AddressOf EditorDropDownClosed
            editor = box
            Controls.Add(box)
            box.Focus()
            If TypeOf box Is TextBoxBase Then CType(box, TextBoxBase).SelectionStart = box.Text.Length
            If typed IsNot Nothing Then RaiseEvent EditChange(Me, New EditorNotifyEventArgs(sheet, box, row, column))
        End Sub

        ''' <summary>Takes the editor away; with commit the typed text (a rich-text editor's RTF) becomes the cell's, raising Change when it differs.</summary>
        Private Sub EndEdit(commit As Boolean)
            Dim box As Control = editor
            If box Is Nothing Then Return
            editor = Nothing
            RemoveHandler box.LostFocus, AddressOf EditorLostFocus
            Dim hadFocus As Boolean = box.ContainsFocus
            Dim text As String = box.Text
            Controls.Remove(box)
            If hadFocus Then Focus()
            Dim changed As Boolean = commit AndAlso text <> editStartText
            If changed AndAlso TypeOf box Is CellType.RichTextEditor Then
                editSheet.SetValue(editRow, editColumn, CType(box, CellType.RichTextEditor).Value)
            ElseIf changed Then
                editSheet.SetText(editRow, editColumn, text)
            End If
            If changed Then RaiseEvent Change(Me, New ChangeEventArgs(editSheet, editRow, editColumn))
            RaiseEvent EditModeOff(Me, EventArgs.Empty)
            Invalidate()
        End Sub

        ''' <summary>Ends an edit under way, keeping what was typed.</summary>
        Friend Sub FinishEdit()
            EndEdit(True)
        End Sub

        Private Sub EditorPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down
                    e.IsInputKey = True
            End Select
        End Sub

        ''' <summary>Enter, Tab, Escape and (outside combo boxes) Up and Down end the edit; all but Escape raise DialogKey.</summary>
        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            Dim sheet As SheetView = editSheet
            If sheet Is Nothing Then Return
            Dim isCombo As Boolean = TypeOf sender Is ComboBox
            Select Case e.KeyCode
                Case Keys.Escape
                    EndEdit(False)
                Case Keys.Enter, Keys.Tab
                Case Keys.Up, Keys.Down
                    If isCombo Then Return
                Case Else
                    Return
            End Select
            e.Handled = True : e.SuppressKeyPress = True
            If e.KeyCode = Keys.Escape Then Return
            Dim row As Integer = editRow, column As Integer = editColumn
            EndEdit(True)
            Dim args As New DialogKeyEventArgs(e.KeyData)
            Dim listened As Boolean = DialogKeyEvent IsNot Nothing
            RaiseEvent DialogKey(Me, args)
            If args.Handled OrElse sheet.ActiveRowIndex <> row OrElse sheet.ActiveColumnIndex <> column Then Return
            Select Case e.KeyCode
                Case Keys.Enter : If Not listened Then MoveActiveCell(row + 1, column)
                Case Keys.Tab : MoveActiveCell(row, column + If(e.Shift, -1, 1))
                Case Keys.Up : MoveActiveCell(row - 1, column)
                Case Keys.Down : MoveActiveCell(row + 1, column)
            End Select
        End Sub

        Private Sub EditorTextChanged(sender As Object, e As EventArgs)
            If editor Is sender Then RaiseEvent EditChange(Me, New EditorNotifyEventArgs(editSheet, editor, editRow, editColumn))
        End Sub

        Private Sub EditorLostFocus(sender As Object, e As EventArgs)
            Dim combo As ComboBox = TryCast(sender, ComboBox)
            If combo IsNot Nothing AndAlso combo.DroppedDown Then Return
            If editor Is sender Then BeginInvoke(New Action(Sub() If editor Is sender AndAlso Not CType(sender, Control).ContainsFocus Then FinishEdit()))
        End Sub

        ''' <summary>A closed combo list sets the cell to the chosen entry, raising Change when it differs, and raises
        ''' ComboCloseUp; the edit goes on until the editor is left.</summary>
        Private Sub EditorDropDownClosed(sender As Object, e As EventArgs)
            If editor IsNot sender Then Return
            Dim combo As ComboBox = CType(sender, ComboBox)
            If (combo.SelectedIndex >= 0 OrElse combo.DropDownStyle = ComboBoxStyle.DropDown) AndAlso combo.Text <> editStartText Then
                editSheet.SetText(editRow, editColumn, combo.Text) : editStartText = combo.Text
                RaiseEvent Change(Me, New ChangeEventArgs(editSheet, editRow, editColumn))
            End If
            RaiseEvent ComboCloseUp(Me, New EditorNotifyEventArgs(editSheet, combo, editRow, editColumn))
        End Sub

        ' ---- printing and saving (see Print.vb and Excel.vb) ----

        Friend Function RaisePreviewShowing(dialog As Form) As Boolean
            Dim args As New PrintPreviewShowingEventArgs(dialog)
            RaiseEvent PrintPreviewShowing(Me, args)
            Return Not args.Cancel
        End Function

    End Class

    ''' <summary>A scroll bar of the spread: a control holding a plain horizontal or vertical bar (buttons and renderer are plain settings).</summary>
    Public Class FpScrollBar
        Inherits Control
        Friend ReadOnly Bar As ScrollBar
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Renderer As Object

        Friend Sub New(vertical As Boolean)
            Bar = If(vertical, CType(New VScrollBar(), ScrollBar), New HScrollBar())
            Bar.Dock = DockStyle.Fill
            Controls.Add(Bar)
            Visible = False
            Width = SystemInformation.VerticalScrollBarWidth : Height = SystemInformation.HorizontalScrollBarHeight
        End Sub
    End Class

    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Names As String()
        Public Sub New(buttons As String)
            Names = buttons.Split(","c)
        End Sub
    End Class

    Public Class SheetTabStrip
        Public Property ButtonPolicy As TabStripButtonPolicy
    End Class

End Namespace
