-- FileBack's local database (an SQLite file, opened through the OleDb stand-in as a Jet file):
-- the folders to back up, each a source folder (F01) copied into a target folder (F02).
-- LEtime is TEXT: the program writes it as a literal in the local date format, which Mono.Data.Sqlite
-- could not read back from a DATETIME column.
CREATE TABLE tzFback (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  F01 TEXT,
  F02 TEXT,
  LEtime TEXT
);
