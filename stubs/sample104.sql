-- A small data file of version 1.04 for the Jet stand-in: sqlite3 sample.mdb < stubs/sample104.sql
CREATE TABLE Config_Table(DATA_FILEPATH TEXT(200), MDB_VER TEXT(010), STARTUP TEXT(001), AUTOSAVE_FLG TEXT(001),
  UPDATE_FLG TEXT(001), DBBACKUP_FLG TEXT(001), UPDATELOG_FLG TEXT(001), FULLSCREEN_FLG TEXT(001));
INSERT INTO Config_Table VALUES('C:\Data', '1.04', '0', '1', '0', '1', '0', '0');

CREATE TABLE Circle_Info(Circle_Key TEXT(008) NOT NULL, Name TEXT(050), SName TEXT(050), Rank_Key TEXT(002),
  URL MEMO, Comment MEMO, Delete_Flg TEXT(001), Last_Update TEXT(019), PRIMARY KEY(Circle_Key));
INSERT INTO Circle_Info VALUES('00000001', 'あおぞら工房', 'あお', '01', 'http://aozora.example/', 'It''s the first', '0', '2008/08/15 10:00:00');
INSERT INTO Circle_Info VALUES('00000002', '山田書店', 'やまだ', '02', NULL, NULL, '0', '2008/08/16 11:30:00');
INSERT INTO Circle_Info VALUES('00000003', 'さくら堂', '桜', '01', NULL, 'no items yet', '0', '2008/12/29 09:00:00');

CREATE TABLE Circle_Log(Circle_Key TEXT(008) NOT NULL, Item_Key TEXT(005) NOT NULL, Name TEXT(050), LDate TEXT(020),
  Media_Key TEXT(003), Type_Key TEXT(006), Location_Key TEXT(005), Price TEXT(006), Filename MEMO, Comment MEMO,
  Delete_Flg TEXT(001), Last_Update TEXT(019), PRIMARY KEY(Circle_Key, Item_Key));
INSERT INTO Circle_Log VALUES('00000001', '00001', 'ひかりの本', '2008/08/15', '001', '000001', '00001', '500', NULL, 'Author''s copy', '0', '2008/08/15 10:00:00');
INSERT INTO Circle_Log VALUES('00000001', '00002', '夏の本', '2008/08/16', '001', '000001', '00002', '1000', 'natsu.jpg', NULL, '0', '2008/08/16 10:00:00');
INSERT INTO Circle_Log VALUES('00000002', '00001', 'カタログ', '2008/08/16', '002', '000002', '00001', '300', NULL, NULL, '0', '2008/08/16 11:30:00');
INSERT INTO Circle_Log VALUES('00000002', '00003', '冬の画集', '2008/12/29', '001', '000001', '00002', '2000', NULL, NULL, '0', '2008/12/29 12:00:00');

CREATE TABLE Rank_Table(Rank_Key TEXT(002) NOT NULL, Rank TEXT(010), Comment MEMO, FLG1 TEXT(001), FLG2 TEXT(001), PRIMARY KEY(Rank_Key));
INSERT INTO Rank_Table VALUES('01', '★★★', 'must', '1', '0');
INSERT INTO Rank_Table VALUES('02', '★', NULL, '0', '0');

CREATE TABLE Location_Table(Location_Key TEXT(005) NOT NULL, Name TEXT(050), Comment MEMO, FLG1 TEXT(001), FLG2 TEXT(001), PRIMARY KEY(Location_Key));
INSERT INTO Location_Table VALUES('00001', '本棚', NULL, '1', '0');
INSERT INTO Location_Table VALUES('00002', '押入れ', NULL, '0', NULL);
