-- srdb2: the program's database (SQL Server Express, attached as Data\srdb2.mdf). Run once on an empty database.
-- Every column the program reads is NOT NULL with a default; Alerts.ClearedDateTime, ClearedData and RecordNumber stay NULL until set.
-- Deleting a group or a node removes everything under it (ON DELETE CASCADE); deleting a report removes its schedules.

CREATE TABLE Brandings (
  BrandingID int IDENTITY(1,1) PRIMARY KEY,
  Name nvarchar(255) NOT NULL DEFAULT '',
  HTMLHeader nvarchar(max) NOT NULL DEFAULT '',
  HTMLFooter nvarchar(max) NOT NULL DEFAULT '',
  LogoImagePath nvarchar(260) NOT NULL DEFAULT '',
  LogoAlignLeft tinyint NOT NULL DEFAULT 1,
  BackgroundColor varchar(6) NOT NULL DEFAULT 'FFFFFF',
  LargeHeadingColor varchar(6) NOT NULL DEFAULT '000000',
  MediumHeadingColor varchar(6) NOT NULL DEFAULT '000000',
  SmallHeadingColor varchar(6) NOT NULL DEFAULT '000000',
  NormalTextColor varchar(6) NOT NULL DEFAULT '000000',
  SmallTextColor varchar(6) NOT NULL DEFAULT '000000',
  TableHeadingBackgroundColor varchar(6) NOT NULL DEFAULT 'C0C0C0',
  TableHeadingTextColor varchar(6) NOT NULL DEFAULT '000000'
);

CREATE TABLE AlertProfiles (
  AlertProfileID int IDENTITY(1,1) PRIMARY KEY,
  Name nvarchar(255) NOT NULL DEFAULT '',
  EmailSubject nvarchar(1000) NOT NULL DEFAULT '',
  EmailBody nvarchar(max) NOT NULL DEFAULT '',
  CommandExe nvarchar(1000) NOT NULL DEFAULT '',
  CommandArguments nvarchar(1000) NOT NULL DEFAULT ''
);

CREATE TABLE Contacts (
  ContactID int IDENTITY(1,1) PRIMARY KEY,
  Name nvarchar(255) NOT NULL DEFAULT '',
  EmailAddress nvarchar(255) NOT NULL DEFAULT '',
  Alternate1 nvarchar(255) NOT NULL DEFAULT '',
  Alternate2 nvarchar(255) NOT NULL DEFAULT '',
  Alternate3 nvarchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE AlertProfileRules (
  AlertProfileRuleID int IDENTITY(1,1) PRIMARY KEY,
  AlertProfileID int NOT NULL REFERENCES AlertProfiles(AlertProfileID) ON DELETE CASCADE,
  ContactID int NOT NULL REFERENCES Contacts(ContactID) ON DELETE CASCADE,
  AlertDays nvarchar(20) NOT NULL DEFAULT 'All Week',
  WindowOpens varchar(5) NOT NULL DEFAULT '00:00',
  WindowCloses varchar(5) NOT NULL DEFAULT '00:00',
  AlertTypes nvarchar(20) NOT NULL DEFAULT 'All Nodes',
  SendEmail int NOT NULL DEFAULT 0,
  ExecuteCommand int NOT NULL DEFAULT 0,
  MailServer nvarchar(20) NOT NULL DEFAULT 'Any'
);

CREATE TABLE ThresholdSets (
  ThresholdSetID int IDENTITY(1,1) PRIMARY KEY,
  Name nvarchar(255) NOT NULL DEFAULT '',
  ResponseInclude bit NOT NULL DEFAULT 0,
  ResponseLimit int NOT NULL DEFAULT 100,
  ProcessorInclude bit NOT NULL DEFAULT 0,
  ProcessorLimit int NOT NULL DEFAULT 0,
  MemoryInclude bit NOT NULL DEFAULT 0,
  MemoryLimit int NOT NULL DEFAULT 0,
  PagefileInclude bit NOT NULL DEFAULT 0,
  PagefileLimit int NOT NULL DEFAULT 0,
  DiskInclude bit NOT NULL DEFAULT 0,
  DiskLimit int NOT NULL DEFAULT 0,
  ServicesInclude bit NOT NULL DEFAULT 0,
  EventsInclude bit NOT NULL DEFAULT 0,
  ProcessesInclude bit NOT NULL DEFAULT 0
);

CREATE TABLE Groups (
  GroupID int IDENTITY(1,1) PRIMARY KEY,
  Name nvarchar(255) NOT NULL DEFAULT '',
  Description nvarchar(255) NOT NULL DEFAULT '',
  Domain nvarchar(255) NOT NULL DEFAULT '',
  Username nvarchar(255) NOT NULL DEFAULT '',
  Password nvarchar(255) NOT NULL DEFAULT '',
  BrandingID int NOT NULL DEFAULT 0,
  AlertProfileID int NOT NULL DEFAULT 0,
  ThresholdSetID int NOT NULL DEFAULT 0
);

-- OS_InstallDate and OS_BootUpTime hold 'yyyy-MM-dd HH:mm:ss' text: a ping-only node sends year 0001, which datetime cannot hold.
CREATE TABLE Nodes (
  NodeID int IDENTITY(1,1) PRIMARY KEY,
  GroupID int NOT NULL REFERENCES Groups(GroupID) ON DELETE CASCADE,
  AlertProfileID int NOT NULL DEFAULT 0,
  ThresholdSetID int NOT NULL DEFAULT 0,
  SP_Interval int NOT NULL DEFAULT 180,
  SP_Passes int NOT NULL DEFAULT 0,
  LastAppID bigint NOT NULL DEFAULT 0,
  LastSysID bigint NOT NULL DEFAULT 0,
  LastSecID bigint NOT NULL DEFAULT 0,
  Node_DisplayName nvarchar(255) NOT NULL DEFAULT '',
  Node_Host nvarchar(255) NOT NULL DEFAULT '',
  Node_Domain nvarchar(255) NOT NULL DEFAULT '',
  Node_Username nvarchar(255) NOT NULL DEFAULT '',
  Node_Password nvarchar(255) NOT NULL DEFAULT '',
  Node_Class int NOT NULL DEFAULT 0,
  Node_Monitored bit NOT NULL DEFAULT 0,
  Node_Added datetime NOT NULL,
  Node_Updated datetime NOT NULL,
  Node_Roles nvarchar(max) NOT NULL DEFAULT '',
  Node_Breach1 int NOT NULL DEFAULT 0,
  Node_Breach2 int NOT NULL DEFAULT 0,
  Node_Breach3 int NOT NULL DEFAULT 0,
  Node_Breach4 int NOT NULL DEFAULT 0,
  System_BIOSCaption nvarchar(255) NOT NULL DEFAULT '',
  System_BIOSSerialNumber nvarchar(255) NOT NULL DEFAULT '',
  System_Manufacturer nvarchar(255) NOT NULL DEFAULT '',
  System_Model nvarchar(255) NOT NULL DEFAULT '',
  System_SerialNumber nvarchar(255) NOT NULL DEFAULT '',
  System_SystemForm nvarchar(255) NOT NULL DEFAULT '',
  System_MachineType nvarchar(255) NOT NULL DEFAULT '',
  System_NumberOfLogicalProcessors int NOT NULL DEFAULT 0,
  System_NumberOfProcessors int NOT NULL DEFAULT 0,
  System_ProcessorName nvarchar(255) NOT NULL DEFAULT '',
  System_ProcessorDescription nvarchar(255) NOT NULL DEFAULT '',
  System_ProcessorManufacturer nvarchar(255) NOT NULL DEFAULT '',
  System_ProcessorDataWidth int NOT NULL DEFAULT 0,
  System_ProcessorSpeed int NOT NULL DEFAULT 0,
  System_TotalPhysicalMemory bigint NOT NULL DEFAULT 0,
  System_MemoryArrays nvarchar(max) NOT NULL DEFAULT '',
  System_MemorySockets nvarchar(max) NOT NULL DEFAULT '',
  System_SerialPorts nvarchar(max) NOT NULL DEFAULT '',
  System_Uptime bigint NOT NULL DEFAULT 0,
  OS_Description nvarchar(255) NOT NULL DEFAULT '',
  OS_Version nvarchar(255) NOT NULL DEFAULT '',
  OS_ServicePackVersion nvarchar(255) NOT NULL DEFAULT '',
  OS_InstallDate varchar(19) NOT NULL DEFAULT '',
  OS_BootUpTime varchar(19) NOT NULL DEFAULT '',
  OS_RegisteredUser nvarchar(255) NOT NULL DEFAULT '',
  OS_ProductCode nvarchar(255) NOT NULL DEFAULT '',
  OS_CountryCode int NOT NULL DEFAULT 0,
  OS_CurrentTimezone nvarchar(255) NOT NULL DEFAULT '',
  OS_SystemDevice nvarchar(255) NOT NULL DEFAULT '',
  OS_WindowsDirectory nvarchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE Interfaces (
  InterfaceID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Description nvarchar(255) NOT NULL DEFAULT '',
  IPAddress nvarchar(1000) NOT NULL DEFAULT '',
  MACAddress nvarchar(255) NOT NULL DEFAULT '',
  DHCPEnabled bit NOT NULL DEFAULT 0,
  DHCPServer nvarchar(255) NOT NULL DEFAULT '',
  DNSServers nvarchar(1000) NOT NULL DEFAULT '',
  WINSPrimary nvarchar(255) NOT NULL DEFAULT '',
  WINSSecondary nvarchar(255) NOT NULL DEFAULT '',
  ServiceName nvarchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE InstalledApplications (
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Application nvarchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE InstalledPrinters (
  PrinterID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Name nvarchar(255) NOT NULL DEFAULT '',
  Comment nvarchar(255) NOT NULL DEFAULT '',
  IsDefault bit NOT NULL DEFAULT 0,
  DriverName nvarchar(255) NOT NULL DEFAULT '',
  IsLocal bit NOT NULL DEFAULT 0,
  PortName nvarchar(255) NOT NULL DEFAULT '',
  ServerName nvarchar(255) NOT NULL DEFAULT '',
  IsShared bit NOT NULL DEFAULT 0,
  ShareName nvarchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE LogicalDisks (
  LogicalDiskID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  DriveLetter nvarchar(1) NOT NULL DEFAULT '',
  FileSystem nvarchar(50) NOT NULL DEFAULT '',
  VolumeLabel nvarchar(255) NOT NULL DEFAULT '',
  VolumeSerialNumber nvarchar(50) NOT NULL DEFAULT '',
  Capacity bigint NOT NULL DEFAULT 0
);

CREATE TABLE RemoveableDisks (
  RemoveableDiskID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  DriveLetter nvarchar(1) NOT NULL DEFAULT '',
  FileSystem nvarchar(50) NOT NULL DEFAULT '',
  VolumeLabel nvarchar(255) NOT NULL DEFAULT '',
  VolumeSerialNumber nvarchar(50) NOT NULL DEFAULT '',
  Capacity bigint NOT NULL DEFAULT 0
);

CREATE TABLE OpticalDrives (
  OpticalDriveID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Description nvarchar(255) NOT NULL DEFAULT '',
  DriveLetter nvarchar(10) NOT NULL DEFAULT '',
  MediaType nvarchar(255) NOT NULL DEFAULT '',
  MediaLoaded bit NOT NULL DEFAULT 0,
  VolumeLabel nvarchar(255) NOT NULL DEFAULT '',
  VolumeSerialNumber nvarchar(50) NOT NULL DEFAULT ''
);

CREATE TABLE VideoAdapters (
  VideoAdapterID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Description nvarchar(255) NOT NULL DEFAULT '',
  Resolution nvarchar(50) NOT NULL DEFAULT '',
  ColorDepth int NOT NULL DEFAULT 0,
  RefreshRate int NOT NULL DEFAULT 0,
  Memory bigint NOT NULL DEFAULT 0
);

CREATE TABLE AudioAdapters (
  AudioAdapterID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Description nvarchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE ProcessKeys (
  ProcessKeyID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Process nvarchar(255) NOT NULL DEFAULT '',
  State int NOT NULL DEFAULT 0
);

CREATE TABLE PerfAvailability (
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Reading datetime NOT NULL,
  Result int NOT NULL DEFAULT 0,
  RoundTripTime int NOT NULL DEFAULT 0
);

CREATE TABLE PerfProcessor (
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Reading datetime NOT NULL,
  LoadPer int NOT NULL DEFAULT 0,
  Instances varchar(1000) NOT NULL DEFAULT ''
);

CREATE TABLE PerfMemory (
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Reading datetime NOT NULL,
  LoadPer int NOT NULL DEFAULT 0
);

CREATE TABLE PerfPagefile (
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Reading datetime NOT NULL,
  LoadPer int NOT NULL DEFAULT 0
);

CREATE TABLE PerfDisk (
  LogicalDiskID int NOT NULL REFERENCES LogicalDisks(LogicalDiskID) ON DELETE CASCADE,
  Reading datetime NOT NULL,
  FreeSpace bigint NOT NULL DEFAULT 0
);

CREATE TABLE Alerts (
  AlertID int IDENTITY(1,1) PRIMARY KEY,
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  GroupID int NOT NULL DEFAULT 0,
  Occurred datetime NOT NULL,
  AlertClass int NOT NULL DEFAULT 0,
  AlertSummary nvarchar(1000) NOT NULL DEFAULT '',
  AlertDetail nvarchar(max) NOT NULL DEFAULT '',
  PassEvent int NOT NULL DEFAULT 0,
  PassProcess int NOT NULL DEFAULT 0,
  Cleared bit NOT NULL DEFAULT 0,
  ClearedDateTime datetime NULL,
  ClearedData nvarchar(255) NULL,
  RecordNumber bigint NULL
);

CREATE TABLE HostEvents (
  NodeID int NOT NULL REFERENCES Nodes(NodeID) ON DELETE CASCADE,
  Occurred datetime NOT NULL,
  EventID int NOT NULL DEFAULT 0,
  EventType int NOT NULL DEFAULT 0,
  EventSource nvarchar(255) NOT NULL DEFAULT '',
  EventLogFile nvarchar(20) NOT NULL DEFAULT '',
  EventMessage nvarchar(max) NOT NULL DEFAULT '',
  RecordNumber bigint NOT NULL DEFAULT 0
);

CREATE TABLE EventTriggers (
  TriggerText nvarchar(255) NOT NULL DEFAULT '',
  TriggerClass int NOT NULL DEFAULT 0
);

CREATE TABLE MailServers (
  Rank int NOT NULL DEFAULT 1,
  ServerAddress nvarchar(255) NOT NULL DEFAULT '',
  ServerPort int NOT NULL DEFAULT 25,
  FromAddress nvarchar(255) NOT NULL DEFAULT '',
  RequireAuthentication int NOT NULL DEFAULT 0,
  Username nvarchar(255) NOT NULL DEFAULT '',
  Password nvarchar(255) NOT NULL DEFAULT ''
);

CREATE TABLE PostBox (
  EmailID int IDENTITY(1,1) PRIMARY KEY,
  Submitted datetime NOT NULL,
  ToAddress nvarchar(255) NOT NULL DEFAULT '',
  Subject nvarchar(255) NOT NULL DEFAULT '',
  Body nvarchar(max) NOT NULL DEFAULT '',
  AttachmentList nvarchar(max) NOT NULL DEFAULT '',
  MailServer nvarchar(20) NOT NULL DEFAULT 'Any'
);

CREATE TABLE Reports (
  ReportID int IDENTITY(1,1) PRIMARY KEY,
  Name nvarchar(255) NOT NULL DEFAULT '',
  GroupID int NOT NULL DEFAULT 0,
  NodeID int NOT NULL DEFAULT 0,
  BrandingID int NOT NULL DEFAULT 0,
  Type int NOT NULL DEFAULT 0,
  Period int NOT NULL DEFAULT 0,
  Starting varchar(19) NOT NULL DEFAULT '',
  Ending varchar(19) NOT NULL DEFAULT '',
  SaveAs int NOT NULL DEFAULT 0,
  SaveTo nvarchar(260) NOT NULL DEFAULT '',
  Email int NOT NULL DEFAULT 0,
  EmailContacts varchar(1000) NOT NULL DEFAULT '',
  Subject nvarchar(255) NOT NULL DEFAULT '',
  Comment nvarchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE ReportsSchedule (
  ScheduleID int IDENTITY(1,1) PRIMARY KEY,
  ReportID int NOT NULL REFERENCES Reports(ReportID) ON DELETE CASCADE,
  RunTime varchar(5) NOT NULL DEFAULT '00:00',
  ScheduleCode int NOT NULL DEFAULT 0
);

CREATE TABLE Sequence (
  Inday datetime NOT NULL,
  PCode nvarchar(50) NOT NULL DEFAULT ''
);

CREATE TABLE TempServices (
  Caption nvarchar(255) NOT NULL DEFAULT '',
  Description nvarchar(max) NOT NULL DEFAULT '',
  PathName nvarchar(1000) NOT NULL DEFAULT '',
  StartMode nvarchar(50) NOT NULL DEFAULT '',
  State nvarchar(50) NOT NULL DEFAULT '',
  Status nvarchar(50) NOT NULL DEFAULT ''
);

CREATE TABLE TempProcesses (
  Caption nvarchar(255) NOT NULL DEFAULT '',
  ProcessID nvarchar(20) NOT NULL DEFAULT '',
  ParentProcessID nvarchar(20) NOT NULL DEFAULT '',
  ExecutablePath nvarchar(1000) NOT NULL DEFAULT '',
  CommandLine nvarchar(max) NOT NULL DEFAULT '',
  MemoryUsage nvarchar(30) NOT NULL DEFAULT ''
);

CREATE TABLE SRLog (
  Occurred datetime NOT NULL,
  LogClass int NOT NULL DEFAULT 0,
  Message nvarchar(max) NOT NULL DEFAULT ''
);

CREATE TABLE LU_LogClass (
  LogClass int PRIMARY KEY,
  Description nvarchar(50) NOT NULL DEFAULT ''
);

CREATE TABLE LU_EventType (
  EventType int PRIMARY KEY,
  Description nvarchar(20) NOT NULL DEFAULT ''
);

INSERT INTO LU_LogClass (LogClass, Description) VALUES (0, 'General');
INSERT INTO LU_LogClass (LogClass, Description) VALUES (1, 'Availability');
INSERT INTO LU_LogClass (LogClass, Description) VALUES (2, 'Monitoring');
INSERT INTO LU_LogClass (LogClass, Description) VALUES (3, 'Events');
INSERT INTO LU_LogClass (LogClass, Description) VALUES (4, 'Discovery');
INSERT INTO LU_LogClass (LogClass, Description) VALUES (5, 'Cleanup');
INSERT INTO LU_LogClass (LogClass, Description) VALUES (6, 'Reporting');

INSERT INTO LU_EventType (EventType, Description) VALUES (1, 'Error');
INSERT INTO LU_EventType (EventType, Description) VALUES (2, 'Warning');
INSERT INTO LU_EventType (EventType, Description) VALUES (3, 'Information');
INSERT INTO LU_EventType (EventType, Description) VALUES (4, 'Success');
INSERT INTO LU_EventType (EventType, Description) VALUES (5, 'Failure');

-- The Default branding is ID 0: the alert pages load branding 0. The Default alert profile and threshold set are ID 1 (0 means none).
SET IDENTITY_INSERT Brandings ON;
INSERT INTO Brandings (BrandingID, Name) VALUES (0, 'Default');
SET IDENTITY_INSERT Brandings OFF;
INSERT INTO AlertProfiles (Name) VALUES ('Default');
INSERT INTO ThresholdSets (Name) VALUES ('Default');
