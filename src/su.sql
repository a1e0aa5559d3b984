-- Empty database su.dat for ixvizo (data version 23), as SQLite: built into 数据备份/su.dll at build
-- time (sqlite3 "…/su.dll" < su.sql); MDI.Startup LocalSoftDataStart copies su.dll to su.dat when su.dat is missing.
-- Tables and columns are those CheckData.vb creates (AddTRiDuan) plus every column the code reads or writes.
-- Types as Mono.Data.Sqlite reads them: INTEGER -> Int64, DOUBLE -> Double, TEXT -> String
-- (REAL would read as Single, SINGLE/DATE/DATETIME break DataAdapter.Fill).
-- Jet Single columns (dataBanBen, ShangPinKuCun, ShuLiangAll, ShuLiang) are DOUBLE here; the
-- ADODB stand-in reports them to CheckData as Single (ADO type 4).
-- Ids are INTEGER PRIMARY KEY without AUTOINCREMENT: a new row gets MAX(id)+1, the id main.MaxIdAdd predicts.
-- COLLATE NOCASE on names: Jet compares text case-insensitively.

PRAGMA user_version = 23;

CREATE TABLE dataAbout (
  dataBanBen   DOUBLE,            -- Single; MDI.Load runs CheckData while < 23
  showloginYES INTEGER            -- 1 = Login form at start (gSetup writes '0'/'1')
);
INSERT INTO dataAbout (dataBanBen, showloginYES) VALUES (23, 0);

CREATE TABLE Admin (
  UserID    INTEGER PRIMARY KEY,
  UserName  TEXT COLLATE NOCASE,
  Pwd       TEXT,                 -- lower-case 32-hex MD5 (gSetup.Save writes MD5(new password))
  WenTi     TEXT,
  DaAn      TEXT,
  shoujihao TEXT,
  UserType  INTEGER
);
-- Login.Designer: initial user admin, initial password 123456.
INSERT INTO Admin (UserID, UserName, Pwd, UserType) VALUES (1, 'admin', 'e10adc3949ba59abbe56e057f20f883e', 1);

CREATE TABLE ShangPinClass (
  ClassID   INTEGER PRIMARY KEY,
  ClassName TEXT COLLATE NOCASE
);
-- CheckData seeds these when it creates ClassName.
INSERT INTO ShangPinClass (ClassName) VALUES ('类别1');
INSERT INTO ShangPinClass (ClassName) VALUES ('类别2');
INSERT INTO ShangPinClass (ClassName) VALUES ('类别3');

CREATE TABLE DanWeiKuan (
  id             INTEGER PRIMARY KEY,
  kuandate       TEXT,                 -- 'yyyy-MM-dd HH:mm:ss'
  YuQianKuan     DOUBLE,
  souHuaDanWei   TEXT COLLATE NOCASE,
  souHuaDanWeiID INTEGER,
  laiKuantype    TEXT,                 -- e.g. 'J100F30Q70'
  beizhu         TEXT COLLATE NOCASE,  -- note number or 付款结算
  acttype        INTEGER,              -- = HuaType
  kuanshu        DOUBLE
);

CREATE TABLE souHuaDanWei (
  souHuaDanWeiID   INTEGER PRIMARY KEY,
  souHuaDanWei     TEXT COLLATE NOCASE,
  souHuaDiZi       TEXT,
  souHuaRen        TEXT,
  souHuaTel        TEXT,
  souHuaDanWeiPY   TEXT COLLATE NOCASE,
  HuaType          INTEGER,             -- 0 customer, 1 supplier
  BackName         TEXT,
  BackNumber       TEXT,
  YuQianKuan       DOUBLE,
  laikuandate      TEXT,                -- 'yyyy-MM-dd'
  laikuanshu       DOUBLE,
  BeiZhu           TEXT,
  souHuaDanWeiType INTEGER              -- price level 2/3/4 -> DanJiaB/C/D
);

CREATE TABLE ShangPin (
  ShangPinID     INTEGER PRIMARY KEY,
  ShangPinName   TEXT COLLATE NOCASE,
  DanJia         DOUBLE,
  DanJiaB        DOUBLE,
  DanJiaC        DOUBLE,
  DanJiaD        DOUBLE,
  ShangPinNamePY TEXT COLLATE NOCASE,
  ShangPinKuCun  DOUBLE,                -- Single
  ChengBenJia    DOUBLE,
  ShangPinTiaoMa TEXT COLLATE NOCASE,
  souHuaDanWei   TEXT,
  ShangPinImg    TEXT,
  ClassName      TEXT COLLATE NOCASE,
  XianMu1 TEXT, XianMu2 TEXT, XianMu3 TEXT, XianMu4 TEXT, XianMu5 TEXT,
  XianMu6 TEXT, XianMu7 TEXT, XianMu8 TEXT, XianMu9 TEXT, XianMu10 TEXT
);

CREATE TABLE HuaDanBiao (
  id              INTEGER PRIMARY KEY,
  HuaDanHao       TEXT COLLATE NOCASE,  -- numeric text, e.g. '100001'
  souHuaDanWei    TEXT COLLATE NOCASE,
  souHuaDiZi      TEXT,
  souHuaTel       TEXT,
  songHuaDate     TEXT,                 -- 'yyyy-MM-dd', compared as text
  HeJiDaXie       TEXT,
  HeJiJinE        DOUBLE,
  souHuaRen       TEXT COLLATE NOCASE,
  zhiDan          TEXT COLLATE NOCASE,
  songHuaRen      TEXT COLLATE NOCASE,
  KeFuTel         TEXT,
  ChengBenJiaHeJi DOUBLE,
  HuaType         INTEGER,              -- 0 out (出货), 1 in (入货)
  HuaDanHao2      TEXT,
  XianMuAll1      DOUBLE,
  ShuLiangAll     DOUBLE,               -- Single
  XianMuAll5      DOUBLE,
  YiFuKuan        DOUBLE,
  YuQianKuanOld   DOUBLE,
  ShangPinNameAll TEXT COLLATE NOCASE   -- 'A※B※'
);

CREATE TABLE DanNeiRong (
  DanNeiRongID   INTEGER PRIMARY KEY,
  HuaDanID       INTEGER,               -- HuaDanBiao.id
  ShangPinName   TEXT COLLATE NOCASE,
  ShangPinTiaoMa TEXT,
  ShuLiang       DOUBLE,                -- Single
  DanJia         DOUBLE,
  ZongE          DOUBLE,
  BeiZhu         TEXT COLLATE NOCASE,
  XianMu1 TEXT, XianMu2 TEXT, XianMu3 TEXT, XianMu4 TEXT, XianMu5 TEXT,
  XianMu6 TEXT, XianMu7 TEXT, XianMu8 TEXT, XianMu9 TEXT, XianMu10 TEXT
  -- CheckData adds XianMu11..20 itself when DanTableStyle = "847260919".
);

CREATE INDEX ix_DanNeiRong_HuaDanID ON DanNeiRong (HuaDanID);
CREATE INDEX ix_HuaDanBiao_type_hao ON HuaDanBiao (HuaType, HuaDanHao);
CREATE INDEX ix_souHuaDanWei_name ON souHuaDanWei (souHuaDanWei, HuaType);
CREATE INDEX ix_ShangPin_name ON ShangPin (ShangPinName);
CREATE INDEX ix_DanWeiKuan_dw ON DanWeiKuan (souHuaDanWei, acttype);
