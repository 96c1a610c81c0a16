' Stand-in for the vendor's DevExpress.XtraEditors.Repository namespace: the "Properties" object of each
' editor. Each is made by its editor and acts on it: maximum length, read-only, caption, the combo's
' items, edit style and drop-down rows go straight to the Windows Forms control underneath; formats,
' skins and editor buttons are kept only.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Implements ISupportInitialize
        Protected ReadOnly Owner As Control
        Public Sub New(owner As Control)
            Me.Owner = owner
            Appearance = New AppearanceObject(owner)
        End Sub
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Sub New(owner As Control)
            MyBase.New(owner)
        End Sub
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property MaxLength As Integer
            Get
                Return If(TypeOf Owner Is ComboBox, DirectCast(Owner, ComboBox).MaxLength, DirectCast(Owner, TextBoxBase).MaxLength)
            End Get
            Set(value As Integer)
                If TypeOf Owner Is ComboBox Then DirectCast(Owner, ComboBox).MaxLength = value Else DirectCast(Owner, TextBoxBase).MaxLength = value
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return If(TypeOf Owner Is TextBoxBase, DirectCast(Owner, TextBoxBase).ReadOnly, Not Owner.Enabled)
            End Get
            Set(value As Boolean)
                If TypeOf Owner Is TextBoxBase Then DirectCast(Owner, TextBoxBase).ReadOnly = value Else Owner.Enabled = Not value
            End Set
        End Property
    End Class

    ''' <summary>A combo's list: Items is the ComboBox's own item list; HideTextEditor makes it a pick-only list.</summary>
    Public Class RepositoryItemComboBox
        Inherits RepositoryItemTextEdit
        Public Sub New(owner As ComboBox)
            MyBase.New(owner)
        End Sub
        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return DirectCast(Owner, ComboBox).Items
            End Get
        End Property
        Public Property TextEditStyle As TextEditStyles
            Get
                Return If(DirectCast(Owner, ComboBox).DropDownStyle = ComboBoxStyle.DropDown, TextEditStyles.Standard, TextEditStyles.HideTextEditor)
            End Get
            Set(value As TextEditStyles)
                DirectCast(Owner, ComboBox).DropDownStyle = If(value = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            End Set
        End Property
        Public Property DropDownRows As Integer
            Get
                Return DirectCast(Owner, ComboBox).MaxDropDownItems
            End Get
            Set(value As Integer)
                DirectCast(Owner, ComboBox).MaxDropDownItems = Math.Max(1, Math.Min(100, value))
            End Set
        End Property
    End Class

    ''' <summary>A checked combo's list: its items with their check states, and the caption of the select-all row.</summary>
    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemTextEdit
        Public Sub New(owner As Control)
            MyBase.New(owner)
        End Sub
        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Public Property AllowMultiSelect As Boolean
        Public Property SelectAllItemCaption As String = ""
        ''' <summary>Rows the drop-down list shows at once.</summary>
        Public Property DropDownRows As Integer = 8
    End Class

    ''' <summary>A check box's caption (its Text) and radio group: boxes of one group in one container exclude each other.</summary>
    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Sub New(owner As CheckBox)
            MyBase.New(owner)
        End Sub
        Public Property Caption As String
            Get
                Return Owner.Text
            End Get
            Set(value As String)
                Owner.Text = value
            End Set
        End Property
        Public Property RadioGroupIndex As Integer = -1
        Public ReadOnly Property CheckBoxOptions As New CheckBoxOptions
    End Class

    Public Class CheckBoxOptions
        Public Property Style As CheckBoxStyle
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Sub New(owner As ProgressBar)
            MyBase.New(owner)
        End Sub
    End Class

End Namespace
