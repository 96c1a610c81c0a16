' Stand-in for the vendor's DevExpress.XtraEditors.Controls namespace: the enums the designers set, the
' editor buttons they list (kept only; the stand-in combos show their own drop-down arrow) and the
' checked item of a CheckedComboBoxEdit, which holds its value and check state.
Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Combo
        Delete
    End Enum

    Public Enum TextEditStyles
        Standard
        HideTextEditor
    End Enum

    Public Enum CheckBoxStyle
        [Default]
        SvgRadio1
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
    End Enum

    Public Class EditorButton
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    ''' <summary>An item of a checked list: its value (shown by ToString) and whether it is checked.</summary>
    Public Class CheckedListBoxItem
        Private _checkState As CheckState
        Friend Collection As CheckedListBoxItemCollection
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property CheckState As CheckState
            Get
                Return _checkState
            End Get
            Set(value As CheckState)
                _checkState = value
                Collection?.OnCheckStateChanged()
            End Set
        End Property
        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    ''' <summary>The items of a CheckedComboBoxEdit; Add takes the item's value. CheckStateChanged tells of a check changing.</summary>
    Public Class CheckedListBoxItemCollection
        Inherits List(Of CheckedListBoxItem)
        Public Event CheckStateChanged As EventHandler
        Public Shadows Function Add(value As Object) As CheckedListBoxItem
            Dim item = If(TryCast(value, CheckedListBoxItem), New CheckedListBoxItem(value))
            item.Collection = Me
            MyBase.Add(item)
            OnCheckStateChanged()
            Return item
        End Function
        Friend Sub OnCheckStateChanged()
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
