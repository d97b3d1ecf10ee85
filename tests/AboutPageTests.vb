' The About page as a signed-in user opens it: build details and figures from the database, who may see it,
' and where its buttons lead.
<Collection("Site")>
Public Class AboutPageTests

    Private ReadOnly Site As Site

    Public Sub New(ByVal site As Site)
        Me.Site = site
    End Sub

    ''' <summary>
    ''' Reads the text of a span whose only attribute is the given id; a label with more attributes,
    ''' or none found, gives "", on which CInt in Figures throws.
    ''' </summary>
    Private Shared Function Label(ByVal page As Browser.Reply, ByVal id As String) As String
        Return Regex.Match(page.Body, "<span id=""" & id & """>([^<]*)</span>").Groups(1).Value
    End Function

    ''' <summary>
    ''' The six figures of QueryStatistics, in its column order, read from the page's labels.
    ''' </summary>
    Private Shared Function Figures(ByVal page As Browser.Reply) As Integer()
        Return {"UsersLabel", "SecurityAdministratorsLabel", "SharedPasswordListsLabel", "SharedPasswordsLabel", "ExpiredSharedPasswordsLabel", "AuditEventsLabel"}.Select(Function(id) CInt(Label(page, id))).ToArray()
    End Function

    <Fact>
    Public Sub SecurityAdministratorSeesBuildDetailsAndFiguresFromTheDatabase()
        ' The build numbers and flags go in before this browser's first request, because
        ' QuerySessionStatus copies them into the session only once, at that request.
        Site.Query("UPDATE [SystemSettings] SET [BuildNo] = 9101, [BrowserBuildNo] = 9102, [MobileBuildNo] = 9103, [AgentBuildNo] = 9104, [FIPSMode] = @p0, [FormsBasedAuthentication] = @p1", True, False)
        Site.Query("UPDATE [PasswordResetPortalSystemSettings] SET [BuildNo] = 9105")
        Dim browser As New Browser(Site, Site.EmergencyAccess)
        ' The fixture's database is shared with other tests, so the figures are checked as
        ' differences from this first reading.
        Dim before As Integer() = Figures(browser.Open(Site.Page))

        Site.Query("INSERT INTO [UserAccounts] ([UserID], [SecurityAdministrator], [CultureInfo]) VALUES (@p0, 1, ''), (@p1, 0, '')", "Passwordstate\FigureAdmin", "Passwordstate\FigureUser")
        Site.Query("INSERT INTO [PasswordLists] ([PrivatePasswordList]) VALUES (1)")
        Site.Query("INSERT INTO [Passwords] ([PasswordListID], [ExpiryDate]) SELECT MAX([PasswordListID]), @p0 FROM [PasswordLists]", #1/1/2000#)
        Site.Query("INSERT INTO [PasswordLists] ([PrivatePasswordList]) VALUES (0)")
        For Each expiry In {CObj(#1/1/2000#), #6/30/2010#, #1/1/2999#, DBNull.Value}
            Site.Query("INSERT INTO [Passwords] ([PasswordListID], [ExpiryDate]) SELECT MAX([PasswordListID]), @p0 FROM [PasswordLists]", expiry)
        Next
        Site.Query("INSERT INTO [Auditing] DEFAULT VALUES; INSERT INTO [Auditing] DEFAULT VALUES; INSERT INTO [Auditing] DEFAULT VALUES")

        Dim page As Browser.Reply = browser.Open(Site.Page)
        Assert.Equal(200, page.Status)
        Assert.Equal({"9101", "9102", "9103", "9105", "9104"}, {"BuildNoLabel", "BrowserBuildNo", "MobileBuildNo", "ResetPortalLabel", "RemoteSitesLabel"}.Select(Function(id) Label(page, id)))
        Assert.Equal(Dns.GetHostName(), Label(page, "WebServerName"))
        Assert.Equal(New SqlConnectionStringBuilder(Site.ConnectionString).DataSource, Label(page, "DatabaseServerName"))
        Assert.Equal("Yes", Label(page, "FIPSLabel"))
        Assert.Equal("Active Directory Authentication", Label(page, "AuthenticationModel"))
        ' Expected differences: two accounts, one of them an administrator; one shared list; four
        ' passwords in it, the private list's one not counted; two expired, the 2000 and 2010
        ' dates, as the 2999 date is later and a NULL expiry never compares below the current
        ' time; three audit events.
        Assert.Equal({2, 1, 1, 4, 2, 3}, Figures(page).Zip(before, Function(after, was) after - was))
    End Sub

    <Fact>
    Public Sub UsersWhoAreNotSecurityAdministratorsAreSentToTheErrorPage()
        Site.Query("INSERT INTO [UserAccounts] ([UserID], [SecurityAdministrator], [CultureInfo]) VALUES (@p0, 0, '')", "Passwordstate\PlainUser")
        For Each user In {"Passwordstate\PlainUser", "Passwordstate\NoAccount"}
            ' PlainUser has an account without SecurityAdministrator; NoAccount has no row, so its
            ' session gets no values at all; both are expected to be sent to the error page.
            Dim page As Browser.Reply = New Browser(Site, user).Open(Site.Page)
            Assert.Equal(302, page.Status)
            Assert.EndsWith("/error/nonsecurityadmin.aspx", page.Location)
        Next
    End Sub

    <Fact>
    Public Sub ViewButtonsLeadToTheirPages()
        Dim browser As New Browser(Site, Site.EmergencyAccess)
        Dim page As Browser.Reply = browser.Open(Site.Page)
        For Each button In {"ActiveUsersButton", "QueuedEmailsButton", "HealthReportButton"}.Zip({"/admin/activeusers.aspx", "/help/queuedemails.aspx", "/help/healthreport.aspx"}, Function(id, target) {id, target})
            Dim reply As Browser.Reply = browser.PostBack(page, button(0))
            Assert.Equal(302, reply.Status)
            Assert.EndsWith(button(1), reply.Location)
        Next
    End Sub

End Class

''' <summary>
''' xUnit creates one Site for all classes in the "Site" collection and runs their tests one at a
''' time, not in parallel.
''' </summary>
<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class
