''' <summary>
''' Contract for a view: it exposes a date string, takes a title and a controller, fills combo items
''' from a dictionary, draws models into a spread sheet, and turns a value into label content.
''' </summary>
Public Interface IJdView

    ReadOnly Property Ymd As String
    WriteOnly Property Title As String
    Sub SetController(Controller As JdWaitController)
    Sub AddJinchalComboItems(dict As Dictionary(Of String, String))

    Sub DisplayToSpreadByJdos(spr As FarPoint.Win.Spread.SheetView, jdes As List(Of pelnodexModCommon.JdModel))
    Function DisplayToLableText(value As String) As Object

End Interface
