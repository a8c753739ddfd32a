-- The update database Update.lfw (read through the OleDb stand-in as SQLite), made at build time.
-- S_ID is the database version a script brings; flags are Jet booleans (-1 true, 0 false).
-- No script is shipped: nothing is pending beyond the schema's Torlafen_db_Version.
CREATE TABLE Scripts (
  S_ID INTEGER PRIMARY KEY,
  S_Statement TEXT,
  S_Data INTEGER NOT NULL DEFAULT 0,
  S_App_ID INTEGER,
  S_FKs INTEGER NOT NULL DEFAULT 0,
  S_Indexes INTEGER NOT NULL DEFAULT 0,
  S_Cons INTEGER NOT NULL DEFAULT 0,
  S_Views INTEGER NOT NULL DEFAULT 0,
  S_RefreshViews INTEGER NOT NULL DEFAULT 0,
  S_Reports INTEGER NOT NULL DEFAULT 0
);
