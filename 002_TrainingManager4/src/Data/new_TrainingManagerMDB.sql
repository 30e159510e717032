-- The empty old-format (TM3) database, which the import of a TM2 file fills: the build makes
-- new_TrainingManagerMDB by running TrainingManager4.sql and then this. A TM3 file has no tblColumns
-- and no tblEmployee.InActive (the upgrade to TM4 adds both), and no settings row.
DROP TABLE tblColumns;
ALTER TABLE tblEmployee DROP COLUMN InActive;
DELETE FROM tblFields WHERE ColumnName = 'InActive';
DELETE FROM tblSettings;
UPDATE tblConfig SET DBVersion = 3;
