' Stand-in for DevComponents DotNetBar.Rendering: the global renderer and the colour tables that
' the screens fill. The renderer's button colour list starts with one named table for each
' predefined button colour (eButtonColor other than Default, eight in all) and takes the tables
' that the screens add; a ButtonX whose CustomColorName names a table in it takes that table's
' Default text and background colours. The SuperTab colour tables only hold what they are given.
Namespace DevComponents.DotNetBar.Rendering

    ''' <summary>Holds the renderer that every control of the application shares.</summary>
    Public NotInheritable Class GlobalManager
        Private Sub New()
        End Sub

        Public Shared Property Renderer As BaseRenderer = New Office2007Renderer()
    End Class

    Public MustInherit Class BaseRenderer
    End Class

    Public Class Office2007Renderer
        Inherits BaseRenderer

        Public Property ColorTable As New Office2007ColorTable
    End Class

    Public Class Office2007ColorTable
        Public ReadOnly Property ButtonItemColors As New List(Of Office2007ButtonItemColorTable)

        Public Sub New()
            For Each predefined As eButtonColor In [Enum].GetValues(GetType(eButtonColor))
                If predefined <> eButtonColor.Default Then
                    ButtonItemColors.Add(New Office2007ButtonItemColorTable With {.Name = predefined.ToString()})
                End If
            Next
        End Sub

        ''' <summary>The table registered under the given name, or Nothing.</summary>
        Friend Function FindButtonItemColors(name As String) As Office2007ButtonItemColorTable
            Return ButtonItemColors.FirstOrDefault(Function(table) table.Name = name)
        End Function
    End Class

    ''' <summary>The colours of a button in its normal, mouse-over and pressed states.</summary>
    Public Class Office2007ButtonItemColorTable
        Public Property Name As String = ""
        Public Property [Default] As New Office2007ButtonItemStateColorTable
        Public Property MouseOver As New Office2007ButtonItemStateColorTable
        Public Property Pressed As New Office2007ButtonItemStateColorTable
    End Class

    Public Class Office2007ButtonItemStateColorTable
        Public Property OuterBorder As New LinearGradientColorTable
        Public Property TopBackground As New LinearGradientColorTable
        Public Property BottomBackground As New LinearGradientColorTable
        Public Property BottomBackgroundHighlight As New LinearGradientColorTable
        Public Property Text As Color = Color.Empty
    End Class

    Public Class LinearGradientColorTable
        Public Property Start As Color = Color.Empty
        Public Property [End] As Color = Color.Empty
    End Class

    Public Class SuperTabLinearGradientColorTable
        Public Property Colors As Color() = New Color() {}
        Public Property GradientAngle As Integer = 90
    End Class

    Public Class SuperTabColorTable
        Public Property Background As New SuperTabLinearGradientColorTable
    End Class

    Public Class SuperTabPanelItemColorTable
        Public Property Background As New SuperTabLinearGradientColorTable
    End Class

    Public Class SuperTabPanelColorTable
        Public Property [Default] As New SuperTabPanelItemColorTable
        Public Property Bottom As New SuperTabPanelItemColorTable
    End Class

End Namespace
