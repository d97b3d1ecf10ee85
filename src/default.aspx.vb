' Shows administrators a summary of build numbers, authentication mode, server names and usage
' statistics, and controls maintenance mode. On the first request it checks session status, sends
' non-administrators to an error page, fills the labels, and then picks which maintenance panel to
' show and whether the enable button works. Postbacks skip that setup. The button handlers either
' redirect, turn maintenance mode off, or time a read of up to 1000 audit rows and pass the start
' and end times to client script.
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Net
Imports System.Globalization
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.UI
Imports Passwordstate

Partial Class admin_default
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Setup runs only on the first request, so button clicks do not re-query the statistics or
        ' re-check roles.
        If Me.Page.IsPostBack = False Then

            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)
            litHead.Text = Environment.NewLine + Common.ReturnCSSStyling()

            ' Passing True ends the response, so nothing below runs for a non-administrator.
            If Session("UserIsAdministrator") = False Then
                Response.Redirect("/error/nonsecurityadmin.aspx", True)
            End If

            PopulateFields()

            ' A non-empty application-wide user ID means maintenance mode is on for every session,
            ' so only the panel for turning it off is shown.
            If Application("MaintenanceModeUserID") <> "" Then
                MaintenanceModeDiv.Visible = True
                EnableMaintenanceModeDiv.Visible = False
                MaintenanceModeLabel.Text = "Maintenance Mode - Active"
                MaintenanceModeLabel.ForeColor = Drawing.Color.Red
            Else
                MaintenanceModeDiv.Visible = False
                EnableMaintenanceModeDiv.Visible = True

                ' Without the system settings role, only the emergency access account may still
                ' enable maintenance. For anyone else the button is disabled, its client click
                ' script is removed, and a notice explains why.
                If SecurityAdmin.QueryIfSecurityAdminRole("PS System Settings") = False And HttpContext.Current.Session("UserID") <> "Passwordstate\EmergencyAccess" Then
                    EnableMaintenanceButton.Enabled = False
                    EnableMaintenanceButton.OnClientClick = Nothing
                    EnableMaintenanceButton.CssClass = "stLink2_Disabled"
                    MissingRoleDiv.Visible = True
                End If
            End If

            ' This runs after the role check, so on a passive node the button is disabled even for
            ' users who hold the role, though the missing-role notice is not shown.
            If Session("PassiveNode") = True Then
                EnableMaintenanceButton.Enabled = False
                EnableMaintenanceButton.OnClientClick = Nothing
                EnableMaintenanceButton.CssClass = "stLink2_Disabled"
            End If

        End If

    End Sub

    Sub PopulateFields()

        Dim UsersDataTable As New DataTable
        Dim UsersDataRow As DataRow
        Dim mySqlConnectionStringBuilder As SqlConnectionStringBuilder

        ' Build numbers are read from session values set elsewhere, not queried here.
        BuildNoLabel.Text = Session("BuildNo")
        BrowserBuildNo.Text = Session("BrowserBuildNo")
        MobileBuildNo.Text = Session("MobileBuildNo")
        RemoteSitesLabel.Text = Session("AgentBuildNo")

        ResetPortalLabel.Text = PasswordResetPortal.SystemSetting.GetPasswordResetPortalBuildNo()

        If Session("FIPSMode") = "True" Then
            FIPSLabel.Text = "Yes"
        Else
            FIPSLabel.Text = "No"
        End If

        ' Only the exact string "False" selects Active Directory; any other value, including an
        ' empty one, is shown as forms-based.
        If Session("FormsBasedAuthentication") = "False" Then
            AuthenticationModel.Text = "Active Directory Authentication"
        Else
            AuthenticationModel.Text = "Forms-Based Authentication"
        End If

        WebServerName.Text = Dns.GetHostName

        ' Only the data source part of the connection string is shown; for "Data
        ' Source=SQL01;Initial Catalog=X" the label reads "SQL01".
        mySqlConnectionStringBuilder = New SqlConnectionStringBuilder(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
        DatabaseServerName.Text = mySqlConnectionStringBuilder.DataSource

        UsersDataTable = Common.QueryStatistics()

        ' Every row overwrites the same labels, so with several rows the last one wins, and with
        ' none the labels keep their markup text.
        For Each UsersDataRow In UsersDataTable.Rows
            UsersLabel.Text = UsersDataRow("Users").ToString
            SharedPasswordsLabel.Text = UsersDataRow("SharedPasswords").ToString
            ExpiredSharedPasswordsLabel.Text = UsersDataRow("ExpiredSharedPasswords").ToString
            SharedPasswordListsLabel.Text = UsersDataRow("SharedPasswordLists").ToString
            SecurityAdministratorsLabel.Text = UsersDataRow("SecurityAdministrators")
            AuditEventsLabel.Text = UsersDataRow("AuditEvents").ToString
        Next
        UsersDataTable.Dispose()

    End Sub

    Protected Sub MaintenanceModeButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MaintenanceModeButton.Click

        SystemSetting.DisableMaintenanceMode()

        ' The panels are swapped here because Page_Load skips its setup on postback. The queued
        ' client function runs once the response loads.
        MaintenanceModeDiv.Visible = False
        EnableMaintenanceModeDiv.Visible = True

        ScriptManager.RegisterStartupScript(Me, [GetType](), "AnyTitle", "disableMainenanceMode();", True)

    End Sub

    Private Sub EnableMaintenanceButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnableMaintenanceButton.Click

        Response.Redirect("/upgrades/maintenancemode.aspx?NavFrom=MainAdminPage")

    End Sub

    Private Sub SpeedTestButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeedTestButton.Click

        Dim strRoundTripStart As String = ""
        Dim strRoundTripEnd As String

        ' The user's culture is used when set, otherwise the session default. The format is the
        ' short date plus long time, so en-US gives the pattern "M/d/yyyy h:mm:ss tt".
        If Session("UserCultureInfo").ToString <> "" Then
            Dim dtfi As DateTimeFormatInfo = New CultureInfo(Session("UserCultureInfo").ToString(), False).DateTimeFormat
            strRoundTripStart = String.Format("{0:" + dtfi.ShortDatePattern + " " + dtfi.LongTimePattern + "}", Common.GetCurrentDateTime())
        Else
            Dim dtfi As DateTimeFormatInfo = New CultureInfo(Session("CultureInfo").ToString(), False).DateTimeFormat
            strRoundTripStart = String.Format("{0:" + dtfi.ShortDatePattern + " " + dtfi.LongTimePattern + "}", Common.GetCurrentDateTime())
        End If

        ' The query runs between the two timestamps. Since the pattern has no fractional seconds,
        ' the timing resolves only to whole seconds.
        QueryTop1000Auditing()

        strRoundTripEnd = ""
        If Session("UserCultureInfo").ToString <> "" Then
            Dim dtfi As DateTimeFormatInfo = New CultureInfo(Session("UserCultureInfo").ToString(), False).DateTimeFormat
            strRoundTripEnd = String.Format("{0:" + dtfi.ShortDatePattern + " " + dtfi.LongTimePattern + "}", Common.GetCurrentDateTime())
        Else
            Dim dtfi As DateTimeFormatInfo = New CultureInfo(Session("CultureInfo").ToString(), False).DateTimeFormat
            strRoundTripEnd = String.Format("{0:" + dtfi.ShortDatePattern + " " + dtfi.LongTimePattern + "}", Common.GetCurrentDateTime())
        End If

        ' Both formatted times are passed as quoted string arguments to roundTripFinished in the
        ' browser.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "myJavaScript", "roundTripFinished('" + strRoundTripStart + "', '" + strRoundTripEnd + "');", True)

    End Sub

    ''' <summary>
    ''' Declared Shared, so it needs no page instance. It reads rows only so the database round trip
    ''' can be timed, and keeps none of them.
    ''' </summary>
    Public Shared Sub QueryTop1000Auditing()

        Dim SQL As String = ""
        ' The OLE DB provider name is put in front of the configured SQL connection string so
        ' OleDbConnection can use it.
        Dim myConnection As OleDbConnection = New OleDbConnection("Provider=SQLNCLI11;" + ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
        Dim myCommand As OleDbCommand
        Dim myReader As OleDbDataReader

        myConnection.Open()

        SQL = "SELECT TOP(1000) * "
        SQL += "FROM [Auditing]"

        myCommand = New OleDbCommand(SQL, myConnection)
        ' A timeout of zero lets the command wait with no limit.
        myCommand.CommandTimeout = 0
        myReader = myCommand.ExecuteReader()

        If myReader.HasRows Then
            ' Every row is read so the whole result set is fetched, which is the work being timed.
            While myReader.Read
                ' Do nothing just return the top XX number of records for testing purposes
            End While
        End If

        myReader.Dispose()
        myCommand.Dispose()
        myConnection.Dispose()

    End Sub

    Private Sub ActiveUsersButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActiveUsersButton.Click

        ' This relative path resolves within this page's folder, unlike the root-based paths used
        ' by the other buttons.
        Response.Redirect("activeusers.aspx")

    End Sub

    Private Sub QueuedEmailsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles QueuedEmailsButton.Click

        Response.Redirect("/help/queuedemails.aspx")

    End Sub

    Private Sub HealthReportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HealthReportButton.Click

        Response.Redirect("/help/healthreport.aspx")

    End Sub

End Class
