' Stand-in for DevComponents DotNetBar: the form classes (OfficeForm, RibbonForm), the
' StyleManager component and MessageBoxEx. The forms are plain Windows Forms forms; the style
' manager keeps the style it is given; MessageBoxEx shows the standard message box.
Namespace DevComponents.DotNetBar

    ''' <summary>A plain Form; EnableGlass is kept as set.</summary>
    Public Class OfficeForm
        Inherits Form

        Public Property EnableGlass As Boolean = True
    End Class

    ''' <summary>A plain Form; EnableGlass is kept as set.</summary>
    Public Class RibbonForm
        Inherits Form

        Public Property EnableGlass As Boolean = True
    End Class

    ''' <summary>Holds the application style that the designer sets.</summary>
    Public Class StyleManager
        Inherits Component

        Public Property ManagerStyle As eStyle
        Public Property ManagerColorTint As Color = Color.Empty
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
    End Class

    ''' <summary>Shows the standard Windows Forms message box.</summary>
    Public NotInheritable Class MessageBoxEx
        Private Sub New()
        End Sub

        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables

    ''' <summary>The two base colours of a metro colour scheme, kept as given.</summary>
    Public Class MetroColorGeneratorParameters
        Public Property CanvasColor As Color
        Public Property BaseColor As Color

        Public Sub New(canvasColor As Color, baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub
    End Class

End Namespace
