-- norvozadata.mdb (DatabaseAccess instance DataBaseIntern): devices, windows, IP lists, profiles, macros.
-- SQLite schema for the OleDb stand-in (stubs/OleDb.cs); build: sqlite3 norvozadata.mdb < norvozadata.sql
CREATE TABLE [tblDevicelist] (
  [Device ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Product Name] TEXT,
  [Device Serial] TEXT,
  [Device Name] TEXT,
  [Device Hardware Version] INTEGER NOT NULL,
  [Device OS Version] INTEGER NOT NULL,
  [Device Firmware Version] INTEGER NOT NULL,
  [Device Profil] INTEGER NOT NULL,
  [Device Logging] BOOLEAN NOT NULL,
  [Device Logging Timer] INTEGER NOT NULL,
  [Device Connection] TEXT,
  [Device Connection String] TEXT,
  [Device Read Timer] INTEGER NOT NULL,
  [Device Type] INTEGER NOT NULL,
  [NetworkSendPort] INTEGER NOT NULL,
  [NetworkRecivePort] INTEGER NOT NULL,
  [NetworkAccess] BOOLEAN NOT NULL,
  [NetworkAccessName] TEXT,
  [NetworkWriteAccess] BOOLEAN NOT NULL,
  [NetworkUseReadPassword] BOOLEAN NOT NULL,
  [NetworkUseWritePassword] BOOLEAN NOT NULL,
  [NetworkReadPassword] TEXT,
  [NetworkWritePasswort] TEXT);
CREATE TABLE [tblWindowlist] (
  [Window ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Device ID] INTEGER NOT NULL,
  [Position X] INTEGER NOT NULL,
  [Position Y] INTEGER NOT NULL,
  [Size X] INTEGER NOT NULL,
  [Size Y] INTEGER NOT NULL,
  [Dock Manager Layout] TEXT,
  [Dock Tab Layout] TEXT,
  [Window State] INTEGER NOT NULL);
CREATE TABLE [tblNetworkIpList] (
  [Profil Id] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IpType] INTEGER NOT NULL,
  [IpBegin] TEXT,
  [IpEnd] TEXT);
CREATE TABLE [tbltubemeter_Rev1_SoftwareProfil] (
  [Device ID] INTEGER PRIMARY KEY,
  [SettingsXml] TEXT);
CREATE TABLE [tblmultiswitch_Rev1_SoftwareProfil] (
  [Device Id] INTEGER PRIMARY KEY,
  [MultiswitchReadData] TEXT,
  [SettingsXml] TEXT);
CREATE TABLE [tblaquaero_Rev4_SoftwareProfil] (
  [Device Id] INTEGER PRIMARY KEY,
  [SettingsXml] TEXT);
CREATE TABLE [tblaquaero_Rev4_HardwareProfil] (
  [Profil Id] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Device Id] INTEGER NOT NULL,
  [Profil Name] TEXT,
  [Profil Data] TEXT,
  [Time] DATETIME NOT NULL);
CREATE TABLE [tblmultiswitch_Rev1_MakroKeyNames] (
  [Dataset ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [MakroName] TEXT);
CREATE TABLE [tblmultiswitch_Rev1_MakroData] (
  [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [MakroId] INTEGER NOT NULL,
  [MacroSteps] INTEGER NOT NULL,
  [PlayTime] INTEGER NOT NULL,
  [RelaisStatus] INTEGER NOT NULL,
  [Led OutBits] INTEGER NOT NULL,
  [Amp OutBits] INTEGER NOT NULL,
  [Led Pwm 1] INTEGER NOT NULL, [Led Pwm 2] INTEGER NOT NULL, [Led Pwm 3] INTEGER NOT NULL, [Led Pwm 4] INTEGER NOT NULL,
  [Led Pwm 5] INTEGER NOT NULL, [Led Pwm 6] INTEGER NOT NULL, [Led Pwm 7] INTEGER NOT NULL, [Led Pwm 8] INTEGER NOT NULL,
  [Amp Pwm 1] INTEGER NOT NULL, [Amp Pwm 2] INTEGER NOT NULL, [Amp Pwm 3] INTEGER NOT NULL, [Amp Pwm 4] INTEGER NOT NULL,
  [Amp Pwm 5] INTEGER NOT NULL, [Amp Pwm 6] INTEGER NOT NULL, [Amp Pwm 7] INTEGER NOT NULL, [Amp Pwm 8] INTEGER NOT NULL);
