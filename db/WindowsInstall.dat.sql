-- Database WindowsInstall.dat (035 OpenConnSerial, My.Settings.SetupWin): the serial and CD key typed
-- in frmSerial ("Insert Into WinVersion Values (?, ?)"). No rows: nothing is registered.
CREATE TABLE WinVersion (
    NumSerial TEXT COLLATE NOCASE,
    CdKey TEXT COLLATE NOCASE
);
PRAGMA journal_mode = WAL;
