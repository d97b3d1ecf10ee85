Namespace Passwordstate

    Public Class SystemSetting

        ''' <summary>
        ''' Turns maintenance mode off, in the system settings and in the application state that every session
        ''' reads.
        ''' </summary>
        Public Shared Sub DisableMaintenanceMode()

            Using myConnection As SqlConnection = Common.OpenConnection(), myCommand As New SqlCommand("UPDATE [SystemSettings] SET [MaintenanceModeUserID] = @MaintenanceModeUserID", myConnection)
                myCommand.Parameters.AddWithValue("@MaintenanceModeUserID", "")
                myCommand.ExecuteNonQuery()
            End Using
            HttpContext.Current.Application("MaintenanceModeUserID") = ""

        End Sub

    End Class

End Namespace
