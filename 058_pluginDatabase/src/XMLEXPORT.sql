-- Store of the XMLexport configurations, reached through the ODBC data source XMLEXPORT (MariaDB/MySQL form).
-- IDLIST names each configuration; TAGTREE holds its lines in order (rIndex), each with its indent level (Offset,
-- 1 = top) and its text (Tag: an XML line with {recordset!field} placeholders, "QUERY:n:sql" or "MOVENEXT:n").
CREATE TABLE IF NOT EXISTS IDLIST (
  DatabaseID INT NOT NULL PRIMARY KEY,
  Description VARCHAR(255) NOT NULL
);
CREATE TABLE IF NOT EXISTS TAGTREE (
  DatabaseID INT NOT NULL,
  rIndex INT NOT NULL,
  `Offset` INT NOT NULL,
  Tag TEXT NOT NULL,
  PRIMARY KEY (DatabaseID, rIndex)
);
