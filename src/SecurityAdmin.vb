Namespace Passwordstate

    ''' <summary>
    ''' Holding a role means the securityadminroles table has at least one row pairing the current
    ''' request's user name with that role.
    ''' </summary>
    Public Class SecurityAdmin

        ' True when the signed-in user holds the given security administrator role.
        Public Shared Function QueryIfSecurityAdminRole(ByVal role As String) As Boolean
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Database").ConnectionString),
                  command As New NpgsqlCommand("SELECT COUNT(*) FROM securityadminroles WHERE username = @username AND role = @role", connection)
                command.Parameters.AddWithValue("username", HttpContext.Current.User.Identity.Name)
                command.Parameters.AddWithValue("role", role)
                connection.Open()
                ' COUNT(*) comes back from Npgsql as a bigint, hence CLng; one matching row or
                ' several, duplicates included, gives True, and none gives False.
                Return CLng(command.ExecuteScalar()) > 0
            End Using
        End Function

    End Class

End Namespace
