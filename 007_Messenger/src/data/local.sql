-- Messenger's local settings file data\DBBasic.mdb (SQLite, made at build from this script):
-- the stored login (F01/F02), the database login (F03/F04), database (F05), server (F06),
-- S03 the failed-start count, F31 the reminder interval in minutes, F32/F33 the document and
-- notice flags; filetrack holds the folder upload tasks. F02 keeps the password protected for
-- the Windows user (ProtectedData, in base64).
CREATE TABLE tzMsetsystem (F01 TEXT, F02 TEXT, F03 TEXT, F04 TEXT, F05 TEXT, F06 TEXT,
  S03 INTEGER, F31 INTEGER, F32 INTEGER, F33 INTEGER);
INSERT INTO tzMsetsystem VALUES ('', '', 'msguser', 'msgpass', 'messenger', '127.0.0.1', 0, 1, 1, 1);
CREATE TABLE filetrack (ID INTEGER PRIMARY KEY AUTOINCREMENT, FID TEXT, F01 TEXT, F02 TEXT,
  F03 TEXT, F04 TEXT, F05 TEXT, F06 INTEGER, F07 INTEGER, F08 TEXT, F09 TEXT, F10 TEXT, F11 TEXT,
  F12 INTEGER, F13 TEXT, LEtime TEXT);
