' Stand-in for FarPoint Spread: printing. PrintInfo holds a sheet's print settings; PrintSheet prints
' the sheet through System.Drawing.Printing on the default printer (after a print dialog or in a
' preview when the settings ask): the header and footer with their codes (/l /c /r align, /n new
' line, /p page, /pc page count, /fn"face" (/fn alone: the sheet's face) /fz"size" /fb1 /fi1 /fu1
' /fk1 font, /fs1 keeps the font as number 1 and /f1 takes it back, // a slash), the column and row
' headers, the cells and the sheet's charts, paged down and across, in the chosen orientation and
' margins, scaled by the smart-print scale rule to fit the page width (the best-fit rule widens the
' columns to their text first). Each page is drawn on a bitmap that goes on the paper.
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Namespace FarPoint.Win.Spread

    Public Enum PrintOrientation
        Auto = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum PrintType
        All = 0
        CurrentPage = 1
        PageRange = 2
    End Enum

    Public Enum ResetOption
        None = 0
        Current = 1
        All = 2
    End Enum

    <Flags>
    Public Enum Centering
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Enum PrintHeader
        Show
        Hide
    End Enum

    ''' <summary>Margins in hundredths of an inch.</summary>
    Public Class PrintMargin
        Public Property Top As Integer = 50
        Public Property Left As Integer = 50
        Public Property Right As Integer = 50
        Public Property Bottom As Integer = 50
        Public Property Header As Integer
        Public Property Footer As Integer

        Public Sub New()
        End Sub
        Public Sub New(top As Integer, left As Integer, right As Integer, bottom As Integer, header As Integer, footer As Integer)
            Me.Top = top : Me.Left = left : Me.Right = right : Me.Bottom = bottom : Me.Header = header : Me.Footer = footer
        End Sub
    End Class

    Public MustInherit Class SmartPrintRule
        Public Property ResetOption As ResetOption
    End Class

    ''' <summary>Shrinks the print from StartFactor towards EndFactor, in steps of Interval, until the sheet fits the pages wide.</summary>
    Public Class ScaleRule
        Inherits SmartPrintRule
        Public Property StartFactor As Single
        Public Property EndFactor As Single
        Public Property Interval As Single
        Public Sub New(resetOption As ResetOption, startFactor As Single, endFactor As Single, interval As Single)
            Me.ResetOption = resetOption : Me.StartFactor = startFactor : Me.EndFactor = endFactor : Me.Interval = interval
        End Sub
    End Class

    ''' <summary>Turns the page to landscape when the sheet does not fit the portrait width.</summary>
    Public Class LandscapeRule
        Inherits SmartPrintRule
        Public Sub New(resetOption As ResetOption)
            Me.ResetOption = resetOption
        End Sub
    End Class

    Public Class BestFitColumnRule
        Inherits SmartPrintRule
        Public Sub New(resetOption As ResetOption)
            Me.ResetOption = resetOption
        End Sub
    End Class

    Public Class SmartPrintRulesCollection
        Inherits List(Of SmartPrintRule)
    End Class

    Public Class PrintInfo
        Public Property Header As String = ""
        Public Property Footer As String = ""
        Public Property Margin As New PrintMargin()
        Public Property Orientation As PrintOrientation
        Public Property PrintType As PrintType
        Public Property PageStart As Integer = 1
        Public Property PageEnd As Integer = 9999
        Public Property Preview As Boolean
        Public Property ShowPrintDialog As Boolean
        Public Property ShowColor As Boolean = True
        Public Property ShowGrid As Boolean = True
        Public Property ShowBorder As Boolean = True
        Public Property ShowShadows As Boolean
        Public Property ShowColumnHeader As PrintHeader = PrintHeader.Show
        Public Property ShowRowHeader As PrintHeader = PrintHeader.Show
        Public Property Centering As Centering
        Public Property UseMax As Boolean = True
        Public Property UseSmartPrint As Boolean
        Public Property SmartPrintRules As New SmartPrintRulesCollection()
        Public Property SmartPrintPagesWide As Integer = 1
        Public Property SmartPrintPagesTall As Integer = 1
        Public Property Printer As String = ""
        Public Property PaperSize As PaperSize
    End Class

    Public Class PrintPreviewShowingEventArgs
        Inherits EventArgs
        Public ReadOnly Property PreviewDialog As Form
        Public Property Cancel As Boolean
        Public Sub New(previewDialog As Form)
            Me.PreviewDialog = previewDialog
        End Sub
    End Class

    Partial Public Class FpSpread

        Public Sub PrintSheet(sheetIndex As Integer)
            If sheetIndex < 0 Then sheetIndex = ActiveSheetIndex
            If sheetIndex >= 0 AndAlso sheetIndex < Sheets.Count Then PrintSheet(Sheets(sheetIndex))
        End Sub

        Public Sub PrintSheet(sheet As SheetView)
            FinishEdit()
            Dim job As New SheetPrintJob(sheet, Font)
            Using document As New PrintDocument()
                document.DocumentName = sheet.SheetName
                job.Attach(document)
                If sheet.PrintInfo.ShowPrintDialog Then
                    Using dialog As New PrintDialog With {.Document = document, .UseEXDialog = True}
                        If dialog.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                    End Using
                End If
                If sheet.PrintInfo.Preview Then
                    Using preview As New PrintPreviewDialog With {.Document = document}
                        ' Mono's preview leaves its print button (the first, tagged 0) undone and keeps its own
                        ' controller on the document: the button prints here through the standard one
                        AddHandler preview.Controls.OfType(Of ToolBar)().First().ButtonClick, Sub(s, e) If Equals(e.Button.Tag, 0) Then document.PrintController = New StandardPrintController() : document.Print()
                        If RaisePreviewShowing(preview) Then preview.ShowDialog(FindForm())
                    End Using
                Else
                    document.Print()
                End If
            End Using
        End Sub

    End Class

    ''' <summary>Lays a sheet out on pages and draws them for a PrintDocument.</summary>
    Friend Class SheetPrintJob
        ''' <summary>Bitmap dots per hundredth of an inch (300 dpi).</summary>
        Private Const Dots As Integer = 3
        Private ReadOnly sheet As SheetView
        Private ReadOnly info As PrintInfo
        Private ReadOnly font As Font
        Private ReadOnly rowList As New List(Of Integer)
        Private ReadOnly columnList As New List(Of Integer)
        Private ReadOnly columnWidth As New Dictionary(Of Integer, Integer)
        Private rowPages As List(Of List(Of Integer))
        Private columnPages As List(Of List(Of Integer))
        Private scale As Single = 1
        Private page As Integer

        Friend Sub New(sheet As SheetView, font As Font)
            Me.sheet = sheet : info = sheet.PrintInfo : Me.font = font
            Dim lastRow As Integer = If(info.UseMax, sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data), sheet.RowCount - 1)
            For r As Integer = 0 To lastRow
                If sheet.RowList(r).Visible Then rowList.Add(r)
            Next
            ' the best-fit rule widens each column to its widest text, for the print only
            Dim bestFit As Boolean = info.UseSmartPrint AndAlso info.SmartPrintRules.OfType(Of BestFitColumnRule).Any()
            For c As Integer = 0 To sheet.ColumnCount - 1
                If Not sheet.ColumnList(c).Visible Then Continue For
                columnList.Add(c)
                columnWidth(c) = CInt(sheet.BodyGrid.ColumnSize(c))
                If bestFit AndAlso columnWidth(c) > 0 Then columnWidth(c) = Math.Max(columnWidth(c), CInt(sheet.Columns(c).GetPreferredWidth()))
            Next
        End Sub

        Private ReadOnly Property PrintsColumnHeader As Boolean
            Get
                Return info.ShowColumnHeader = PrintHeader.Show AndAlso sheet.ColumnHeader.Visible
            End Get
        End Property

        Private ReadOnly Property PrintsRowHeader As Boolean
            Get
                Return info.ShowRowHeader = PrintHeader.Show AndAlso sheet.RowHeader.Visible
            End Get
        End Property

        Private Function ContentWidth() As Integer
            Return columnList.Sum(Function(c) columnWidth(c)) + If(PrintsRowHeader, FpSpread.HeaderWidth(sheet), 0)
        End Function

        ''' <summary>Sets the orientation and margins on the document's page settings (the printer takes the
        ''' page size from them when the document starts) and joins the page handlers.</summary>
        Friend Sub Attach(document As PrintDocument)
            If info.Printer <> "" Then document.PrinterSettings.PrinterName = info.Printer
            Dim settings As PageSettings = document.DefaultPageSettings
            If info.PaperSize IsNot Nothing Then settings.PaperSize = info.PaperSize
            Dim paper As PaperSize = settings.PaperSize
            Dim landscape As Boolean = info.Orientation = PrintOrientation.Landscape
            If info.UseSmartPrint AndAlso info.SmartPrintRules.OfType(Of LandscapeRule).Any() Then
                landscape = landscape OrElse ContentWidth() > paper.Width - info.Margin.Left - info.Margin.Right
            End If
            ' Landscape as a paper of swapped sides: Mono hands a landscape page setting on to CUPS, which
            ' then turns every page after the first.
            If landscape AndAlso paper.Height > paper.Width Then settings.PaperSize = New PaperSize(paper.PaperName, paper.Height, paper.Width)
            settings.Margins = New Margins(info.Margin.Left, info.Margin.Right, info.Margin.Top, info.Margin.Bottom)
            AddHandler document.BeginPrint, Sub() rowPages = Nothing
            AddHandler document.PrintPage, AddressOf PrintPage
        End Sub

        ''' <summary>Splits the rows and columns into pages for a body of the given size (in sheet units).</summary>
        Private Sub Plan(bodyWidth As Single, bodyHeight As Single)
            columnPages = Split(columnList, Function(c) columnWidth(c), bodyWidth)
            rowPages = Split(rowList, Function(r) sheet.BodyGrid.RowSize(r), bodyHeight)
        End Sub

        Private Shared Function Split(items As List(Of Integer), size As Func(Of Integer, Single), room As Single) As List(Of List(Of Integer))
            Dim pages As New List(Of List(Of Integer)) From {New List(Of Integer)}
            Dim used As Single = 0
            For Each i As Integer In items
                ' half a unit of tolerance: the room worked out from the fitted scale is off by its rounding
                If used + size(i) > room + 0.5F AndAlso pages.Last().Count > 0 Then pages.Add(New List(Of Integer)) : used = 0
                pages.Last().Add(i)
                used += size(i)
            Next
            Return pages
        End Function

        ''' <summary>Draws the page on a bitmap and the bitmap within the margins: Mono's printer graphics
        ''' misplace text drawn at a point and clip text drawn in a rectangle.</summary>
        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim bounds As Rectangle = e.MarginBounds
            Using picture As New Bitmap(bounds.Width * Dots, bounds.Height * Dots)
                Using g As Graphics = Graphics.FromImage(picture)
                    g.Clear(Color.White)
                    g.ScaleTransform(Dots, Dots)
                    DrawPage(g, New Rectangle(0, 0, bounds.Width, bounds.Height))
                End Using
                e.Graphics.DrawImage(picture, bounds)
            End Using
            page += 1
            e.HasMorePages = page < PageCount AndAlso page < info.PageEnd
        End Sub

        Private Sub DrawPage(g As Graphics, bounds As Rectangle)
            Dim headerHeight As Integer = HeaderFooter.Measure(g, info.Header, bounds.Width, font)
            Dim footerHeight As Integer = HeaderFooter.Measure(g, info.Footer, bounds.Width, font)
            Dim columnHeaderHeight As Integer = If(PrintsColumnHeader, FpSpread.HeaderHeight(sheet), 0)
            Dim rowHeaderWidth As Integer = If(PrintsRowHeader, FpSpread.HeaderWidth(sheet), 0)
            If rowPages Is Nothing Then
                scale = 1
                Dim rule As ScaleRule = If(info.UseSmartPrint, info.SmartPrintRules.OfType(Of ScaleRule).FirstOrDefault(), Nothing)
                ' smart print without rules (the statistics sheet with its approval boxes) shrinks to the page width
                If info.UseSmartPrint AndAlso info.SmartPrintRules.Count = 0 Then rule = New ScaleRule(ResetOption.None, 1, 0.3F, 0.01F)
                If rule IsNot Nothing Then
                    Dim fit As Single = CSng(bounds.Width * Math.Max(1, info.SmartPrintPagesWide) / Math.Max(1, ContentWidth()))
                    scale = Math.Max(rule.EndFactor, Math.Min(rule.StartFactor, fit))
                End If
                Plan(bounds.Width / scale - rowHeaderWidth, (bounds.Height - headerHeight - footerHeight) / scale - columnHeaderHeight)
                page = 0
                While page + 1 < info.PageStart AndAlso page + 1 < PageCount : page += 1 : End While
            End If
            Dim columnPage As Integer = page Mod columnPages.Count, rowPage As Integer = page \ columnPages.Count
            HeaderFooter.Draw(g, info.Header, New Rectangle(bounds.X, bounds.Y, bounds.Width, headerHeight), page + 1, PageCount, font)
            HeaderFooter.Draw(g, info.Footer, New Rectangle(bounds.X, bounds.Bottom - footerHeight, bounds.Width, footerHeight), page + 1, PageCount, font)
            Dim cols As New List(Of FpSpread.Band), rows As New List(Of FpSpread.Band)
            Dim x As Integer = rowHeaderWidth
            For Each c As Integer In columnPages(columnPage)
                cols.Add(New FpSpread.Band(c, x, columnWidth(c))) : x += columnWidth(c)
            Next
            Dim y As Integer = columnHeaderHeight
            For Each r As Integer In rowPages(rowPage)
                rows.Add(New FpSpread.Band(r, y, CInt(sheet.BodyGrid.RowSize(r)))) : y += rows.Last().Size
            Next
            Dim offsetX As Single = bounds.X
            If (info.Centering And Centering.Horizontal) <> 0 Then offsetX += Math.Max(0, (bounds.Width - x * scale) / 2)
            g.TranslateTransform(offsetX, bounds.Y + headerHeight)
            g.ScaleTransform(scale, scale)
            FpSpread.PaintSheet(g, sheet, rows, cols, 0, 0, font, PrintsColumnHeader, PrintsRowHeader)
            If page = 0 Then
                For Each chart As Chart.SpreadChart In sheet.Charts
                    chart.Paint(g, chart.Rectangle)
                Next
            End If
        End Sub

        Private ReadOnly Property PageCount As Integer
            Get
                Return Math.Max(1, rowPages.Count * columnPages.Count)
            End Get
        End Property
    End Class

    ''' <summary>Header and footer text with its codes, laid out in lines of left, centre and right parts.</summary>
    Friend Module HeaderFooter
        Private Class Run
            Friend Text As String
            Friend Font As Font
            Friend Align As StringAlignment
        End Class

        Private ReadOnly Code As New Regex("^/(fn(""([^""]*)"")?|fz""([^""]*)""|f[biuk][01]|fs\d+|f\d+|pc|p|n|l|c|r|/)")

        ''' <summary>Splits the text into lines of runs, each run with its font and alignment.</summary>
        Private Function Lines(text As String, pageNumber As Integer, pageCount As Integer, baseFont As Font) As List(Of List(Of Run))
            Dim result As New List(Of List(Of Run)) From {New List(Of Run)}
            Dim face As String = baseFont.FontFamily.Name, size As Single = baseFont.Size
            Dim style As FontStyle = FontStyle.Regular, align As StringAlignment = StringAlignment.Near
            Dim saved As New Dictionary(Of String, Tuple(Of String, Single, FontStyle))
            Dim current As New System.Text.StringBuilder()
            Dim flush As Action = Sub()
                                      If current.Length = 0 Then Return
                                      result.Last().Add(New Run With {.Text = current.ToString(), .Font = New Font(face, size, style), .Align = align})
                                      current.Clear()
                                  End Sub
            Dim i As Integer = 0
            While i < If(text, "").Length
                Dim m As Match = If(text(i) = "/"c, Code.Match(text.Substring(i)), Match.Empty)
                If Not m.Success Then current.Append(text(i)) : i += 1 : Continue While
                Dim token As String = m.Groups(1).Value
                Select Case True
                    Case token = "/" : current.Append("/")
                    Case token = "p" : current.Append(pageNumber)
                    Case token = "pc" : current.Append(pageCount)
                    Case token = "n" : flush() : result.Add(New List(Of Run))
                    Case token = "l" OrElse token = "c" OrElse token = "r"
                        flush() : align = If(token = "l", StringAlignment.Near, If(token = "c", StringAlignment.Center, StringAlignment.Far))
                    Case token.StartsWith("fn") : flush() : face = If(m.Groups(2).Success, m.Groups(3).Value, baseFont.FontFamily.Name)
                    Case token.StartsWith("fz") : flush() : size = CSng(Val(m.Groups(4).Value))
                    Case token.StartsWith("fs") : saved(token.Substring(2)) = Tuple.Create(face, size, style)
                    Case Char.IsDigit(token(1)) AndAlso saved.ContainsKey(token.Substring(1))
                        flush()
                        With saved(token.Substring(1)) : face = .Item1 : size = .Item2 : style = .Item3 : End With
                    Case token.Length = 3 AndAlso token.StartsWith("f") AndAlso "biuk".Contains(token(1))
                        flush()
                        Dim flag As FontStyle = If(token(1) = "b"c, FontStyle.Bold, If(token(1) = "i"c, FontStyle.Italic, If(token(1) = "u"c, FontStyle.Underline, FontStyle.Strikeout)))
                        style = If(token(2) = "1"c, style Or flag, style And Not flag)
                End Select
                i += m.Length
            End While
            flush()
            Return result
        End Function

        Private Function LineHeight(line As List(Of Run), g As Graphics, baseFont As Font) As Integer
            Return CInt(Math.Ceiling(If(line.Count = 0, baseFont.GetHeight(g), line.Max(Function(run) run.Font.GetHeight(g)))))
        End Function

        Friend Function Measure(g As Graphics, text As String, width As Integer, baseFont As Font) As Integer
            If String.IsNullOrEmpty(text) Then Return 0
            Return Lines(text, 1, 1, baseFont).Sum(Function(line) LineHeight(line, g, baseFont)) + 4
        End Function

        Friend Sub Draw(g As Graphics, text As String, bounds As Rectangle, pageNumber As Integer, pageCount As Integer, baseFont As Font)
            If String.IsNullOrEmpty(text) Then Return
            Dim y As Integer = bounds.Y
            For Each line As List(Of Run) In Lines(text, pageNumber, pageCount, baseFont)
                Dim height As Integer = LineHeight(line, g, baseFont)
                For Each align As StringAlignment In {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
                    Dim runs As List(Of Run) = line.Where(Function(run) run.Align = align).ToList()
                    If runs.Count = 0 Then Continue For
                    Dim widths As List(Of Single) = runs.Select(Function(run) g.MeasureString(run.Text, run.Font, PointF.Empty, StringFormat.GenericTypographic).Width).ToList()
                    Dim x As Single = If(align = StringAlignment.Near, bounds.X, If(align = StringAlignment.Center, bounds.X + (bounds.Width - widths.Sum()) / 2, bounds.Right - widths.Sum()))
                    For k As Integer = 0 To runs.Count - 1
                        g.DrawString(runs(k).Text, runs(k).Font, Brushes.Black, x, y + height - runs(k).Font.GetHeight(g), StringFormat.GenericTypographic)
                        x += widths(k)
                    Next
                Next
                y += height
            Next
        End Sub
    End Module

End Namespace
