-- The tables and columns the Host page and its library read and write (SQLite, through the OleDb stand-in).

CREATE TABLE [Settings] (
    CultureInfo TEXT NOT NULL DEFAULT 'en-US',
    SiteURL TEXT NOT NULL DEFAULT 'http://127.0.0.1:8080',
    HostsLoadOnDemand TEXT NOT NULL DEFAULT 'False',
    WebSessions TEXT NOT NULL DEFAULT 'False',
    HideNonWebSessionControls TEXT NOT NULL DEFAULT 'False',
    AllowDocuments TEXT NOT NULL DEFAULT 'True',
    RSLMatchingPasswords TEXT NOT NULL DEFAULT 'False',
    RecordSessions TEXT NOT NULL DEFAULT 'False',
    KeySleep TEXT NOT NULL DEFAULT '50',
    PassiveNode TEXT NOT NULL DEFAULT 'False',
    BaseColor TEXT NOT NULL DEFAULT '#0072c6',
    EncryptionKey TEXT NOT NULL DEFAULT (hex(randomblob(32)))
);
INSERT INTO [Settings] DEFAULT VALUES;

CREATE TABLE [UserAccounts] (
    UserID TEXT PRIMARY KEY,
    FirstName TEXT NOT NULL,
    Surname TEXT NOT NULL,
    UserCultureInfo TEXT NOT NULL DEFAULT '',
    ShowPasswordListIDs TEXT NOT NULL DEFAULT 'False',
    LastHostsNavTreeNode TEXT
);

CREATE TABLE [FeatureAccess] (
    UserID TEXT NOT NULL,
    Feature TEXT NOT NULL
);

CREATE TABLE [GridSettings] (
    UserID TEXT NOT NULL,
    GridName TEXT NOT NULL,
    ScreenResolution TEXT NOT NULL,
    PageSize INTEGER NOT NULL
);

CREATE TABLE [SiteLocations] (
    SiteID INTEGER PRIMARY KEY,
    SiteLocation TEXT NOT NULL
);

CREATE TABLE [Hosts] (
    HostID INTEGER PRIMARY KEY,
    HostName TEXT NOT NULL,
    Title TEXT NOT NULL DEFAULT '',
    SiteID INTEGER NOT NULL DEFAULT 0,
    HostType TEXT NOT NULL DEFAULT '',
    OperatingSystem TEXT NOT NULL DEFAULT '',
    RemoteConnectionType TEXT NOT NULL DEFAULT 'RDP',
    RemoteConnectionPortNumber TEXT NOT NULL DEFAULT '',
    RemoteConnectionParameters TEXT NOT NULL DEFAULT '',
    VirtualMachine BIT NOT NULL DEFAULT 0,
    VirtualMachineType TEXT NOT NULL DEFAULT '',
    SQLServer BIT NOT NULL DEFAULT 0,
    MySQLServer BIT NOT NULL DEFAULT 0,
    OracleServer BIT NOT NULL DEFAULT 0,
    SQLInstanceName TEXT NOT NULL DEFAULT '',
    DatabasePortNumber TEXT NOT NULL DEFAULT '',
    InternalIP TEXT NOT NULL DEFAULT '',
    ExternalIP TEXT NOT NULL DEFAULT '',
    MACAddress TEXT NOT NULL DEFAULT '',
    Notes TEXT NOT NULL DEFAULT ''
);

CREATE TABLE [PasswordLists] (
    PasswordListID INTEGER PRIMARY KEY,
    PasswordList TEXT NOT NULL,
    TreePath TEXT NOT NULL DEFAULT '',
    ProvideAccessReason BIT NOT NULL DEFAULT 0
);

CREATE TABLE [PasswordListPermissions] (
    PasswordListID INTEGER NOT NULL,
    UserID TEXT NOT NULL
);

-- HostName names the host a local account belongs to.
CREATE TABLE [Passwords] (
    PasswordID INTEGER PRIMARY KEY,
    PasswordListID INTEGER NOT NULL,
    Title TEXT NOT NULL DEFAULT '',
    UserName TEXT NOT NULL DEFAULT '',
    Password TEXT NOT NULL DEFAULT '',
    Description TEXT NOT NULL DEFAULT '',
    AccountType TEXT NOT NULL DEFAULT '',
    ImageFileName TEXT NOT NULL DEFAULT '',
    HostName TEXT NOT NULL DEFAULT ''
);

-- Links a credential to a host for remote sessions, or for SQL sessions when SQLServer is 1; a SQL
-- link without a PasswordID uses the currently logged in AD account.
CREATE TABLE [RemoteSessionCredentials] (
    CredentialID INTEGER PRIMARY KEY,
    HostID INTEGER NOT NULL,
    PasswordID INTEGER,
    SQLServer BIT NOT NULL DEFAULT 0
);

CREATE TABLE [HostDocuments] (
    DocumentID INTEGER PRIMARY KEY,
    HostID INTEGER NOT NULL,
    DocumentName TEXT NOT NULL,
    DocumentDescription TEXT NOT NULL DEFAULT '',
    DocumentContent BLOB,
    FileSize TEXT NOT NULL DEFAULT '',
    Modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    ModifiedBy TEXT NOT NULL DEFAULT ''
);

CREATE TABLE [HostExternalLinks] (
    LinkID INTEGER PRIMARY KEY,
    HostID INTEGER NOT NULL,
    URL TEXT NOT NULL,
    Description TEXT NOT NULL DEFAULT ''
);

CREATE TABLE [Auditing] (
    AuditID INTEGER PRIMARY KEY,
    Activity TEXT NOT NULL,
    Description TEXT NOT NULL,
    PasswordListID INTEGER,
    PasswordID INTEGER,
    HostID INTEGER,
    UserID TEXT,
    DateTime DATETIME NOT NULL
);

CREATE TABLE [SessionRecordings] (
    RecordingID INTEGER PRIMARY KEY,
    HostName TEXT NOT NULL,
    UserID TEXT NOT NULL,
    UserName TEXT NOT NULL,
    RemoteConnectionType TEXT NOT NULL,
    StartTime DATETIME NOT NULL
);

CREATE TABLE [DebugInfo] (
    DebugID INTEGER PRIMARY KEY,
    Category TEXT NOT NULL,
    Details TEXT NOT NULL,
    DebugType TEXT NOT NULL,
    UserID TEXT,
    DateTime DATETIME NOT NULL
);
