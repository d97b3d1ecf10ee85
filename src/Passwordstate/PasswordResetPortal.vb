Namespace Passwordstate.PasswordResetPortal

    Public Class SystemSetting

        ''' <summary>
        ''' The build number that the password reset portal keeps in its own settings table.
        ''' </summary>
        Public Shared Function GetPasswordResetPortalBuildNo() As String

            Using myConnection As SqlConnection = Common.OpenConnection(), myCommand As New SqlCommand("SELECT [BuildNo] FROM [PasswordResetPortalSystemSettings]", myConnection)
                Return myCommand.ExecuteScalar().ToString
            End Using

        End Function

    End Class

End Namespace
