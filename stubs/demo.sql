-- Demo rows for the start command and the tests: one record server with two cards and three
-- channels, two users with different rights and cartables, eight calls and eight usage rows.
-- The recordings lie under /tmp/mitavo/records; stubs/start.sh and the tests make the files.
INSERT INTO OfflineRecordServers (ServerId, ServerName) VALUES (1, N'Server1');
INSERT INTO OfflineCard (CardId, RecordServerId, CardNum, Active) VALUES (1, 1, 1, 1), (2, 1, 2, 1);
INSERT INTO OfflineChannel (ChannelId, CardId, ChannelNum, name) VALUES (1, 1, 1, N'Reception'), (2, 1, 2, N'Sales'), (3, 2, 1, N'Support');
INSERT INTO OfflinePath (CallId, Path, DBFolderName, ArchiveFolderName, CardNum, ChannelNum) VALUES
 (1, N'/tmp/mitavo/records\Server1\card1channel1\', N'/tmp/mitavo/', N'records', 1, 1),
 (2, N'/tmp/mitavo/records\Server1\card1channel2\', N'/tmp/mitavo/', N'records', 1, 2),
 (3, N'/tmp/mitavo/records\Server1\card2channel1\', N'/tmp/mitavo/', N'records', 2, 1);
INSERT INTO Users (iId, chName, chPassword, iManagerId, bAccessToPRecordsList, bAccessToDRecordsList, bAccessToWRecordsList, bAccessToWPhoneBook, bAccessToRFax, bAccessToCartables) VALUES
 (1, N'admin', N'admin', 0, 1, 1, 1, 1, 1, 1),
 (2, N'operator', N'operator', 1, 0, 0, 1, 0, 0, 1);
INSERT INTO Cartables (ID, CartableName, CartableColor) VALUES (1, N'Sales', N'Blue'), (2, N'Support', N'Red');
INSERT INTO UserCartables (iUserId, CartableId, bDelete, bPlay, bEdit) VALUES (1, 1, 1, 1, 1), (1, 2, 1, 1, 1), (2, 1, 0, 1, 0);
INSERT INTO FaxInfo (FaxID, Pages, Protocol) VALUES ('f0000000-0000-0000-0000-000000000008', 2, N'V.17 @14400');
INSERT INTO OfflineCallInfo (CallId, PlayLock, Played, PhoneBookName, RecordServerID, CardId, ChannelId, LocationID, CallerID, CallerIDType, CallType, CallNumbers, Duration, CallCenterSubscriber, RingCount, StartSaveMode, EndSaveMode, OfflineTone, OfflineCid, StartSaveDataGregorian, StartSaveDatePersian, StartSaveTime, FileName, SaveType, WeekDay, Comment, Mdc, PRICallerId, PRISubscriber, CartablID, FaxID, PalsNumber, PhoneBookID, SecurityCartablId, IsDeleted) VALUES
 ('c0000000-0000-0000-0000-000000000001', 0, 1, NULL, 1, 1, 1, 1, N'02188001122', 1, 17, N'101', 65, N'101', 2, 16, 4, NULL, NULL, 20261201, 14050910, 93005, N'call1', 1, 2, N'first call', NULL, NULL, NULL, 0, NULL, NULL, NULL, N'|1|', 0),
 ('c0000000-0000-0000-0000-000000000002', 1, 1, NULL, 1, 1, 2, 2, N'09121234567', 2, 32, N'102', 120, N'102', 0, 1, 4, NULL, NULL, 20261202, 14050911, 101500, N'call2', 1, 3, NULL, NULL, NULL, NULL, 0, NULL, NULL, NULL, N'|2|', 0),
 ('c0000000-0000-0000-0000-000000000003', 0, 0, NULL, 1, 2, 3, 3, N'02166554433', 1, 16, N'103', 0, N'103', 5, 16, 16, NULL, NULL, 20261203, 14050912, 111010, N'call3', 1, 4, NULL, NULL, NULL, NULL, 0, NULL, NULL, NULL, N'|1|2|', 0),
 ('c0000000-0000-0000-0000-000000000004', 0, 0, NULL, 1, 1, 1, 1, N'02177889900', 1, 17, N'101', 30, N'101', 1, 16, 4, NULL, NULL, 20261204, 14050913, 120000, N'call4', 1, 5, NULL, NULL, NULL, NULL, 0, NULL, NULL, NULL, N'|1|', 0),
 ('c0000000-0000-0000-0000-000000000005', 0, 0, NULL, 1, 1, 2, 2, N'09351112233', 2, 32, N'102', 240, N'102', 0, 8, 4, NULL, NULL, 20261205, 14050914, 130500, N'call5', 1, 6, NULL, NULL, NULL, NULL, 0, NULL, NULL, NULL, N'|2|', 0),
 ('c0000000-0000-0000-0000-000000000006', 0, 0, NULL, 1, 2, 3, 3, N'02133445566', 1, 17, N'103', 15, N'103', 3, 16, 4, NULL, NULL, 20261206, 14050915, 140000, N'call6', 1, 0, NULL, NULL, NULL, NULL, 0, NULL, NULL, NULL, NULL, 0),
 ('c0000000-0000-0000-0000-000000000007', 0, 0, NULL, 1, 1, 1, 1, N'02122223333', 1, 0, N'101', 45, N'101', 0, 1, 1, NULL, NULL, 20261207, 14050916, 150000, N'call7', 1, 1, NULL, NULL, NULL, NULL, 0, NULL, NULL, NULL, N'|1|', 0),
 ('c0000000-0000-0000-0000-000000000008', 0, 0, NULL, 1, 2, 3, 3, N'02155556666', 1, 17, N'103', 90, N'103', 1, 16, 4, NULL, NULL, 20261208, 14050917, 160000, N'call8', 4, 2, NULL, NULL, NULL, NULL, 0, 'f0000000-0000-0000-0000-000000000008', NULL, NULL, N'|2|', 0);
INSERT INTO PlayedLog (CallId, iCPId, chSystemUserName, chUserName, iUserId, chIP, chDateP, chDateG, chTime, bProfPlay, iProjectCd, iType) VALUES
 ('c0000000-0000-0000-0000-000000000001', 0, N'DESK1', N'admin', 1, N'10.0.0.1', N'1405/09/20', N'2026/12/11', N'09:00:00', 0, 0, 0),
 ('c0000000-0000-0000-0000-000000000001', 0, N'DESK2', N'operator', 2, N'10.0.0.2', N'1405/09/21', N'2026/12/12', N'10:00:00', 0, 0, 1),
 ('c0000000-0000-0000-0000-000000000002', 0, N'DESK1', N'admin', 1, N'10.0.0.1', N'1405/09/21', N'2026/12/12', N'11:00:00', 0, 0, 7),
 ('c0000000-0000-0000-0000-000000000002', 0, N'DESK1', N'admin', 1, N'10.0.0.1', N'1405/09/22', N'2026/12/13', N'09:30:00', 1, 0, 10),
 ('c0000000-0000-0000-0000-000000000003', 0, N'DESK2', N'operator', 2, N'10.0.0.2', N'1405/09/22', N'2026/12/13', N'12:00:00', 0, 0, 0),
 ('c0000000-0000-0000-0000-000000000003', 0, N'DESK1', N'admin', 1, N'10.0.0.1', N'1405/09/23', N'2026/12/14', N'08:15:00', 0, 0, 5),
 ('c0000000-0000-0000-0000-000000000001', 0, N'DESK2', N'operator', 2, N'10.0.0.2', N'1405/09/23', N'2026/12/14', N'16:45:00', 0, 0, 2),
 ('c0000000-0000-0000-0000-000000000002', 0, N'DESK1', N'admin', 1, N'10.0.0.1', N'1405/09/24', N'2026/12/15', N'08:00:00', 0, 0, 3);
-- The phone book: a company, one of its people and a private contact; a call links to the entry with its number.
INSERT INTO PhoneBook (chName, chNumber, bCompany, chFName, chCompanyName, iCreatorId, iOwnerId) VALUES
 (N'Pars Trading', N'02188001122', 1, NULL, N'Pars Trading', 1, 1),
 (N'Ahmadi', N'09121234567', 0, N'Ali', N'Pars Trading', 1, 2),
 (N'Karimi', N'02166554433', 0, N'Sara', NULL, 2, 2);
UPDATE OfflineCallInfo SET PhoneBookID = (SELECT MIN(ID) FROM PhoneBook WHERE PhoneBook.chNumber = OfflineCallInfo.CallerID);
