' Stand-in for FarPoint Spread, namespace FarPoint.Win: the cell borders (ComplexBorder, BevelBorder),
' which draw their sides around a cell; Picture, a background image setting; the alignment and style
' enums that the screens set; and FpCombo, the drop-down that edits a combo-box cell.
Imports System.Drawing.Drawing2D

Namespace FarPoint.Win

    Public Enum ComplexBorderSideStyle
        None = 0
        ThinLine = 1
        MediumLine = 2
        ThickLine = 3
        DoubleLine = 4
        Thin = 6
    End Enum

    Public Enum BevelBorderType
        Raised
        Lowered
    End Enum

    Public Enum RenderStyle
        Normal
        Stretch
        Tile
    End Enum

    Public Enum VisualStyles
        Auto
        [On]
        Off
        Inherit
        [Default]
        [False]
    End Enum

    Public Enum HorizontalAlignment
        General
        Left
        Near
        Center
        Right
        Far
    End Enum

    Public Enum VerticalAlignment
        Top
        Near
        Center
        Bottom
        Far
    End Enum

    Public Enum ButtonAlign
        Left
        Right
    End Enum

    Public Enum AutoSearch
        None
        No
        SingleCharacter
        MultipleCharacter
    End Enum

    ''' <summary>A border that paints itself around a cell's rectangle.</summary>
    Public Interface IBorder
        Sub Paint(g As Graphics, r As Rectangle)
    End Interface

    ''' <summary>One side of a ComplexBorder: a style (None draws nothing), a colour and a width.</summary>
    Public Class ComplexBorderSide
        Public Property Style As ComplexBorderSideStyle = ComplexBorderSideStyle.ThinLine
        Public Property Color As Color = Color.Black
        Public Property Width As Integer = 1
        Public Property DashStyle As DashStyle = DashStyle.Solid

        Public Sub New()
        End Sub
        Public Sub New(style As ComplexBorderSideStyle)
            Me.Style = style
        End Sub
        Public Sub New(style As ComplexBorderSideStyle, color As Color)
            Me.Style = style : Me.Color = color
        End Sub
        Public Sub New(color As Color, width As Integer)
            Me.Color = color : Me.Width = width
        End Sub
        Public Sub New(color As Color, width As Integer, dashStyle As DashStyle)
            ' A Custom dash style falls back to Dot in this stub, since no dash pattern is kept.
            Me.Color = color : Me.Width = width : Me.DashStyle = If(dashStyle = DashStyle.Custom, DashStyle.Dot, dashStyle)
        End Sub
        ''' <summary>
        ''' The dash pattern and compound array are ignored in this stub, unlike FarPoint, which
        ''' keeps them on the side.
        ''' </summary>
        Public Sub New(color As Color, width As Integer, dashStyle As DashStyle, dashPattern As Single(), compoundArray As Single())
            Me.New(color, width, dashStyle)
        End Sub

        Friend Sub Draw(g As Graphics, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, inward As Point)
            If Style = ComplexBorderSideStyle.None OrElse Color.IsEmpty Then Return
            Dim w As Integer = Math.Max(1, If(Style = ComplexBorderSideStyle.MediumLine, 2, If(Style = ComplexBorderSideStyle.ThickLine, 3, Width)))
            Using p As New Pen(Color, w)
                p.DashStyle = DashStyle
                g.DrawLine(p, x1, y1, x2, y2)
                If Style = ComplexBorderSideStyle.DoubleLine Then g.DrawLine(p, x1 + inward.X * 2, y1 + inward.Y * 2, x2 + inward.X * 2, y2 + inward.Y * 2)
            End Using
        End Sub
    End Class

    ''' <summary>Four sides drawn on the cell's left, top, right and bottom edges.</summary>
    Public Class ComplexBorder
        Implements IBorder
        Public Property Left As ComplexBorderSide
        Public Property Top As ComplexBorderSide
        Public Property Right As ComplexBorderSide
        Public Property Bottom As ComplexBorderSide

        Public Sub New(left As ComplexBorderSide, top As ComplexBorderSide, right As ComplexBorderSide, bottom As ComplexBorderSide)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
        Public Sub New(left As ComplexBorderSide, top As ComplexBorderSide, right As ComplexBorderSide, bottom As ComplexBorderSide, diagonal As ComplexBorderSide, diagonalUp As Boolean, diagonalDown As Boolean)
            ' The diagonal side and the up and down flags are dropped in this stub, so no diagonal
            ' line is ever drawn, unlike FarPoint, which can draw diagonals across the cell.
            Me.New(left, top, right, bottom)
        End Sub

        Public Sub Paint(g As Graphics, r As Rectangle) Implements IBorder.Paint
            If Left IsNot Nothing Then Left.Draw(g, r.Left, r.Top, r.Left, r.Bottom - 1, New Point(1, 0))
            If Top IsNot Nothing Then Top.Draw(g, r.Left, r.Top, r.Right - 1, r.Top, New Point(0, 1))
            If Right IsNot Nothing Then Right.Draw(g, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1, New Point(-1, 0))
            If Bottom IsNot Nothing Then Bottom.Draw(g, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1, New Point(0, -1))
        End Sub
    End Class

    ''' <summary>A sunken or raised frame: the highlight colour on two edges, the shadow colour on the others.</summary>
    Public Class BevelBorder
        Implements IBorder
        Public Property Type As BevelBorderType
        Public Property HighlightColor As Color
        Public Property ShadowColor As Color
        Public Property Width As Integer = 1
        Public Property DrawLeft As Boolean = True
        Public Property DrawTop As Boolean = True
        Public Property DrawRight As Boolean = True
        Public Property DrawBottom As Boolean = True

        Public Sub New(type As BevelBorderType, highlight As Color, shadow As Color)
            Me.Type = type : HighlightColor = highlight : ShadowColor = shadow
        End Sub
        Public Sub New(type As BevelBorderType, highlight As Color, shadow As Color, width As Integer, left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Me.New(type, highlight, shadow)
            Me.Width = width : DrawLeft = left : DrawTop = top : DrawRight = right : DrawBottom = bottom
        End Sub

        Public Sub Paint(g As Graphics, r As Rectangle) Implements IBorder.Paint
            Dim upper As Color = If(Type = BevelBorderType.Lowered, ShadowColor, HighlightColor)
            Dim lower As Color = If(Type = BevelBorderType.Lowered, HighlightColor, ShadowColor)
            Using pu As New Pen(upper, Width), pl As New Pen(lower, Width)
                If DrawLeft Then g.DrawLine(pu, r.Left, r.Top, r.Left, r.Bottom - 1)
                If DrawTop Then g.DrawLine(pu, r.Left, r.Top, r.Right - 1, r.Top)
                If DrawRight Then g.DrawLine(pl, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                If DrawBottom Then g.DrawLine(pl, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            End Using
        End Sub
    End Class

    ''' <summary>A background image with its placement; drawn under a cell's text when it holds an image.</summary>
    Public Class Picture
        Public Property Image As Image
        Public Property Style As RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer
        Public Property AlignHorz As HorizontalAlignment
        Public Property AlignVert As VerticalAlignment

        Public Sub New(image As Image, style As RenderStyle, transparencyColor As Color, transparencyTolerance As Integer, alignHorz As HorizontalAlignment, alignVert As VerticalAlignment)
            Me.Image = image : Me.Style = style : Me.TransparencyColor = transparencyColor
            Me.TransparencyTolerance = transparencyTolerance : Me.AlignHorz = alignHorz : Me.AlignVert = alignVert
        End Sub

        Friend Sub Paint(g As Graphics, r As Rectangle)
            If Image Is Nothing Then Return
            If Style = RenderStyle.Stretch Then g.DrawImage(Image, r) : Return
            ' Tile, the horizontal alignment and the transparency colour and tolerance are ignored
            ' in this stub: any style but Stretch draws the image once at its own size at the left
            ' edge, centred vertically, unlike FarPoint, which tiles and aligns it.
            g.DrawImage(Image, r.X, r.Y + Math.Max(0, (r.Height - Image.Height) \ 2), Image.Width, Image.Height)
        End Sub
    End Class

    ''' <summary>The drop-down editor of a combo-box cell (a ComboBox; SelectedItem is the chosen entry).</summary>
    Public Class FpCombo
        Inherits ComboBox
    End Class

End Namespace
