-- The database that a new installation starts with: the tables and columns that the About page's
-- classes read and write, and the rows that they need from the start.

CREATE TABLE [SystemSettings] (
    [BuildNo] int NOT NULL,
    [BrowserBuildNo] int NOT NULL,
    [MobileBuildNo] int NOT NULL,
    [AgentBuildNo] int NOT NULL,
    [FIPSMode] bit NOT NULL,
    [FormsBasedAuthentication] bit NOT NULL,
    [CultureInfo] nvarchar(20) NOT NULL,
    [CSSStyling] nvarchar(max) NOT NULL,
    [MaintenanceModeUserID] nvarchar(255) NOT NULL
);

CREATE TABLE [PasswordResetPortalSystemSettings] (
    [BuildNo] int NOT NULL
);

CREATE TABLE [UserAccounts] (
    [UserID] nvarchar(255) NOT NULL PRIMARY KEY,
    [SecurityAdministrator] bit NOT NULL,
    [CultureInfo] nvarchar(20) NOT NULL
);

CREATE TABLE [SecurityAdministratorRoles] (
    [UserID] nvarchar(255) NOT NULL,
    [Role] nvarchar(100) NOT NULL
);

CREATE TABLE [PasswordLists] (
    [PasswordListID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PrivatePasswordList] bit NOT NULL
);

CREATE TABLE [Passwords] (
    [PasswordID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PasswordListID] int NOT NULL,
    [ExpiryDate] datetime NULL
);

CREATE TABLE [Auditing] (
    [AuditingID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
);

INSERT INTO [SystemSettings] ([BuildNo], [BrowserBuildNo], [MobileBuildNo], [AgentBuildNo], [FIPSMode], [FormsBasedAuthentication], [CultureInfo], [CSSStyling], [MaintenanceModeUserID])
VALUES (8000, 8000, 8000, 8000, 0, 0, 'en-US', 'body { font-family: Arial, Helvetica, sans-serif; font-size: 12px; }', '');

INSERT INTO [PasswordResetPortalSystemSettings] ([BuildNo]) VALUES (8000);

INSERT INTO [UserAccounts] ([UserID], [SecurityAdministrator], [CultureInfo]) VALUES ('Passwordstate\EmergencyAccess', 1, '');
