-- The dialog's database. The start script makes passwords.db from this file when it is missing.
CREATE TABLE [SystemSettings] (
    [AllowedDocumentTypes] TEXT NOT NULL DEFAULT '',
    [MaxDocumentSize] INTEGER NOT NULL DEFAULT 0,
    [CSSStyling] TEXT NOT NULL DEFAULT ''
);
INSERT INTO [SystemSettings] DEFAULT VALUES;

CREATE TABLE [PasswordLists] (
    [PasswordListID] INTEGER PRIMARY KEY,
    [PasswordList] TEXT NOT NULL
);

CREATE TABLE [Passwords] (
    [PasswordID] INTEGER PRIMARY KEY,
    [PasswordListID] INTEGER NOT NULL REFERENCES [PasswordLists],
    [Title] TEXT NOT NULL,
    [LinkID] TEXT
);

CREATE TABLE [PasswordDocuments] (
    [DocumentID] INTEGER PRIMARY KEY,
    [PasswordID] INTEGER NOT NULL REFERENCES [Passwords],
    [DocumentName] TEXT NOT NULL,
    [Description] TEXT NOT NULL,
    [DocumentData] BLOB NOT NULL,
    [DocumentSize] INTEGER NOT NULL
);

CREATE TABLE [PasswordListDocuments] (
    [DocumentID] INTEGER PRIMARY KEY,
    [PasswordListID] INTEGER NOT NULL REFERENCES [PasswordLists],
    [DocumentName] TEXT NOT NULL,
    [Description] TEXT NOT NULL,
    [DocumentData] BLOB NOT NULL,
    [DocumentSize] INTEGER NOT NULL,
    [Folder] BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE [Auditing] (
    [AuditID] INTEGER PRIMARY KEY,
    [PasswordListID] INTEGER,
    [PasswordID] INTEGER,
    [Description] TEXT NOT NULL,
    [DateTime] TEXT NOT NULL DEFAULT CURRENT_TIMESTAMP
);
