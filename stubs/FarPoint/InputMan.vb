' Stand-in for GrapeCity InputMan's cell types for Spread: GcTextBoxCellType, a text cell that shows
' (and edits) several lines when Multiline is set. The shortcut keys are kept as given.

Namespace GrapeCity.Win.Spread.InputMan.CellType

    Public Class ShortcutDictionaryEntry
        Public Property Keys As Keys
        Public Property Action As String = ""
        Public Sub New()
        End Sub
        Public Sub New(keys As Keys, action As String)
            Me.Keys = keys : Me.Action = action
        End Sub
    End Class

    Public Class InputManCellTypeBase
        Inherits FarPoint.Win.Spread.CellType.BaseCellType
        Public Property ShortcutKeys As New List(Of ShortcutDictionaryEntry)
        Public Property ClearCollection As Boolean
    End Class

    Public Class GcTextBoxCellType
        Inherits InputManCellTypeBase
        Public Property Multiline As Boolean

        Friend Overrides Function Alignment(value As Object) As FarPoint.Win.Spread.CellHorizontalAlignment
            Return FarPoint.Win.Spread.CellHorizontalAlignment.Left
        End Function

        Friend Overrides ReadOnly Property WrapsText As Boolean
            Get
                Return Multiline
            End Get
        End Property
    End Class

End Namespace
