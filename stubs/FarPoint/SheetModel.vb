' Stand-in for FarPoint Spread: the storage behind a sheet. Rows and columns are objects kept in lists,
' and each row holds its cells keyed by column object, so inserting, removing and sorting rows or
' columns carries the cells with them. A Grid is one area of a sheet (the cells, the column header,
' the row header or the column footer): the headers share the sheet's columns or rows. Formulas
' (SUM, AVERAGE, MIN, MAX, COUNT over A1 or R1C1 ranges) are worked out when a value is read.
Imports System.Text.RegularExpressions

Namespace FarPoint.Win.Spread

    ''' <summary>Style values set on one cell, row or column; an unset value falls through to the next level.</summary>
    Friend Class ItemData
        Friend BackColor As Color = Color.Empty
        Friend ForeColor As Color = Color.Empty
        Friend Font As Font
        Friend HorizontalAlignment As CellHorizontalAlignment = CellHorizontalAlignment.General
        Friend VerticalAlignment As CellVerticalAlignment = CellVerticalAlignment.General
        Friend Locked As Boolean?
        Friend CellType As CellType.BaseCellType
        Friend Border As FarPoint.Win.IBorder
        Friend Tag As Object
    End Class

    Friend Class CellData
        Inherits ItemData
        Friend Value As Object
        Friend Formula As String
        Friend RowSpan As Integer = 1
        Friend ColumnSpan As Integer = 1
        Friend RowAxis As AxisData
        Friend ColumnAxis As AxisData

        Friend Function Copy() As CellData
            Return CType(MemberwiseClone(), CellData)
        End Function
    End Class

    ''' <summary>A row or a column: its size, visibility, label, and (for rows) the cells it holds.</summary>
    Friend Class AxisData
        Inherits ItemData
        Friend Size As Single = -1
        Friend Visible As Boolean = True
        Friend Label As String
        Friend DataField As String
        Friend Resizable As Boolean = True
        Friend SortIndicator As Model.SortIndicator
        Friend AllowAutoSort As Boolean
        Friend VisualStyles As FarPoint.Win.VisualStyles
        Friend LockBackColor As Color = Color.Empty
        Friend Owner As AxisList
        Friend Index As Integer
        Friend Cells As Dictionary(Of AxisData, CellData)

        Friend Function Copy(owner As AxisList) As AxisData
            Dim result As AxisData = CType(MemberwiseClone(), AxisData)
            result.Owner = owner : result.Cells = Nothing
            Return result
        End Function
    End Class

    ''' <summary>The ordered rows or columns of a sheet; indexes are renumbered when the order changed.</summary>
    Friend Class AxisList
        Inherits List(Of AxisData)
        Private numbered As Boolean

        Friend Function IndexOfAxis(a As AxisData) As Integer
            If a Is Nothing OrElse a.Owner IsNot Me Then Return -1
            If Not numbered Then
                For i As Integer = 0 To Count - 1
                    Me(i).Index = i
                Next
                numbered = True
            End If
            Return a.Index
        End Function

        Friend Sub InsertNew(at As Integer, n As Integer)
            Dim added As New List(Of AxisData)
            For i As Integer = 1 To n
                added.Add(New AxisData With {.Owner = Me})
            Next
            InsertRange(Math.Max(0, Math.Min(at, Count)), added)
            numbered = False
        End Sub

        Friend Sub RemoveSpan(at As Integer, n As Integer)
            If at < 0 OrElse at >= Count Then Return
            n = Math.Min(n, Count - at)
            For i As Integer = at To at + n - 1
                Me(i).Owner = Nothing
            Next
            RemoveRange(at, n)
            numbered = False
        End Sub

        Friend Sub SetCount(n As Integer)
            If n < 0 Then n = 0
            If n > Count Then InsertNew(Count, n - Count) Else RemoveSpan(n, Count - n)
        End Sub

        Friend Sub Reorder(order As IEnumerable(Of AxisData), at As Integer)
            Dim items As List(Of AxisData) = order.ToList()
            For i As Integer = 0 To items.Count - 1
                Me(at + i) = items(i)
            Next
            numbered = False
        End Sub
    End Class

    ''' <summary>One area of a sheet: its rows and columns (shared with the cells area where they line up) and its default style.</summary>
    Friend Class Grid
        Friend Sheet As SheetView
        Friend RowList As AxisList
        Friend ColumnList As AxisList
        Friend DefaultRow As New AxisData With {.Size = 20}
        Friend DefaultColumn As New AxisData With {.Size = 60}
        Friend Style As New NamedStyle()

        Friend Sub New(sheet As SheetView, rows As AxisList, columns As AxisList)
            Me.Sheet = sheet : RowList = rows : ColumnList = columns
        End Sub

        Friend Function InRange(r As Integer, c As Integer) As Boolean
            Return r >= 0 AndAlso c >= 0 AndAlso r < RowList.Count AndAlso c < ColumnList.Count
        End Function

        Friend Function GetCell(r As Integer, c As Integer, create As Boolean) As CellData
            If Not InRange(r, c) Then Return Nothing
            Dim row As AxisData = RowList(r), col As AxisData = ColumnList(c)
            Dim cell As CellData = Nothing
            If row.Cells IsNot Nothing AndAlso row.Cells.TryGetValue(col, cell) Then Return cell
            If Not create Then Return Nothing
            If row.Cells Is Nothing Then row.Cells = New Dictionary(Of AxisData, CellData)
            cell = New CellData With {.RowAxis = row, .ColumnAxis = col}
            row.Cells(col) = cell
            Return cell
        End Function

        Friend Function RowSize(r As Integer) As Single
            Dim a As AxisData = RowList(r)
            Return If(a.Size >= 0, a.Size, DefaultRow.Size)
        End Function

        Friend Function ColumnSize(c As Integer) As Single
            Dim a As AxisData = ColumnList(c)
            Return If(a.Size >= 0, a.Size, DefaultColumn.Size)
        End Function

        ''' <summary>The style a cell shows: its own values, then its row's, its column's, then the area default.</summary>
        Friend Function Resolve(r As Integer, c As Integer) As ItemData
            Dim result As New ItemData With {.BackColor = Style.BackColor, .ForeColor = Style.ForeColor, .Font = Style.Font,
                .HorizontalAlignment = Style.HorizontalAlignment, .VerticalAlignment = Style.VerticalAlignment,
                .Locked = Style.Locked, .CellType = Style.CellType}
            Dim levels As New List(Of ItemData) From {DefaultColumn, DefaultRow}
            ' a header takes no style from the cells' columns or rows it shares
            If c >= 0 AndAlso c < ColumnList.Count AndAlso (ColumnList IsNot Sheet.ColumnList OrElse RowList Is Sheet.RowList) Then levels.Add(ColumnList(c))
            If r >= 0 AndAlso r < RowList.Count AndAlso (RowList IsNot Sheet.RowList OrElse ColumnList Is Sheet.ColumnList) Then levels.Add(RowList(r))
            Dim cell As CellData = GetCell(r, c, False)
            If cell IsNot Nothing Then levels.Add(cell)
            For Each level As ItemData In levels
                If Not level.BackColor.IsEmpty Then result.BackColor = level.BackColor
                If Not level.ForeColor.IsEmpty Then result.ForeColor = level.ForeColor
                If level.Font IsNot Nothing Then result.Font = level.Font
                If level.HorizontalAlignment <> CellHorizontalAlignment.General Then result.HorizontalAlignment = level.HorizontalAlignment
                If level.VerticalAlignment <> CellVerticalAlignment.General Then result.VerticalAlignment = level.VerticalAlignment
                If level.Locked.HasValue Then result.Locked = level.Locked
                If level.CellType IsNot Nothing Then result.CellType = level.CellType
                If level.Border IsNot Nothing Then result.Border = level.Border
            Next
            Return result
        End Function

        ''' <summary>Applies a change to every cell of a range (clipped to the area).</summary>
        Friend Sub ForEachCell(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, action As Action(Of CellData))
            For r As Integer = Math.Max(0, r1) To Math.Min(r2, RowList.Count - 1)
                For c As Integer = Math.Max(0, c1) To Math.Min(c2, ColumnList.Count - 1)
                    action(GetCell(r, c, True))
                Next
            Next
            Sheet.Changed()
        End Sub

        Friend Function FindLabel(list As AxisList, label As String) As Integer
            For i As Integer = 0 To list.Count - 1
                If String.Equals(list(i).Label, label, StringComparison.Ordinal) Then Return i
            Next
            Return -1
        End Function
    End Class

    ''' <summary>Works out formulas such as SUM(G3:X3), SUM(RC[1]:RC[18]) or a plain reference.</summary>
    Friend Module FormulaEngine
        Private ReadOnly A1 As New Regex("^\$?([A-Z]+)\$?(\d+)$", RegexOptions.IgnoreCase)
        Private ReadOnly R1C1 As New Regex("^R(\[-?\d+\]|\d+)?C(\[-?\d+\]|\d+)?$", RegexOptions.IgnoreCase)
        Private ReadOnly Call1 As New Regex("^\s*=?\s*([A-Z]+)\s*\((.*)\)\s*$", RegexOptions.IgnoreCase)

        Friend Function ColumnNumber(letters As String) As Integer
            Dim n As Integer = 0
            For Each ch As Char In letters.ToUpperInvariant()
                n = n * 26 + (AscW(ch) - 64)
            Next
            Return n - 1
        End Function

        Friend Function ColumnLetters(c As Integer) As String
            Dim s As String = ""
            c += 1
            While c > 0
                s = ChrW(65 + (c - 1) Mod 26) & s
                c = (c - 1) \ 26
            End While
            Return s
        End Function

        Private Function Part(text As String, base As Integer) As Integer
            If String.IsNullOrEmpty(text) Then Return base
            If text.StartsWith("[") Then Return base + CInt(text.Trim("["c, "]"c))
            Return CInt(text) - 1
        End Function

        ''' <summary>A single reference as (row, column), relative R1C1 parts counted from the formula's cell.</summary>
        Friend Function ParseReference(text As String, baseRow As Integer, baseCol As Integer) As Point?
            text = text.Trim()
            Dim m As Match = A1.Match(text)
            If m.Success Then Return New Point(ColumnNumber(m.Groups(1).Value), CInt(m.Groups(2).Value) - 1)
            m = R1C1.Match(text)
            If m.Success Then Return New Point(Part(m.Groups(2).Value, baseCol), Part(m.Groups(1).Value, baseRow))
            Return Nothing
        End Function

        ''' <summary>The values of a range such as A1:B3 (or one reference) on a sheet.</summary>
        Friend Function RangeValues(sheet As SheetView, range As String, baseRow As Integer, baseCol As Integer) As List(Of Object)
            Dim result As New List(Of Object)
            Dim ends As String() = range.Split(":"c)
            Dim p1 As Point? = ParseReference(ends(0), baseRow, baseCol)
            Dim p2 As Point? = If(ends.Length > 1, ParseReference(ends(1), baseRow, baseCol), p1)
            If Not p1.HasValue OrElse Not p2.HasValue Then Return Nothing
            For r As Integer = Math.Min(p1.Value.Y, p2.Value.Y) To Math.Max(p1.Value.Y, p2.Value.Y)
                For c As Integer = Math.Min(p1.Value.X, p2.Value.X) To Math.Max(p1.Value.X, p2.Value.X)
                    If r <> baseRow OrElse c <> baseCol Then result.Add(sheet.GetValue(r, c))
                Next
            Next
            Return result
        End Function

        Friend Function Evaluate(sheet As SheetView, formula As String, baseRow As Integer, baseCol As Integer) As Object
            Dim m As Match = Call1.Match(formula)
            If Not m.Success Then
                Dim one As List(Of Object) = RangeValues(sheet, formula.TrimStart("="c), baseRow, baseCol)
                If one IsNot Nothing AndAlso one.Count = 1 Then Return one(0)
                Return Nothing
            End If
            Dim numbers As New List(Of Double)
            For Each arg As String In m.Groups(2).Value.Split(","c)
                Dim values As List(Of Object) = RangeValues(sheet, arg, baseRow, baseCol)
                If values Is Nothing Then
                    If IsNumeric(arg) Then numbers.Add(CDbl(arg))
                    Continue For
                End If
                For Each v As Object In values
                    If v IsNot Nothing AndAlso Not TypeOf v Is Boolean AndAlso IsNumeric(v) Then numbers.Add(CDbl(v))
                Next
            Next
            Select Case m.Groups(1).Value.ToUpperInvariant()
                Case "SUM" : Return numbers.Sum()
                Case "AVERAGE" : Return If(numbers.Count = 0, 0.0, numbers.Average())
                Case "MIN" : Return If(numbers.Count = 0, 0.0, numbers.Min())
                Case "MAX" : Return If(numbers.Count = 0, 0.0, numbers.Max())
                Case "COUNT" : Return CDbl(numbers.Count)
            End Select
            Return Nothing
        End Function
    End Module

End Namespace
