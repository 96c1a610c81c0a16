''' <summary>
''' Checks that the shared database fixture can query schema cs2002 and that this schema holds at
''' least one table.
''' </summary>
<Collection("Database")>
Public Class DatabaseTests
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub SchemaIsLoaded()
        Assert.True(CInt(db.Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = @p0", "cs2002")) > 0)
    End Sub
End Class
