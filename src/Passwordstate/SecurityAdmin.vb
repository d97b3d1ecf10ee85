Namespace Passwordstate

    Public Class SecurityAdmin

        ''' <summary>
        ''' Whether the session's user holds the named security administrator role.
        ''' </summary>
        Public Shared Function QueryIfSecurityAdminRole(ByVal strRole As String) As Boolean

            Dim SQL As String = "SELECT COUNT(*) FROM [SecurityAdministratorRoles] WHERE [UserID] = @UserID AND [Role] = @Role"

            Using myConnection As SqlConnection = Common.OpenConnection(), myCommand As New SqlCommand(SQL, myConnection)
                ' Session("UserID") is set only by Common.QuerySessionStatus for a user with an
                ' account; when it is missing, ToString on Nothing throws, so that call must come
                ' first.
                myCommand.Parameters.AddWithValue("@UserID", HttpContext.Current.Session("UserID").ToString)
                myCommand.Parameters.AddWithValue("@Role", strRole)
                ' Any matching row, duplicates included, gives True.
                Return CInt(myCommand.ExecuteScalar()) > 0
            End Using

        End Function

    End Class

End Namespace
