Imports System.IO
Imports System.Net
Imports Mono.Data.Sqlite
Imports Xunit

' Opens the page on the site that tests/run starts, for pending users inserted into its database.
Public Class ActivateAccountTests
    ''' <summary>
    ''' Resolves four directories up from the test output folder to src/, where the database and
    ''' templates live; other paths are appended to it directly, so the trailing slash is needed.
    ''' </summary>
    Private ReadOnly Src As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/")

    Private Function Open(ByVal query As String) As String
        ' The query is appended verbatim, so an empty string requests the page with no parameters.
        Return New WebClient().DownloadString("http://127.0.0.1:8080/ActivateAccount.aspx" & query)
    End Function

    Private Function Sql(ByVal query As String, ByVal id As String) As Object
        Using con As New SqliteConnection("Data Source=" & Src & "App_Data/CAS.db")
            Dim cmd As New SqliteCommand(query, con)
            cmd.Parameters.AddWithValue("@id", id)
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function PendingUser() As String
        Dim id As String = Guid.NewGuid().ToString()
        ' Only ActivationId is set, so the other columns take the table's defaults.
        Sql("INSERT INTO PortalUser (ActivationId) VALUES (@id)", id)
        Return id
    End Function

    Private Function State(ByVal id As String) As Object
        ' Joins both columns into one string such as "1 Active", so a single comparison checks
        ' flag and status together.
        Return Sql("SELECT IsActivated || ' ' || Status FROM PortalUser WHERE ActivationId = @id", id)
    End Function

    <Fact>
    Public Sub PendingUserIsActivatedAndShownTheTemplate()
        Dim id As String = PendingUser()
        Dim html As String = Open("?ActivationId=" & id)
        Assert.Contains("<div id=""divActivation""", html)
        Assert.Contains("<h2>Registration complete</h2>", html)
        Assert.Equal("1 Active", State(id))
    End Sub

    <Fact>
    Public Sub ActivatedUnknownOrMissingIdShowsTheFailurePanel()
        Dim query As String = "?ActivationId=" & PendingUser()
        ' Activating once first makes the reused query an already activated id, so the loop covers
        ' used, unknown and absent ids.
        Open(query)
        For Each q As String In {query, "?ActivationId=" & Guid.NewGuid().ToString(), ""}
            Dim html As String = Open(q)
            Assert.Contains("<div id=""divActFailed""", html)
            Assert.DoesNotContain("id=""divActivation""", html)
        Next
    End Sub

    <Fact>
    Public Sub MissingTemplateShowsTheFailurePanelAndLeavesTheUserPending()
        Dim template As String = Src & "html/RegistrationComplete.html"
        Dim id As String = PendingUser()
        ' Renaming the template hides it from the page; the Finally block restores it even when
        ' the assertion fails, which later tests rely on.
        File.Move(template, template & ".aside")
        Try
            Assert.Contains("<div id=""divActFailed""", Open("?ActivationId=" & id))
        Finally
            File.Move(template & ".aside", template)
        End Try
        ' The user must still be pending, so a failed template load leaves the activation undone.
        Assert.Equal("0 Pending", State(id))
    End Sub
End Class
