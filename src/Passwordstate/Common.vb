Namespace Passwordstate

    Public Class Common

        ''' <summary>
        ''' Opens a connection to the database that web.config names.
        ''' </summary>
        Public Shared Function OpenConnection() As SqlConnection

            Dim myConnection As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            myConnection.Open()
            Return myConnection

        End Function

        ''' <summary>
        ''' On a session's first request, fills the session values of the signed-in user from their account and
        ''' the system settings. A user with no account gets none of them. The first of these after the
        ''' application starts also fills the application's maintenance mode state.
        ''' </summary>
        Public Shared Sub QuerySessionStatus(ByVal strPage As String)

            Dim Session As SessionState.HttpSessionState = HttpContext.Current.Session
            Dim Application As HttpApplicationState = HttpContext.Current.Application
            Dim SQL As String

            If Session("UserID") IsNot Nothing Then Exit Sub

            SQL = "SELECT [UserAccounts].[UserID], [UserAccounts].[SecurityAdministrator], [UserAccounts].[CultureInfo] AS [UserCultureInfo], "
            SQL += "[SystemSettings].[CultureInfo], [BuildNo], [BrowserBuildNo], [MobileBuildNo], [AgentBuildNo], [FIPSMode], [FormsBasedAuthentication], [MaintenanceModeUserID] "
            SQL += "FROM [UserAccounts], [SystemSettings] WHERE [UserAccounts].[UserID] = @UserID"

            Using myConnection As SqlConnection = OpenConnection(), myCommand As New SqlCommand(SQL, myConnection)
                myCommand.Parameters.AddWithValue("@UserID", HttpContext.Current.User.Identity.Name)
                Using myReader As SqlDataReader = myCommand.ExecuteReader()
                    If myReader.Read() Then
                        Session("UserID") = myReader("UserID")
                        Session("UserIsAdministrator") = myReader("SecurityAdministrator")
                        Session("UserCultureInfo") = myReader("UserCultureInfo")
                        Session("CultureInfo") = myReader("CultureInfo")
                        Session("BuildNo") = myReader("BuildNo")
                        Session("BrowserBuildNo") = myReader("BrowserBuildNo")
                        Session("MobileBuildNo") = myReader("MobileBuildNo")
                        Session("AgentBuildNo") = myReader("AgentBuildNo")
                        Session("FIPSMode") = myReader("FIPSMode").ToString
                        Session("FormsBasedAuthentication") = myReader("FormsBasedAuthentication").ToString
                        ' Each web server of a pair says in its own web.config whether it is the passive one.
                        Session("PassiveNode") = CBool(ConfigurationManager.AppSettings("PassiveNode"))
                        If Application("MaintenanceModeUserID") Is Nothing Then
                            Application("MaintenanceModeUserID") = myReader("MaintenanceModeUserID")
                        End If
                    End If
                End Using
            End Using

        End Sub

        ''' <summary>
        ''' The style block for a page's head, from the styling in the system settings.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String

            Using myConnection As SqlConnection = OpenConnection(), myCommand As New SqlCommand("SELECT [CSSStyling] FROM [SystemSettings]", myConnection)
                Return "<style type=""text/css"">" + myCommand.ExecuteScalar().ToString + "</style>"
            End Using

        End Function

        ''' <summary>
        ''' One row of figures for the About page: accounts, security administrators, shared password lists, the
        ''' passwords in them and how many of those have expired, and audit events.
        ''' </summary>
        Public Shared Function QueryStatistics() As DataTable

            Dim SQL As String = ""
            Dim StatisticsDataTable As New DataTable

            SQL = "SELECT (SELECT COUNT(*) FROM [UserAccounts]) AS Users, "
            SQL += "(SELECT COUNT(*) FROM [UserAccounts] WHERE [SecurityAdministrator] = 1) AS SecurityAdministrators, "
            SQL += "(SELECT COUNT(*) FROM [PasswordLists] WHERE [PrivatePasswordList] = 0) AS SharedPasswordLists, "
            SQL += "(SELECT COUNT(*) FROM [Passwords] INNER JOIN [PasswordLists] ON [Passwords].[PasswordListID] = [PasswordLists].[PasswordListID] WHERE [PrivatePasswordList] = 0) AS SharedPasswords, "
            SQL += "(SELECT COUNT(*) FROM [Passwords] INNER JOIN [PasswordLists] ON [Passwords].[PasswordListID] = [PasswordLists].[PasswordListID] WHERE [PrivatePasswordList] = 0 AND [ExpiryDate] < @CurrentDateTime) AS ExpiredSharedPasswords, "
            SQL += "(SELECT COUNT(*) FROM [Auditing]) AS AuditEvents"

            Using myConnection As SqlConnection = OpenConnection(), myCommand As New SqlCommand(SQL, myConnection)
                myCommand.Parameters.AddWithValue("@CurrentDateTime", GetCurrentDateTime())
                Using myAdapter As New SqlDataAdapter(myCommand)
                    myAdapter.Fill(StatisticsDataTable)
                End Using
            End Using

            Return StatisticsDataTable

        End Function

        ''' <summary>
        ''' The web server's current date and time.
        ''' </summary>
        Public Shared Function GetCurrentDateTime() As DateTime

            Return DateTime.Now

        End Function

    End Class

End Namespace
