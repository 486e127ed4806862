Imports System.Configuration
Imports Mono.Data.Sqlite

Namespace Cylaza.Sysatro.CAS.Domain
    Public Class PortalUserBLL
        ''' <summary>
        ''' Sets the activation flag and status of the not yet activated user with this id; True when a row changed.
        ''' </summary>
        Public Function ActivateUser(ByVal ActivationId As String) As Boolean
            Using con As New SqliteConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
                Dim cmd As New SqliteCommand("UPDATE PortalUser SET IsActivated = 1, Status = 'Active' WHERE ActivationId = @ActivationId AND IsActivated = 0", con)
                cmd.Parameters.AddWithValue("@ActivationId", ActivationId)
                con.Open()
                Return cmd.ExecuteNonQuery() > 0
            End Using
        End Function
    End Class
End Namespace
