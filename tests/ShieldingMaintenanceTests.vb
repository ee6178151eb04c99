Imports System.Configuration
Imports System.Reflection
Imports System.Windows.Forms
Imports Npgsql
Imports Xunit

''' <summary>
''' The connection, browsing, New, Edit, Undo, Save and Delete, against M01.Shielding holding A, B and C,
''' with the connections set by the program's own SetDataSources and Form1 opened as the program opens it.
''' </summary>
Public Class ShieldingMaintenanceTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own freshly opened form on
    ''' freshly seeded rows.
    ''' </summary>
    Private ReadOnly Form As Form1

    Public Sub New()
        ' The program's own private SetDataSources is run through reflection, so the business
        ' objects get the connection strings the program itself would set; it has to come before
        ' any form or record fills.
        GetType(AppMain).GetMethod("SetDataSources", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        ' Emptying the table first means every test starts from exactly these three rows, whatever
        ' earlier tests inserted or deleted. The rows go in as B, C, A, so the form opening on A
        ' shows its order does not come from insertion order.
        Sql("DELETE FROM M01.Shielding; INSERT INTO M01.Shielding (ShdLabel, ShdDescription) VALUES (@p0, @p1), (@p2, @p3), (@p4, @p5)",
            "B", "Second", "C", "Third", "A", "First")
        Form = New Form1()
        ' The form is shown, not just built, so that it loads before any button is clicked.
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the form is released here; the rows a test changed are reset by the next test's
        ' constructor.
        Form.Dispose()
    End Sub

    ''' <summary>Runs the SQL straight on the database, with the values as parameters @p0, @p1 and so on.</summary>
    Friend Shared Function Sql(ByVal CommandText As String, ByVal ParamArray Values As Object()) As Object
        ' This connects by the connection string named WindowsApplication1, bypassing the
        ' program's connection handling, so the assertions check the database itself.
        Using Connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("WindowsApplication1").ConnectionString)
            Connection.Open()
            Dim Command As New NpgsqlCommand(CommandText, Connection)
            For Index As Integer = 0 To Values.Length - 1
                ' Each value becomes parameter p0, p1 and so on, by its position in Values.
                Command.Parameters.AddWithValue("p" & Index, Values(Index))
            Next
            ' ExecuteScalar gives the first column of the first row, or Nothing when the statement
            ' returns no rows.
            Return Command.ExecuteScalar()
        End Using
    End Function

    Private Sub Click(ByVal Button As String)
        ' Find searches nested controls as well, and takes the first match. The button is picked
        ' by its item name, not by its caption.
        CType(Form.Controls.Find("MaintenanceFormToolStrip1", True)(0), ToolStrip).Items(Button).PerformClick()
    End Sub

    Private Function Box(ByVal Name As String) As TextBox
        Return CType(Form.Controls.Find(Name, True)(0), TextBox)
    End Function

    <Fact>
    Public Sub SetDataSourcesConnectsToTheShieldingTable()
        Dim Records As New Shielding()
        ' This is a business object of its own, apart from the form's, and all three seeded rows
        ' are expected.
        Records.FillAll()
        Assert.Equal(3, Records.Count)
    End Sub

    <Fact>
    Public Sub FormShowsTheRecordsInLabelOrder()
        ' Textbox2 shows the label and Textbox1 the description of the current record.
        Assert.Equal("A", Box("Textbox2").Text)
        Assert.Equal("First", Box("Textbox1").Text)
        Click("Next")
        Assert.Equal("B", Box("Textbox2").Text)
        Assert.Equal("Second", Box("Textbox1").Text)
    End Sub

    <Fact>
    Public Sub NewAndSaveInsertsTheRecordWithItsNewID()
        Click("New")
        ' Setting Text stands in for typing, which is how the boxes pass values into the new
        ' record.
        Box("Textbox2").Text = "D"
        Box("Textbox1").Text = "Fourth"
        Click("Save")
        ' This passes only if the ID the database generated on insert was written back into the
        ' form's current record.
        Assert.Equal(CType(Form.PrimaryBusinessObject, Shielding).ShdID, Sql("SELECT ShdID FROM M01.Shielding WHERE ShdLabel = @p0 AND ShdDescription = @p1", "D", "Fourth"))
    End Sub

    <Fact>
    Public Sub EditAndSaveUpdatesTheRecord()
        ' The form opens on A, so A is the record that gets edited.
        Click("Edit")
        Box("Textbox1").Text = "Changed"
        Click("Save")
        Assert.Equal("Changed", Sql("SELECT ShdDescription FROM M01.Shielding WHERE ShdLabel = @p0", "A"))
    End Sub

    <Fact>
    Public Sub UndoPutsBackTheSavedValuesAndDropsANewRecord()
        Click("Edit")
        Box("Textbox1").Text = "Changed"
        Click("Undo")
        Assert.Equal("First", Box("Textbox1").Text)
        Click("New")
        Click("Undo")
        ' The in-memory count is still 3 after New then Undo, so the added row was dropped.
        Assert.Equal(3, Form.PrimaryBusinessObject.Count)
        Assert.Equal("First", Sql("SELECT ShdDescription FROM M01.Shielding WHERE ShdLabel = @p0", "A"))
        ' In PostgreSQL, count(*) is a bigint, which Npgsql returns as a Long; so the expected
        ' value is 3L, not 3.
        Assert.Equal(3L, Sql("SELECT count(*) FROM M01.Shielding"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRecordFromTheDatabaseAndTheForm()
        ' Deleting A leaves B at the same index, so the form moves to B.
        Click("Delete")
        Assert.Equal("B", Box("Textbox2").Text)
        Assert.Equal(0L, Sql("SELECT count(*) FROM M01.Shielding WHERE ShdLabel = @p0", "A"))
    End Sub

End Class
