-- The empty database (Starter.smr) the build makes with sqlite3: one table per data class of
-- rmsDefinitions, one column per property. Dates are TEXT 'yyyy-MM-dd HH:mm:ss' (declared DATETIME,
-- so they read back as dates), Booleans INTEGER 0/1, times of day INTEGER hhmm, colours INTEGER ARGB.
CREATE TABLE Options (OptionsId INTEGER PRIMARY KEY AUTOINCREMENT, DefaultAreaCode TEXT,
  DefaultAreaCodeLength INTEGER, DefaultTelephoneLength INTEGER, Granularity INTEGER,
  ReservationLength INTEGER, MaximumOccupancy INTEGER,
  StartSunday INTEGER, EndSunday INTEGER, StartMonday INTEGER, EndMonday INTEGER,
  StartTuesday INTEGER, EndTuesday INTEGER, StartWednesday INTEGER, EndWednesday INTEGER,
  StartThursday INTEGER, EndThursday INTEGER, StartFriday INTEGER, EndFriday INTEGER,
  StartSaturday INTEGER, EndSaturday INTEGER);
CREATE TABLE CallOptions (CallOptionsId INTEGER PRIMARY KEY AUTOINCREMENT, UseCallDisplay INTEGER);
CREATE TABLE Accounts (AccountId INTEGER PRIMARY KEY AUTOINCREMENT, AccountName TEXT, Password TEXT,
  Privilege INTEGER, Status INTEGER);
CREATE TABLE Customers (CustomerId INTEGER PRIMARY KEY AUTOINCREMENT, FirstName TEXT, LastName TEXT,
  Address1 TEXT, Address2 TEXT, Town TEXT, PostalZip TEXT, AreaCode TEXT, PhoneNumber TEXT, Notes TEXT);
CREATE TABLE Reservations (ReservationId INTEGER PRIMARY KEY AUTOINCREMENT, CustomerId INTEGER,
  FirstName TEXT, LastName TEXT, AreaCode TEXT, PhoneNumber TEXT, GroupSize INTEGER,
  ReservationDate DATETIME, ReservationTime INTEGER, ArrivalDate DATETIME, ArrivalTime INTEGER,
  SeatingDate DATETIME, SeatingTime INTEGER, DepartureDate DATETIME, DepartureTime INTEGER,
  CancelledDate DATETIME, CancelledTime INTEGER, Status INTEGER, Walkin INTEGER, Occasion INTEGER,
  Notes TEXT);
CREATE TABLE TableMapName (TableMapId INTEGER PRIMARY KEY AUTOINCREMENT, TableMapName TEXT,
  IsDefault INTEGER);
CREATE TABLE TableMap (TableId INTEGER PRIMARY KEY AUTOINCREMENT, TableMapId INTEGER,
  TableIdentifier TEXT, ObjectType INTEGER, Fixed INTEGER, MaxCapacity INTEGER,
  CapacityJoinOne INTEGER, CapacityJoinTwo INTEGER, CapacityJoinThree INTEGER,
  X1 INTEGER, Y1 INTEGER, X2 INTEGER, Y2 INTEGER, ForeColor INTEGER, FillColor INTEGER,
  LineWidth INTEGER);
CREATE TABLE TableReservation (TableReservationId INTEGER PRIMARY KEY AUTOINCREMENT,
  TableMapId INTEGER, TableId INTEGER, ReservationId INTEGER);
CREATE TABLE TableOptions (TableOptionsId INTEGER PRIMARY KEY AUTOINCREMENT, InUseLength INTEGER,
  MovableColor INTEGER, FixedColor INTEGER, InUseColor INTEGER, Within30Color INTEGER,
  Within60Color INTEGER, Within90Color INTEGER, Within120Color INTEGER);
CREATE TABLE Backups (BackupsId INTEGER PRIMARY KEY AUTOINCREMENT, UseSchedule INTEGER,
  Frequency INTEGER, BackupDay INTEGER, BackupTime INTEGER, WarningMinutes INTEGER,
  BackupDirectory TEXT, NextBackupTime DATETIME, ShowSuccessMessage INTEGER);
CREATE TABLE CallLog (CallLogId INTEGER PRIMARY KEY AUTOINCREMENT, AreaCode TEXT, PhoneNumber TEXT,
  TelCoName TEXT, CallDate DATETIME, CallTime INTEGER, CallStatus INTEGER);
CREATE TABLE Call_Cust (CallLogId INTEGER, CustomerId INTEGER);
CREATE TABLE Version (Version TEXT);
INSERT INTO Version (Version) VALUES ('1.4.0');
