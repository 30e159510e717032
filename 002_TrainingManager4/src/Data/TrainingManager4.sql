-- Template of a new current-format (TM4) database: the build makes <ResourceFile>/TrainingManager4.mdb
-- from it with sqlite3, for the Jet stand-in (stubs/Jet). Types: INTEGER PRIMARY KEY AUTOINCREMENT =
-- autonumber, INT = Long Integer, TEXT/MEMO = Text/Memo, DATETIME = Date/Time (Julian day numbers),
-- YESNO = Yes/No (never Null, as in Jet). The key is column 0 of each view table.

CREATE TABLE tblEmployee (
    EmployeeID     INTEGER PRIMARY KEY AUTOINCREMENT,
    EmployeeName   TEXT(255) COLLATE NOCASE,
    EmployeeEmail  TEXT(255) COLLATE NOCASE,
    EmployeeNotes  MEMO COLLATE NOCASE,
    InActive       YESNO NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    Deleted        YESNO NOT NULL ON CONFLICT REPLACE DEFAULT 0
);

CREATE TABLE tblTraining (
    TrainingID     INTEGER PRIMARY KEY AUTOINCREMENT,
    TrainingName   TEXT(255) COLLATE NOCASE,
    TrainingNotes  MEMO COLLATE NOCASE,
    ExpiresInDays  INT,
    Deleted        YESNO NOT NULL ON CONFLICT REPLACE DEFAULT 0
);

CREATE TABLE tblRole (
    RoleID         INTEGER PRIMARY KEY AUTOINCREMENT,
    RoleName       TEXT(255) COLLATE NOCASE,
    RoleComments   MEMO COLLATE NOCASE
);

CREATE TABLE tblTrainingEvent (
    TrainingEventID         INTEGER PRIMARY KEY AUTOINCREMENT,
    TrainingID              INT,
    TrainingEventName       TEXT(255) COLLATE NOCASE,
    TrainingEventDate       DATETIME,
    TrainingEventLocation   TEXT(255) COLLATE NOCASE,
    TrainingEventNotes      MEMO COLLATE NOCASE,
    TrainingEventActualDate DATETIME
);

CREATE TABLE tblEmployeeTraining (
    EmployeeID            INT,
    TrainingID            INT,
    DateQualified         DATETIME,
    ExpirationDate        DATETIME,
    EmployeeTrainingNotes MEMO COLLATE NOCASE
);
CREATE INDEX ixEmployeeTraining ON tblEmployeeTraining (EmployeeID, TrainingID);

CREATE TABLE tblEmployeeTrainingHistory (
    EmployeeTrainingHistoryID INTEGER PRIMARY KEY AUTOINCREMENT,
    EmployeeID            INT,
    TrainingID            INT,
    TrainingName          TEXT(255) COLLATE NOCASE,
    ExpirationDate        DATETIME,
    DateQualified         DATETIME,
    EmployeeTrainingNotes MEMO COLLATE NOCASE
);

CREATE TABLE tblEmployeeRole (EmployeeID INT, RoleID INT);
CREATE TABLE tblRoleTraining (RoleID INT, TrainingID INT);
CREATE TABLE tblTrainingEventEmployee (TrainingEventID INT, EmployeeID INT);

-- FieldType: 0 Text, 1 DateTime, 2 ComboBox, 3 Numeric, 4 Memo, 5 YesNo.
-- ViewID: 0 Employee, 1 Training, 2 Role, 3 TrainingEvent, 4 TrainingStatus, 6 EmployeeTraining.
CREATE TABLE tblFields (
    FieldID      INTEGER PRIMARY KEY AUTOINCREMENT,
    ViewID       INT,
    ColumnName   TEXT(255) COLLATE NOCASE,
    DisplayIndex INT,
    FieldLabel   TEXT(255) COLLATE NOCASE,
    FieldType    INT
);

CREATE TABLE tblFieldOptionValues (
    FieldID     INT,
    OptionValue TEXT(255) COLLATE NOCASE
);

-- Grid layout per view; its ID column marks a current-format file.
CREATE TABLE tblColumns (
    ID                  INTEGER PRIMARY KEY AUTOINCREMENT,
    ViewID              INT,
    ColumnName          TEXT(255) COLLATE NOCASE,
    DisplayIndex        INT,
    Width               INT,
    Visible             YESNO NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    DefaultDisplayIndex INT
);

CREATE TABLE tblQuery (
    QueryID   INTEGER PRIMARY KEY AUTOINCREMENT,
    QueryName TEXT(255) COLLATE NOCASE,
    ViewID    INT
);
CREATE UNIQUE INDEX uxQueryName ON tblQuery (QueryName, ViewID);

CREATE TABLE tblQueryItems (
    QueryItemID    INTEGER PRIMARY KEY AUTOINCREMENT,
    QueryID        INT,
    ItemGroup      INT,
    FieldName      TEXT(255) COLLATE NOCASE,
    OperatorType   INT,
    QueryItemValue TEXT(255) COLLATE NOCASE,
    UpperValue     TEXT(255) COLLATE NOCASE
);

CREATE TABLE tblAttachments (
    AttachmentID   INTEGER PRIMARY KEY AUTOINCREMENT,
    ViewID         INT,
    ParentRecordID INT,
    FileName       TEXT(255) COLLATE NOCASE,
    RelativePath   TEXT(255) COLLATE NOCASE
);

CREATE TABLE tblSettings (
    SettingsID      INT PRIMARY KEY,
    AttachmentsPath TEXT(255) COLLATE NOCASE,
    ReportsPath     TEXT(255) COLLATE NOCASE
);

CREATE TABLE tblConfig (DBVersion INT);

INSERT INTO tblSettings (SettingsID) VALUES (0);
INSERT INTO tblConfig (DBVersion) VALUES (4);

-- One row per grid column of views 0-4 (not the key and Deleted columns the grids remove).
INSERT INTO tblColumns (ViewID, ColumnName, DisplayIndex, Width, Visible, DefaultDisplayIndex) VALUES
 (0, 'EmployeeName', 0, 150, -1, 0),
 (0, 'EmployeeEmail', 1, 150, -1, 1),
 (0, 'EmployeeNotes', 2, 200, -1, 2),
 (0, 'InActive', 3, 60, -1, 3),
 (1, 'TrainingName', 0, 150, -1, 0),
 (1, 'TrainingNotes', 1, 200, -1, 1),
 (1, 'ExpiresInDays', 2, 100, -1, 2),
 (2, 'RoleName', 0, 150, -1, 0),
 (2, 'RoleComments', 1, 200, -1, 1),
 (3, 'TrainingEventName', 0, 150, -1, 0),
 (3, 'TrainingName', 1, 150, -1, 1),
 (3, 'TrainingEventDate', 2, 100, -1, 2),
 (3, 'TrainingEventActualDate', 3, 100, -1, 3),
 (3, 'TrainingEventLocation', 4, 150, -1, 4),
 (3, 'TrainingEventNotes', 5, 200, -1, 5),
 (4, 'EmployeeName', 0, 150, -1, 0),
 (4, 'TrainingName', 1, 150, -1, 1),
 (4, 'DateQualified', 2, 100, -1, 2),
 (4, 'ExpirationDate', 3, 100, -1, 3),
 (4, 'DateScheduled', 4, 100, -1, 4),
 (4, 'EmployeeTrainingNotes', 5, 200, -1, 5),
 (4, 'TrainingNotes', 6, 200, 0, 6),
 (4, 'ExpiresInDays', 7, 100, 0, 7),
 (4, 'EmployeeEmail', 8, 150, 0, 8),
 (4, 'EmployeeNotes', 9, 200, 0, 9),
 (4, 'InActive', 10, 60, 0, 10);

-- The built-in columns; FieldLabel stays Null so the display text is used.
INSERT INTO tblFields (ViewID, ColumnName, DisplayIndex, FieldLabel, FieldType) VALUES
 (0, 'EmployeeID', -1, NULL, 3),
 (0, 'EmployeeName', 0, NULL, 0),
 (0, 'EmployeeEmail', 1, NULL, 0),
 (0, 'EmployeeNotes', 2, NULL, 4),
 (0, 'InActive', 3, NULL, 5),
 (1, 'TrainingID', -1, NULL, 3),
 (1, 'TrainingName', 0, NULL, 0),
 (1, 'TrainingNotes', 1, NULL, 4),
 (1, 'ExpiresInDays', 2, NULL, 3),
 (1, 'Deleted', -1, NULL, 5),
 (2, 'RoleID', -1, NULL, 3),
 (2, 'RoleName', 0, NULL, 0),
 (2, 'RoleComments', 1, NULL, 4),
 (3, 'TrainingEventID', -1, NULL, 3),
 (3, 'TrainingEventName', 0, NULL, 0),
 (3, 'TrainingEventDate', 2, NULL, 1),
 (3, 'TrainingEventActualDate', 3, NULL, 1),
 (3, 'TrainingEventLocation', 4, NULL, 0),
 (3, 'TrainingEventNotes', 5, NULL, 4),
 (6, 'DateQualified', 2, NULL, 1),
 (6, 'ExpirationDate', 3, NULL, 1),
 (6, 'DateScheduled', 4, NULL, 1),
 (6, 'EmployeeTrainingNotes', 5, NULL, 4);
