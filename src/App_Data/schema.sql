CREATE TABLE Users (
    UserID TEXT PRIMARY KEY,
    FirstName TEXT NOT NULL,
    Surname TEXT NOT NULL
);
CREATE TABLE PasswordLists (
    PasswordListID INTEGER PRIMARY KEY,
    PasswordList TEXT NOT NULL,
    TreePath TEXT NOT NULL,
    Description TEXT,
    ImageFileName TEXT,
    TimeBasedAccessRequired BIT NOT NULL DEFAULT 0
);
CREATE TABLE Passwords (
    PasswordID INTEGER PRIMARY KEY,
    PasswordListID INTEGER NOT NULL REFERENCES PasswordLists,
    Title TEXT NOT NULL,
    Description TEXT
);
-- PasswordID 0 asks for the whole Password List. Permissions: V (View), M (Modify), A (Administrator), or none chosen.
CREATE TABLE AccessRequests (
    AccessRequestID INTEGER PRIMARY KEY,
    UserID TEXT NOT NULL REFERENCES Users,
    PasswordListID INTEGER NOT NULL REFERENCES PasswordLists,
    PasswordID INTEGER NOT NULL DEFAULT 0,
    Permissions TEXT,
    AccessCommencesAt DATETIME,
    AccessExpiresAt DATETIME,
    Reason TEXT,
    ResetPasswordAccessExpires BIT NOT NULL DEFAULT 0,
    NoApprovers INTEGER NOT NULL DEFAULT 1,
    ApprovalCount INTEGER NOT NULL DEFAULT 0,
    Approved BIT NOT NULL DEFAULT 0
);
CREATE TABLE AccessRequestApprovals (
    AccessRequestID INTEGER NOT NULL,
    UserID TEXT NOT NULL,
    ApprovedAt DATETIME NOT NULL
);
CREATE TABLE PasswordListPermissions (
    PasswordListID INTEGER NOT NULL,
    UserID TEXT NOT NULL,
    Permissions TEXT NOT NULL,
    ExpiresAt DATETIME,
    Reason TEXT,
    MobileAccess BIT NOT NULL DEFAULT 0,
    PRIMARY KEY (PasswordListID, UserID)
);
CREATE TABLE PasswordPermissions (
    PasswordID INTEGER NOT NULL,
    PasswordListID INTEGER NOT NULL,
    UserID TEXT NOT NULL,
    Permissions TEXT NOT NULL,
    ExpiresAt DATETIME,
    Reason TEXT,
    ResetPasswordOnExpiry BIT NOT NULL DEFAULT 0,
    PRIMARY KEY (PasswordID, UserID)
);
CREATE TABLE AuditTrail (
    AuditID INTEGER PRIMARY KEY,
    ActivityAt DATETIME NOT NULL,
    Activity TEXT NOT NULL,
    Description TEXT NOT NULL,
    PasswordListID INTEGER,
    PasswordID INTEGER
);
