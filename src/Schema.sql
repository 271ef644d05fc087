-- Tables of IndexTbl_P.mdb, IndexTbl_P_Master.mdb and UpdateLog.mdb (SQLite form of the Jet
-- databases; each file is made from this whole script). Jet types: JETDATE is Date/Time (stored as
-- 'yyyy/MM/dd HH:mm:ss' text), BIT is Yes/No, MEMO is Memo.
-- ===== Index DB: IndexTbl_P.mdb (and IndexTbl_P_v2NN.mdb) =====
CREATE TABLE MainIndex (
  FileID       INT NOT NULL,
  DaimonID     INT NOT NULL,
  NendoCode    INT,
  UnivCode     INT,
  DaimonNo     TEXT(50) COLLATE NOCASE,
  DocExistCode BIT NOT NULL DEFAULT 0,   -- Jet Yes/No is never NULL; store 1/0, not -1
  AnsExistCode BIT NOT NULL DEFAULT 0,
  Bunrui1 INT, Bunrui2 INT, Bunrui3 INT, Bunrui4 INT,
  Bunrui5 INT, Bunrui6 INT, Bunrui7 INT, Bunrui8 INT,
  KaihouCode   INT,
  NanidoCode   INT,
  ExamText     MEMO,
  MainMemo     MEMO,
  ExtraMemo    MEMO,
  UserFlag     INT DEFAULT 0, -- type unknown (INT or BIT); Access gives number fields the default 0
  UpdateDate   JETDATE,      -- Jet: DATETIME; stored as 'yyyy/MM/dd'
  UpdateVer    INT,
  CommonNo     TEXT(50) COLLATE NOCASE,
  [新着]        TEXT(10),     -- selected by name in every search (mdlCommon.SearchSql.vb); nothing fills it
  CONSTRAINT PK_MainIndex PRIMARY KEY (FileID, DaimonID)
);
CREATE INDEX IX_MainIndex_DaimonNo  ON MainIndex (DaimonNo);
CREATE INDEX IX_MainIndex_NendoCode ON MainIndex (NendoCode);

CREATE TABLE FileIndex (
  FileID     INT NOT NULL,
  FileNo     TEXT(50)  COLLATE NOCASE,
  GakubuInfo TEXT(255) COLLATE NOCASE,
  NitteiInfo TEXT(255) COLLATE NOCASE,
  NyushiInfo MEMO,
  GakubuCode TEXT(255) COLLATE NOCASE,
  CONSTRAINT PK_FileIndex PRIMARY KEY (FileID)
);
CREATE TABLE UnivIndex (
  UnivCode   INT NOT NULL,
  UnivName   TEXT(255) COLLATE NOCASE,
  KousyuCode INT,
  AiueoCode  INT,
  PrefCode   INT,            -- joins PrefIndex in the saved search query below
  CONSTRAINT PK_UnivIndex PRIMARY KEY (UnivCode)
);
CREATE TABLE KousyuIndex (KousyuCode INT NOT NULL, KousyuName TEXT(50) COLLATE NOCASE,
  CONSTRAINT PK_KousyuIndex PRIMARY KEY (KousyuCode));
CREATE TABLE PrefIndex   (PrefCode INT NOT NULL, PrefName TEXT(50) COLLATE NOCASE,
  AreaName TEXT(50) COLLATE NOCASE, CONSTRAINT PK_PrefIndex PRIMARY KEY (PrefCode));
CREATE TABLE AiueoIndex  (AiueoCode INT NOT NULL, AiueoName TEXT(50) COLLATE NOCASE,
  GyouName TEXT(50) COLLATE NOCASE, CONSTRAINT PK_AiueoIndex PRIMARY KEY (AiueoCode));
CREATE TABLE KeitouIndex (KeitouCode INT NOT NULL, KeitouName TEXT(100) COLLATE NOCASE,
  BunyaName TEXT(100) COLLATE NOCASE, CONSTRAINT PK_KeitouIndex PRIMARY KEY (KeitouCode));
CREATE TABLE BunruiIndex (
  BunruiCode    INT NOT NULL,
  BunruiName    TEXT(255) COLLATE NOCASE,
  BunruiName2   TEXT(255) COLLATE NOCASE,
  Lebel         INT,                       -- sic; 3=大, 2=中, 1=小
  DaiBunruiCode INT,
  ChuBunruiCode INT,
  CONSTRAINT PK_BunruiIndex PRIMARY KEY (BunruiCode)
);
CREATE TABLE NanidoIndex  (NanidoCode INT NOT NULL, NanidoName TEXT(50) COLLATE NOCASE,
  CONSTRAINT PK_NanidoIndex PRIMARY KEY (NanidoCode));
CREATE TABLE KaihouIndex  (KaihouCode INT NOT NULL, KaihouName TEXT(50) COLLATE NOCASE,
  CONSTRAINT PK_KaihouIndex PRIMARY KEY (KaihouCode));
CREATE TABLE ExistIndex   (ExistCode BIT NOT NULL, ExistName TEXT(10) COLLATE NOCASE,
  CONSTRAINT PK_ExistIndex PRIMARY KEY (ExistCode));
CREATE TABLE ExistIndex_1 (ExistCode BIT NOT NULL, ExistName TEXT(10) COLLATE NOCASE,
  CONSTRAINT PK_ExistIndex_1 PRIMARY KEY (ExistCode));

CREATE TABLE KeyIndex (          -- column ORDER matters (INSERT … VALUES without a list)
  KeyID   INT NOT NULL,
  KeyWord TEXT(255) COLLATE NOCASE,
  KeyDate JETDATE,               -- Jet: DATETIME
  CONSTRAINT PK_KeyIndex PRIMARY KEY (KeyID)
);
CREATE TABLE TestLogIndex (      -- column ORDER matters (16 positional values)
  TestKey        INT NOT NULL,
  TestID         INT,
  [Date]         JETDATE,        -- Jet: DATETIME; stored 'yyyy/MM/dd HH:mm:ss'
  FileNo         TEXT(50)  COLLATE NOCASE,
  NendoCode      TEXT(10)  COLLATE NOCASE,
  Daigakumei     TEXT(255) COLLATE NOCASE,
  NitteiHoushiki TEXT(255) COLLATE NOCASE,
  GakubuGakka    TEXT(255) COLLATE NOCASE,
  MondaiNo       TEXT(10)  COLLATE NOCASE,
  FindItems      MEMO,
  TestMemo       MEMO,
  DaimonNo       TEXT(50)  COLLATE NOCASE,
  KousyuName     TEXT(50)  COLLATE NOCASE,
  PrefName       TEXT(50)  COLLATE NOCASE,
  CommonNo       TEXT(50)  COLLATE NOCASE,
  SetName        TEXT(255) COLLATE NOCASE,
  CONSTRAINT PK_TestLogIndex PRIMARY KEY (TestKey)
);
CREATE TABLE YearSelect (
  [Year]   INT NOT NULL,
  [Select] BIT NOT NULL DEFAULT 0,    -- read as Boolean: .Item("Select") = True (mdlCommon.DatabaseCopy.vb)
  CONSTRAINT PK_YearSelect PRIMARY KEY ([Year])
);


-- ===== UpdateLog.mdb / UpdateLog_v200.mdb =====
CREATE TABLE WebUpdateLog (      -- column ORDER matters (9 positional values)
  Nendo    INT,
  ID       INT,
  [Date]   JETDATE,              -- Jet: DATETIME
  FileName TEXT(255) COLLATE NOCASE,
  UpdDate  JETDATE,              -- Jet: DATETIME
  [Text]   MEMO,
  Priority INT,
  Ver      DOUBLE,               -- unknown: Long or Double
  Release  INT                   -- unknown: number or Yes/No
);

-- Labels of the Yes/No columns DocExistCode (編集) and AnsExistCode (解答)
INSERT INTO ExistIndex VALUES (1, '○');
INSERT INTO ExistIndex VALUES (0, '×');
INSERT INTO ExistIndex_1 VALUES (1, '○');
INSERT INTO ExistIndex_1 VALUES (0, '×');

-- ===== Saved queries (Access QueryDefs): name → the FROM clause that stands for it =====
CREATE TABLE JetSavedQuery (Name TEXT(64) NOT NULL PRIMARY KEY, FromSql MEMO NOT NULL);
INSERT INTO JetSavedQuery VALUES ('検索結果表示用クエリ', '((((((((((((((((MainIndex
  INNER JOIN FileIndex  ON MainIndex.FileID = FileIndex.FileID)
  LEFT JOIN UnivIndex   ON MainIndex.UnivCode = UnivIndex.UnivCode)
  LEFT JOIN KousyuIndex ON UnivIndex.KousyuCode = KousyuIndex.KousyuCode)
  LEFT JOIN PrefIndex   ON UnivIndex.PrefCode = PrefIndex.PrefCode)
  LEFT JOIN ExistIndex  ON MainIndex.DocExistCode = ExistIndex.ExistCode)
  LEFT JOIN ExistIndex_1 ON MainIndex.AnsExistCode = ExistIndex_1.ExistCode)
  LEFT JOIN BunruiIndex ON MainIndex.Bunrui1 = BunruiIndex.BunruiCode)
  LEFT JOIN BunruiIndex AS BunruiIndex_1 ON MainIndex.Bunrui2 = BunruiIndex_1.BunruiCode)
  LEFT JOIN BunruiIndex AS BunruiIndex_2 ON MainIndex.Bunrui3 = BunruiIndex_2.BunruiCode)
  LEFT JOIN BunruiIndex AS BunruiIndex_3 ON MainIndex.Bunrui4 = BunruiIndex_3.BunruiCode)
  LEFT JOIN BunruiIndex AS BunruiIndex_4 ON MainIndex.Bunrui5 = BunruiIndex_4.BunruiCode)
  LEFT JOIN BunruiIndex AS BunruiIndex_5 ON MainIndex.Bunrui6 = BunruiIndex_5.BunruiCode)
  LEFT JOIN BunruiIndex AS BunruiIndex_6 ON MainIndex.Bunrui7 = BunruiIndex_6.BunruiCode)
  LEFT JOIN BunruiIndex AS BunruiIndex_7 ON MainIndex.Bunrui8 = BunruiIndex_7.BunruiCode)
  LEFT JOIN NanidoIndex ON MainIndex.NanidoCode = NanidoIndex.NanidoCode)
  LEFT JOIN KaihouIndex ON MainIndex.KaihouCode = KaihouIndex.KaihouCode)');
INSERT INTO JetSavedQuery SELECT 'preView', FromSql FROM JetSavedQuery WHERE Name = '検索結果表示用クエリ';
