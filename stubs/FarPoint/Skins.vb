' Stand-in for FarPoint Spread: the looks a screen gives a spread — skins, scroll-bar, focus,
' selection and interface renderers. They only carry the settings the designers make (plain
' properties); the stand-in draws its grid in one plain look.

Namespace FarPoint.Win.Spread

    Public Class FlatScrollBarRenderer
        Public Property BackColor As Color
        Public Property ArrowColor As Color
        Public Property BorderActiveColor As Color
        Public Property TrackBarBackColor As Color
    End Class

    Public Class EnhancedScrollBarRenderer
    End Class

    Public Class EnhancedFocusIndicatorRenderer
    End Class

    Public Class FlatFocusIndicatorRenderer
    End Class

    Public Class EditingFocusIndicatorRenderer
    End Class

    Public Class SolidFocusIndicatorRenderer
        Public Property Color As Color
        Public Property Thickness As Integer
        Public Sub New(color As Color, thickness As Integer)
            Me.Color = color : Me.Thickness = thickness
        End Sub
    End Class

    Public Class DefaultSelectionRenderer
    End Class

    Public Class EnhancedInterfaceRenderer
        Public Property ScrollBoxBackgroundColor As Color
        Public Property SheetTabLowerActiveColor As Color
        Public Property SheetTabLowerNormalColor As Color
        Public Property SheetTabUpperActiveColor As Color
        Public Property SheetTabUpperNormalColor As Color
        Public Property TabStripBackgroundColor As Color
    End Class

    Public Class StatusBarSkin
        Public Property Name As String = ""
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property ZoomButtonHoverColor As Color
        Public Property ZoomSliderColor As Color
        Public Property ZoomSliderHoverColor As Color
        Public Property ZoomSliderTrackColor As Color
    End Class

    Public Class SpreadSkin
        Public Property Name As String = ""
        Public Property DefaultStyle As NamedStyle
        Public Property ColumnHeaderDefaultStyle As NamedStyle
        Public Property RowHeaderDefaultStyle As NamedStyle
        Public Property ColumnFooterDefaultStyle As NamedStyle
        Public Property CornerDefaultStyle As NamedStyle
        Public Property FilterBarDefaultStyle As NamedStyle
        Public Property FilterBarHeaderDefaultStyle As NamedStyle
        Public Property FocusRenderer As Object
        Public Property ScrollBarRenderer As Object
        Public Property InterfaceRenderer As Object
        Public Property SelectionRenderer As Object
        Public Property StatusBarSkin As StatusBarSkin
    End Class

    Public Class SheetSkin
        Public Property Name As String = ""
        Public Sub New()
        End Sub
        ''' <summary>A named skin with the colours, grid lines, flags and style names the designer lists (kept as given).</summary>
        Public Sub New(name As String, ParamArray settings As Object())
            ' The settings are only stored in this stub and nothing applies them to a sheet,
            ' unlike FarPoint, whose SheetSkin sets the colours, grid lines and styles it holds
            ' when applied.
            Me.Name = name : Me.Settings = settings
        End Sub
        Public ReadOnly Property Settings As Object()
    End Class

    Public NotInheritable Class DefaultSpreadSkins
        ''' <summary>
        ''' Both skins here carry only a name, with no styles or renderers, unlike FarPoint, whose
        ''' built-in skins come with their own colours and styles.
        ''' </summary>
        Public Shared ReadOnly Property Office2007 As New SpreadSkin With {.Name = "Office2007"}
        Public Shared ReadOnly Property Office2016White As New SpreadSkin With {.Name = "Office2016White"}
    End Class

    Public NotInheritable Class DefaultSkins
        Public Shared ReadOnly Property [Default] As New SheetSkin With {.Name = "Default"}
    End Class

End Namespace
