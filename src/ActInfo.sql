-- 活動管理帳の情報源（ActInfo.mdb）のテーブル定義。
-- Jet の DDL で書いてあり、SQLite もそのまま読む。MailAdTbl は Form9 が初回に作成する。
Create Table FrmtTbl(FrmtID TEXT(50), SKTime TEXT(50), FrmtName TEXT(255), Content LONGTEXT, 種別 TEXT(50), Used TEXT(50), 備考 TEXT(255), RFU TEXT(50), RFU2 TEXT(50), RFU3 TEXT(50), RFU4 TEXT(50), RFU5 TEXT(50));
Create Table NippoTbl(NippoID TEXT(50), SKTime TEXT(50), TrgtDay TEXT(50), Content LONGTEXT, UsedFrmt TEXT(255), NCurrent TEXT(50), RFU TEXT(50), RFU2 TEXT(50), RFU3 TEXT(50), RFU4 TEXT(50));
Create Table GeppoTbl(GeppoID TEXT(50), SKTime TEXT(50), TrgtDay TEXT(50), Content LONGTEXT, UsedFrmt TEXT(255), NCurrent TEXT(50), RFU TEXT(50), RFU2 TEXT(50), RFU3 TEXT(50), RFU4 TEXT(50));
Create Table MokuhyoTbl(MokuhyoID TEXT(50), SKTime TEXT(50), TrgtTime TEXT(50), Content LONGTEXT, RFU TEXT(50), RFU2 TEXT(50), RFU3 TEXT(50), RFU4 TEXT(50), RFU5 TEXT(50));
Create Table MemoTbl(MemoID TEXT(50), SKTime TEXT(50), MemoName TEXT(255), Content LONGTEXT, RFU YESNO, RFU2 TEXT(50), RFU3 TEXT(50), RFU4 TEXT(50), RFU5 TEXT(50));
