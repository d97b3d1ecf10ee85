' Maintenance mode on the About page: the state that the database holds, turning it off, the way to turn it
' on, and who may.
<Collection("Site")>
Public Class MaintenanceModeTests

    Private ReadOnly Site As Site

    Public Sub New(ByVal site As Site)
        Me.Site = site
    End Sub

    ''' <summary>
    ''' The opening tag of the enable link only, or "" when there is none, so the checks below look
    ''' at its class and href alone.
    ''' </summary>
    Private Shared Function EnableButton(ByVal page As Browser.Reply) As String
        Return Regex.Match(page.Body, "<a id=""EnableMaintenanceButton""[^>]*>").Value
    End Function

    <Fact>
    Public Sub DisableTurnsMaintenanceModeOffForEverySessionAndInTheDatabase()
        ' A site of its own, so that its application first reads the state after the test has set it.
        Using maintenanceSite As New Site()
            ' Set before the new site's first request, since QuerySessionStatus copies
            ' MaintenanceModeUserID into application state only while that holds nothing, that is
            ' once per application.
            maintenanceSite.Query("UPDATE [SystemSettings] SET [MaintenanceModeUserID] = @p0", Site.EmergencyAccess)
            Dim browser As New Browser(maintenanceSite, Site.EmergencyAccess)
            Dim page As Browser.Reply = browser.Open(Site.Page)
            Assert.Contains("<span id=""MaintenanceModeLabel"" style=""color:Red;"">Maintenance Mode - Active</span>", page.Body)
            Assert.Contains("id=""MaintenanceModeButton""", page.Body)
            Assert.DoesNotContain("id=""EnableMaintenanceModeDiv""", page.Body)

            Dim reply As Browser.Reply = browser.PostBack(page, "MaintenanceModeButton")
            ' DisableMaintenanceMode writes "" to the setting.
            Assert.Equal("", maintenanceSite.Query("SELECT [MaintenanceModeUserID] FROM [SystemSettings]"))
            Assert.Contains("id=""EnableMaintenanceModeDiv""", reply.Body)
            Assert.DoesNotContain("id=""MaintenanceModeDiv""", reply.Body)
            Assert.Contains("disableMainenanceMode();", reply.Body)

            ' Another session, which reads the state that the application holds.
            page = New Browser(maintenanceSite, Site.EmergencyAccess).Open(Site.Page)
            ' The database now also holds "", but QuerySessionStatus leaves an application value
            ' alone once it is set, so this checks the value that DisableMaintenanceMode wrote
            ' into application state.
            Assert.DoesNotContain("Maintenance Mode - Active", page.Body)
            Assert.Contains("id=""EnableMaintenanceModeDiv""", page.Body)
        End Using
    End Sub

    <Fact>
    Public Sub EnableLeadsToTheMaintenanceModePage()
        Dim browser As New Browser(Site, Site.EmergencyAccess)
        Dim reply As Browser.Reply = browser.PostBack(browser.Open(Site.Page), "EnableMaintenanceButton")
        Assert.Equal(302, reply.Status)
        Assert.EndsWith("/upgrades/maintenancemode.aspx?NavFrom=MainAdminPage", reply.Location)
    End Sub

    <Fact>
    Public Sub EnableNeedsTheSystemSettingsRoleOrTheEmergencyAccountAndAnActiveNode()
        ' One batch of two statements; @p1 is used in both, so only SettingsAdmin gets the PS
        ' System Settings role, and NoRoleAdmin is an administrator without it.
        Dim accounts As String = "INSERT INTO [UserAccounts] ([UserID], [SecurityAdministrator], [CultureInfo]) VALUES (@p0, 1, ''), (@p1, 1, ''); " &
            "INSERT INTO [SecurityAdministratorRoles] ([UserID], [Role]) VALUES (@p1, @p2)"
        Site.Query(accounts, "Passwordstate\NoRoleAdmin", "Passwordstate\SettingsAdmin", "PS System Settings")

        Dim page As Browser.Reply = New Browser(Site, "Passwordstate\NoRoleAdmin").Open(Site.Page)
        Assert.Contains("stLink2_Disabled", EnableButton(page))
        Assert.DoesNotContain("href=", EnableButton(page))
        Assert.Contains("id=""MissingRoleDiv""", page.Body)

        ' The emergency account needs no role row to be allowed.
        For Each user In {"Passwordstate\SettingsAdmin", Site.EmergencyAccess}
            page = New Browser(Site, user).Open(Site.Page)
            Assert.Contains("class=""stLink2"" href=""javascript:__doPostBack", EnableButton(page))
            Assert.DoesNotContain("id=""MissingRoleDiv""", page.Body)
        Next

        ' A separate site created with passiveNode, since PassiveNode comes into the session from
        ' each application's own configuration.
        Using passiveSite As New Site(passiveNode:=True)
            passiveSite.Query(accounts, "Passwordstate\NoRoleAdmin", "Passwordstate\SettingsAdmin", "PS System Settings")
            page = New Browser(passiveSite, "Passwordstate\SettingsAdmin").Open(Site.Page)
            ' On a passive node even the role holder gets the disabled link.
            Assert.Contains("stLink2_Disabled", EnableButton(page))
            Assert.DoesNotContain("href=", EnableButton(page))
        End Using
    End Sub

End Class
