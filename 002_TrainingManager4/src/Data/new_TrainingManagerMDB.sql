-- Template of an empty old-format (TM3) database, which the import of a TM2 file fills: the build
-- makes new_TrainingManagerMDB from it with sqlite3. Same types as TrainingManager4.sql; a TM3 file
-- has no tblColumns and no tblEmployee.InActive (the upgrade to TM4 adds both).

CREATE TABLE tblEmployee (
    EmployeeID     INTEGER PRIMARY KEY AUTOINCREMENT,
    EmployeeName   TEXT(255) COLLATE NOCASE,
    EmployeeEmail  TEXT(255) COLLATE NOCASE,
    EmployeeNotes  MEMO COLLATE NOCASE,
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

INSERT INTO tblConfig (DBVersion) VALUES (3);

-- The built-in columns; FieldLabel stays Null so the display text is used.
INSERT INTO tblFields (ViewID, ColumnName, DisplayIndex, FieldLabel, FieldType) VALUES
 (0, 'EmployeeID', -1, NULL, 3),
 (0, 'EmployeeName', 0, NULL, 0),
 (0, 'EmployeeEmail', 1, NULL, 0),
 (0, 'EmployeeNotes', 2, NULL, 4),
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
