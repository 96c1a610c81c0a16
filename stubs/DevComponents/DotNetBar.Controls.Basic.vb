' Stand-in for DevComponents DotNetBar: LabelX, ButtonX and PanelEx, built on the Windows Forms
' Label, Button and Panel. LabelX places its text by TextAlignment and TextLineAlignment; ButtonX
' takes its text colour, image position and the colours of a named renderer colour table, keeps
' a checked state that a click toggles when AutoCheckOnClick is set, and opens its sub items as a
' menu from a drop-down arrow; PanelEx paints its Style back colour and its text.
Namespace DevComponents.DotNetBar

    ''' <summary>A Label, transparent unless given a BackColor, whose text is placed by TextAlignment
    ''' (across) and TextLineAlignment (down, centred unless set).</summary>
    Public Class LabelX
        Inherits Label

        Private _textAlignment As StringAlignment = StringAlignment.Near
        Private _textLineAlignment As StringAlignment = StringAlignment.Center

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property SingleLineColor As Color = Color.Empty
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property WordWrap As Boolean

        Public Sub New()
            BackColor = Color.Transparent
            UpdateTextAlign()
        End Sub

        Public Property TextAlignment As StringAlignment
            Get
                Return _textAlignment
            End Get
            Set(value As StringAlignment)
                _textAlignment = value
                UpdateTextAlign()
            End Set
        End Property

        Public Property TextLineAlignment As StringAlignment
            Get
                Return _textLineAlignment
            End Get
            Set(value As StringAlignment)
                _textLineAlignment = value
                UpdateTextAlign()
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return Font.Bold
            End Get
            Set(value As Boolean)
                Font = New Font(Font, If(value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
            End Set
        End Property

        Private Sub UpdateTextAlign()
            ' ContentAlignment holds one bit per cell of a 3 x 3 grid, four bits per row.
            TextAlign = CType(1 << (CInt(_textAlignment) + 4 * CInt(_textLineAlignment)), ContentAlignment)
        End Sub
    End Class

    ''' <summary>A Button. TextColor is its ForeColor; a CustomColorName that names a colour table of
    ''' the global renderer gives its colours when it is first shown; with sub items a drop-down arrow
    ''' at its right opens them as a menu.</summary>
    Public Class ButtonX
        Inherits Button

        Private Const ArrowWidth As Integer = 14
        Private _imagePosition As eImagePosition = eImagePosition.Left
        Private _checked As Boolean
        Private _mouseDownX As Integer

        Public Property ColorTable As eButtonColor
        Public Property CustomColorName As String = ""
        Public Property Style As eDotNetBarStyle
        Public Property Shape As RoundRectangleShapeDescriptor
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color = Color.Empty
        Public Property SymbolSize As Single
        Public Property SymbolSet As eSymbolSet
        Public Property EnableMarkup As Boolean
        Public Property ImageTextSpacing As Integer
        Public Property DisabledImage As Image
        Public Property AutoCheckOnClick As Boolean
        Public ReadOnly Property SubItems As SubItemsCollection

        Public Sub New()
            SubItems = New SubItemsCollection(AddressOf Invalidate)
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                Invalidate()
            End Set
        End Property

        Public Property ImagePosition As eImagePosition
            Get
                Return _imagePosition
            End Get
            Set(value As eImagePosition)
                _imagePosition = value
                Select Case value
                    Case eImagePosition.Top : TextImageRelation = TextImageRelation.ImageAboveText
                    Case eImagePosition.Right : TextImageRelation = TextImageRelation.TextBeforeImage
                    Case Else : TextImageRelation = TextImageRelation.ImageBeforeText
                End Select
            End Set
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Dim renderer = TryCast(Rendering.GlobalManager.Renderer, Rendering.Office2007Renderer)
            If CustomColorName = "" OrElse renderer Is Nothing Then Exit Sub
            Dim table = renderer.ColorTable.FindButtonItemColors(CustomColorName)
            If table Is Nothing Then Exit Sub
            If Not table.Default.TopBackground.Start.IsEmpty Then BackColor = table.Default.TopBackground.Start
            If Not table.Default.Text.IsEmpty Then ForeColor = table.Default.Text
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            _mouseDownX = e.X
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If HasMenu() AndAlso _mouseDownX >= Width - ArrowWidth Then
                _mouseDownX = 0
                Dim menu As New ContextMenuStrip()
                BaseItem.AddMenuItems(menu.Items, SubItems)
                AddHandler menu.Closed, Sub() BeginInvoke(New Action(AddressOf menu.Dispose))
                menu.Show(Me, New Point(0, Height))
                Exit Sub
            End If
            If AutoCheckOnClick Then Checked = Not Checked
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If HasMenu() Then
                Dim x = Width - ArrowWidth
                Dim y = Height \ 2 - 2
                e.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5)
                e.Graphics.FillPolygon(SystemBrushes.ControlText, {New Point(x + 3, y), New Point(x + 10, y), New Point(x + 6, y + 4)})
            End If
            If _checked Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.Highlight, ButtonBorderStyle.Inset)
        End Sub

        Private Function HasMenu() As Boolean
            Return SubItems.Any(Function(item) item.Visible)
        End Function
    End Class

    ''' <summary>A Panel that fills itself with Style.BackColor1 (to BackColor2 as a gradient) when
    ''' given, and draws its Text with Style's font, alignment and text colour.</summary>
    Public Class PanelEx
        Inherits Panel
        Implements ISupportInitialize

        Public Property Style As New ItemStyle
        Public Property StyleMouseDown As New ItemStyle
        Public Property StyleMouseOver As New ItemStyle
        Public Property CanvasColor As Color = Color.Empty
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color = Color.Empty

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Dim back1 = Style.BackColor1.Color
            If Not back1.IsEmpty AndAlso ClientRectangle.Width > 0 AndAlso ClientRectangle.Height > 0 Then
                Dim back2 = If(Style.BackColor2.Color.IsEmpty, back1, Style.BackColor2.Color)
                Using brush As New Drawing2D.LinearGradientBrush(ClientRectangle, back1, back2, Style.GradientAngle)
                    e.Graphics.FillRectangle(brush, ClientRectangle)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Text <> "" Then
                Dim textColor = If(Style.ForeColor.Color.IsEmpty, ForeColor, Style.ForeColor.Color)
                Using brush As New SolidBrush(textColor), format As New StringFormat()
                    format.Alignment = Style.Alignment
                    format.LineAlignment = StringAlignment.Center
                    e.Graphics.DrawString(Text, If(Style.Font, Font), brush, ClientRectangle, format)
                End Using
            End If
            MyBase.OnPaint(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
