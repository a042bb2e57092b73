-- Database olesve1.dll (035 LibraryValidation, GetOleApplication: "ole" + IniApp.ini [Configuration]
-- WindowsFormatForm + ".dll", "olesve1.dll" by default): installation and trial records.
-- No rows: a serial is recorded only by the program's own registration.
CREATE TABLE ApwrPInfo (
    SERIAL TEXT COLLATE NOCASE,
    DI TEXT COLLATE NOCASE,
    DE TEXT COLLATE NOCASE,
    EX TEXT COLLATE NOCASE,
    DS TEXT COLLATE NOCASE,
    ATH TEXT COLLATE NOCASE
);
PRAGMA journal_mode = WAL;
