' Stand-in for the vendor's DevExpress.XtraBars.FluentDesignSystem namespace. FluentDesignForm is an
' XtraForm (a Form); its FluentDesignFormControl is a strip docked at the top that shows the form's
' title, and its FluentDesignFormContainer is the Panel that holds the form's controls. The icon image
' is kept only (the window keeps its own icon).
Imports DevExpress.XtraEditors

Namespace DevExpress.XtraBars.FluentDesignSystem

    Public Class FluentDesignForm
        Inherits XtraForm
        Public Property ControlContainer As FluentDesignFormContainer
        Public Property FluentDesignFormControl As FluentDesignFormControl
        Public ReadOnly Property IconOptions As New IconOptions
    End Class

    Public Class IconOptions
        Public Property Image As Image
    End Class

    Public Class FluentDesignFormContainer
        Inherits Panel
    End Class

    ''' <summary>A Label docked at the top that shows the text of FluentDesignForm as it changes.</summary>
    Public Class FluentDesignFormControl
        Inherits Label
        Implements ISupportInitialize
        Private _form As Form
        Public Sub New()
            Dock = DockStyle.Top
            TextAlign = ContentAlignment.MiddleLeft
        End Sub
        Public Property FluentDesignForm As Form
            Get
                Return _form
            End Get
            Set(value As Form)
                If _form IsNot Nothing Then RemoveHandler _form.TextChanged, AddressOf ShowTitle
                _form = value
                If _form IsNot Nothing Then AddHandler _form.TextChanged, AddressOf ShowTitle
                ShowTitle(Me, EventArgs.Empty)
            End Set
        End Property
        Private Sub ShowTitle(sender As Object, e As EventArgs)
            Text = If(_form Is Nothing, "", _form.Text)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
