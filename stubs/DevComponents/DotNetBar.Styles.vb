' Stand-in for DevComponents DotNetBar: the enums and the small style objects that the designer
' files set on the controls (BackgroundStyle, Style, ColorScheme, Shape ...). They only hold the
' values they are given; the controls of this stand-in draw with plain Windows Forms looks.
Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        OfficeXP
        VS2005
        Office2007
        Office2010
        Windows7
        StyleManagerControlled
        Metro
        OfficeMobile2014
        Office2016
    End Enum

    Public Enum eButtonColor
        [Default]
        Blue
        BlueWithBackground
        BlueOrb
        Flat
        Magenta
        MagentaWithBackground
        Office2007WithBackground
        OrangeWithBackground
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    <Flags>
    Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
    End Enum

    Public Enum eColorSchemePart
        None
        BarBackground
        BarBackground2
        BarCaptionInactiveText
        BarDockedBackground
        BarDockedBackground2
        BarDockedBorder
        CalendarBackground
        CalendarTitleBackground
        ItemBorder
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
    End Enum

    ''' <summary>
    ''' Only four shortcuts are named here, while DotNetBar's eShortcut lists many more key
    ''' combinations, so none of the others can be set on this stub.
    ''' </summary>
    Public Enum eShortcut
        None
        AltDown
        AltDownArrow
        F2
    End Enum

    Public Enum eImagePosition
        Left
        Right
        Top
    End Enum

    Public Enum eSymbolSet
        Awesome
        Material
    End Enum

    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum

    Public Enum eTabLayoutType
        SingleLine
        FixedWithNavigationBox
    End Enum

    Public Enum eTabItemColor
        [Default]
        Yellow
    End Enum

    Public Enum eSuperTabStyle
        Office2007
        Office2010Mail
    End Enum

    Public Enum eItemAlignment
        Near
        Far
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eDockSide
        None
        Top
    End Enum

    Public Enum eStyle
        Office2010Blue
    End Enum

    ''' <summary>A colour given directly or by the part of the colour scheme it comes from.</summary>
    Public Class ColorEx
        Public Property Color As Color = Color.Empty
        ''' <summary>
        ''' Color and ColorSchemePart are only kept: nothing in this stub turns a scheme part into a
        ''' colour, which DotNetBar does when it paints.
        ''' </summary>
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>BackgroundStyle, Border and the calendar styles: values kept as set.</summary>
    Public Class ElementStyle
        ''' <summary>
        ''' None of these values is drawn by this stub, whereas DotNetBar renders background
        ''' gradients, borders and rounded corners from an ElementStyle.
        ''' </summary>
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property TextAlignment As eStyleTextAlignment
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property PaddingLeft As Integer
        Public Property PaddingTop As Integer
    End Class

    ''' <summary>The Style of a PanelEx or TabControlPanel. PanelEx paints its back colour, text
    ''' colour, font and alignment from it.</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property BackColor1 As New ColorEx
        Public Property BackColor2 As New ColorEx
        Public Property BorderColor As New ColorEx
        Public Property ForeColor As New ColorEx
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide = eBorderSide.Left Or eBorderSide.Right Or eBorderSide.Top Or eBorderSide.Bottom
        Public Property BorderWidth As Integer = 1
        Public Property Font As Font
        Public Property GradientAngle As Integer
        Public Property MarginLeft As Integer
    End Class

    ''' <summary>The colours of a TabControl's strip, kept as set.</summary>
    Public Class TabColorScheme
        Public Property TabBackground As Color = Color.Empty
        Public Property TabBackground2 As Color = Color.Empty
        Public Property TabItemBackground As Color = Color.Empty
        Public Property TabItemBackground2 As Color = Color.Empty
        Public Property TabItemBorderDark As Color = Color.Empty
        Public Property TabItemSelectedBackground2 As Color = Color.Empty
    End Class

    ''' <summary>The shape of a ButtonX (rounded corners): kept as set.</summary>
    Public Class RoundRectangleShapeDescriptor
        Public Property CornerDiameter As Integer

        Public Sub New()
            Me.New(2)
        End Sub

        Public Sub New(cornerDiameter As Integer)
            Me.CornerDiameter = cornerDiameter
        End Sub
    End Class

End Namespace
