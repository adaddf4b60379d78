-- MitaVo database schema (T-SQL). The plainest form that the module's queries and the stand-ins of
-- the maker's libraries need: tables, columns and keys only.

CREATE TABLE OfflineRecordServers (ServerId int PRIMARY KEY, ServerName nvarchar(50));
CREATE TABLE OfflineCard (CardId int PRIMARY KEY, RecordServerId int, CardNum int, Active bit);
CREATE TABLE OfflineChannel (ChannelId int PRIMARY KEY, CardId int, ChannelNum int, name nvarchar(50));
CREATE TABLE OfflinePath (CallId int PRIMARY KEY, Path nvarchar(260), DBFolderName nvarchar(200), ArchiveFolderName nvarchar(50), CardNum int, ChannelNum int);

CREATE TABLE OfflineCallInfo (
    CallId uniqueidentifier PRIMARY KEY, PlayLock smallint, Played smallint, PhoneBookName nvarchar(100),
    RecordServerID int, CardId int, ChannelId int, LocationID int,
    CallerID nvarchar(50), CallerIDType smallint, CallType int, CallNumbers nvarchar(50), Duration int,
    CallCenterSubscriber nvarchar(50), RingCount smallint, StartSaveMode smallint, EndSaveMode smallint,
    OfflineTone nvarchar(50), OfflineCid nvarchar(50), StartSaveDataGregorian int, StartSaveDatePersian int,
    StartSaveTime int, FileName nvarchar(100), SaveType int, WeekDay int, Comment nvarchar(500), Mdc nvarchar(50),
    PRICallerId nvarchar(50), PRISubscriber nvarchar(50), CartablID int, FaxID uniqueidentifier,
    PalsNumber nvarchar(50), PhoneBookID int, SecurityCartablId nvarchar(100), IsDeleted bit);

CREATE TABLE FaxInfo (FaxID uniqueidentifier PRIMARY KEY, Pages int, Protocol nvarchar(50));

CREATE TABLE PlayedLog (
    iId int IDENTITY(1,1) PRIMARY KEY, CallId uniqueidentifier, iCPId int, chSystemUserName nvarchar(50),
    chUserName nvarchar(50), iUserId int, chIP nvarchar(50), chDateP nvarchar(10), chDateG nvarchar(10),
    chTime nvarchar(8), bProfPlay bit, iProjectCd int, iType int, chCommet nvarchar(200), chComment nvarchar(500));

CREATE TABLE Users (
    iId int PRIMARY KEY, chName nvarchar(50), chPassword nvarchar(50), iManagerId int,
    bAccessToPRecordsList bit, bAccessToDRecordsList bit, bAccessToWRecordsList bit,
    bAccessToWPhoneBook bit, bAccessToRFax bit, bAccessToCartables bit);

CREATE TABLE Cartables (ID int PRIMARY KEY, CartableName nvarchar(100), CartableColor nvarchar(20));
CREATE TABLE UserCartables (iUserId int, CartableId int, bDelete bit, bPlay bit, bEdit bit, PRIMARY KEY (iUserId, CartableId));

-- PhoneBook: a company (bCompany 1; chName its name) or a person (chName the family name, chFName the
-- first name); chCompanyName the company (a company's own name), and the users who made and own it.
CREATE TABLE PhoneBook (ID int IDENTITY(1,1) PRIMARY KEY, chName nvarchar(100), chNumber nvarchar(50),
    bCompany bit, chFName nvarchar(100), chCompanyName nvarchar(100), iCreatorId int, iOwnerId int);
