-- Stand-in for the receipt system's (ORCA's) PostgreSQL database, which can't be had here: the
-- tables and columns that the program reads and updates, with sample appointments dated the day
-- this file is loaded. stubs/services.sh loads it into the database orca afresh on every run.

CREATE TABLE tbl_ptnum (hospnum integer NOT NULL DEFAULT 1, ptid numeric NOT NULL, ptnum varchar(20) NOT NULL);
CREATE TABLE tbl_ptinf (hospnum integer NOT NULL DEFAULT 1, ptid numeric NOT NULL, kananame varchar(100), name varchar(100),
    sex char(1), birthday char(8), home_tel1 varchar(15), keitai_tel varchar(15), email varchar(100));
CREATE TABLE tbl_yyk (hospnum integer NOT NULL DEFAULT 1, ptid numeric NOT NULL, yykymd char(8) NOT NULL, yyktime numeric(4) NOT NULL,
    keyyyktime char(4) NOT NULL, yykid integer NOT NULL, sryka char(2), drcd varchar(5), yykkbn char(2), srynaiyo char(2),
    kakren char(2), raiinzumi char(1) NOT NULL DEFAULT '0', termid varchar(16) NOT NULL DEFAULT '');
CREATE TABLE tbl_yykcom (hospnum integer NOT NULL DEFAULT 1, yykid integer NOT NULL, keyyyktime char(4) NOT NULL, yykymd char(8) NOT NULL,
    drcd varchar(5), srynaiyo char(2), rennum integer NOT NULL, comment varchar(200));
CREATE TABLE tbl_uketuke (hospnum integer NOT NULL DEFAULT 1, ukeymd char(8) NOT NULL, ptid numeric NOT NULL, uketime char(6));

-- Masters: 診療科, 医師 (drcd as in tbl_yyk), 診療内容, 予約内容, 連絡確認
CREATE TABLE tbl_srykamst (srykacd char(2) PRIMARY KEY, srykaname varchar(40));
CREATE TABLE tbl_drmst (drcd varchar(5) PRIMARY KEY, drname varchar(40));
CREATE TABLE tbl_yykkbnmst (yykkbn char(2) PRIMARY KEY, yykkbnname varchar(40));
CREATE TABLE tbl_srynaiyomst (srynaiyo char(2) PRIMARY KEY, srynaiyoname varchar(40));
CREATE TABLE tbl_kakrenmst (kakren char(2) PRIMARY KEY, kakrenname varchar(40));

INSERT INTO tbl_srykamst VALUES ('01', '内科'), ('02', '外科'), ('03', '小児科');
INSERT INTO tbl_drmst VALUES ('10001', '青木 一郎'), ('10002', '井上 恵子');
INSERT INTO tbl_yykkbnmst VALUES ('01', '診察'), ('02', '検査'), ('03', '予防接種');
INSERT INTO tbl_srynaiyomst VALUES ('01', '初診'), ('02', '再診');
INSERT INTO tbl_kakrenmst VALUES ('01', '連絡済'), ('02', '未連絡');

INSERT INTO tbl_ptnum (ptid, ptnum) VALUES (1, '00001'), (2, '00002'), (3, '00003'), (4, '00004'), (5, '00005');
INSERT INTO tbl_ptinf (ptid, kananame, name, sex, birthday, home_tel1, keitai_tel, email) VALUES
    (1, 'ﾔﾏﾀﾞ ﾀﾛｳ', '山田 太郎', '1', '19700321', '03-1111-0001', '090-1111-0001', 'taro@patient.example'),
    (2, 'ｽｽﾞｷ ﾊﾅｺ', '鈴木 花子', '2', '19851105', '03-1111-0002', '090-1111-0002', 'hanako@patient.example'),
    (3, 'ｻﾄｳ ｼﾞﾛｳ', '佐藤 次郎', '1', '19260101', '03-1111-0003', '', 'jiro@patient.example'),
    (4, 'ﾀﾅｶ ﾐｻｷ', '田中 美咲', '2', '20190601', '', '090-1111-0004', 'misaki@patient.example'),
    (5, 'ﾀｶﾊｼ ｲﾁﾛｳ', '高橋 一郎', '1', '19550505', '03-1111-0005', '', 'ichiro@patient.example');

INSERT INTO tbl_yyk (ptid, yykymd, yyktime, keyyyktime, yykid, sryka, drcd, yykkbn, srynaiyo, kakren, raiinzumi) VALUES
    (1, to_char(current_date, 'YYYYMMDD'), 900, '0900', 1, '01', '10001', '01', '02', '01', '0'),
    (2, to_char(current_date, 'YYYYMMDD'), 1030, '1030', 1, '02', '10002', '02', '01', '02', '0'),
    (5, to_char(current_date, 'YYYYMMDD'), 1100, '1100', 1, '01', '10001', '01', '02', '01', '1'),
    (3, to_char(current_date, 'YYYYMMDD'), 1400, '1400', 1, '01', '10002', '03', '02', '01', '0'),
    (4, to_char(current_date, 'YYYYMMDD'), 1530, '1530', 1, '03', '10001', '03', '01', '02', '0'),
    (1, to_char(current_date + 1, 'YYYYMMDD'), 930, '0930', 1, '01', '10001', '02', '02', '01', '0');

INSERT INTO tbl_yykcom (yykid, keyyyktime, yykymd, drcd, srynaiyo, rennum, comment) VALUES
    (1, '0900', to_char(current_date, 'YYYYMMDD'), '10001', '02', 1, '血液検査あり'),
    (1, '0900', to_char(current_date, 'YYYYMMDD'), '10001', '02', 2, '朝食抜きで来院'),
    (1, '0900', to_char(current_date, 'YYYYMMDD'), '10001', '02', 3, '保険証持参'),
    (1, '1030', to_char(current_date, 'YYYYMMDD'), '10002', '01', 1, '紹介状あり'),
    (1, '1100', to_char(current_date, 'YYYYMMDD'), '10001', '02', 1, '定期受診'),
    (1, '1530', to_char(current_date, 'YYYYMMDD'), '10001', '01', 1, '母親同伴');

INSERT INTO tbl_uketuke (ukeymd, ptid, uketime) VALUES (to_char(current_date, 'YYYYMMDD'), 5, '105500');
