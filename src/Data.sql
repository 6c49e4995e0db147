-- Data.accdb の代わりの SQLite スキーマ: sqlite3 Data.accdb < Data.sql
-- Yes/No columns are declared BOOLEAN so that the ADODB stand-in reads them back as Boolean.

CREATE TABLE TT_Condition (
    Condition_ID INTEGER PRIMARY KEY AUTOINCREMENT,
    条件NO INTEGER,
    条件名 TEXT,
    全レース BOOLEAN,
    StartRace TEXT,
    EndRace TEXT,
    オッズ取得TIMENO INTEGER,
    オッズ取得時間 TEXT,
    馬法定式 TEXT,
    投票式別 TEXT,
    馬番人気 TEXT,
    他式別 BOOLEAN,
    馬式1 TEXT,
    馬番1 TEXT,
    馬式2 TEXT,
    馬番2 TEXT,
    馬式3 TEXT,
    馬番3 TEXT,
    式別変更 BOOLEAN,
    オッズ制限 BOOLEAN,
    OZLIMIT REAL,
    初期金額 REAL,
    利益金額 REAL,
    累計損益金額 REAL,
    投票金額制限 BOOLEAN,
    投票金額制限1 REAL,
    投票金額制限2 REAL,
    利益終了 BOOLEAN,
    利益終了金額 REAL,
    損終了 BOOLEAN,
    損終了金額 REAL,
    的中後 BOOLEAN,
    継続そのまま BOOLEAN,
    継続再設定 BOOLEAN,
    オッズ差 BOOLEAN,
    オッズ差値 REAL,
    登録日付 TEXT
);

CREATE TABLE TM_Group (
    GroupNo INTEGER,
    GroupName TEXT,
    条件数 INTEGER,
    利益終了 BOOLEAN,
    利益終了金額 REAL,
    損終了 BOOLEAN,
    損終了金額 REAL,
    累計賭金 REAL,
    的中終了 BOOLEAN,
    累計的中回数 INTEGER,
    登録日付 TEXT
);

CREATE TABLE TT_Group (
    GroupNo INTEGER,
    GroupName TEXT,
    Condition_ID INTEGER,
    条件NO INTEGER,
    条件名 TEXT,
    登録日付 TEXT
);

-- Filled by the RACE importer (clsImportRA) from JV-Data RA records; every field kept as text.
CREATE TABLE RACE (
    DataKubun TEXT,
    MakeDate TEXT,
    Year TEXT,
    MonthDay TEXT,
    JyoCD TEXT,
    Kaiji TEXT,
    Nichiji TEXT,
    RaceNum TEXT,
    Ryakusyo6 TEXT,
    GradeCD TEXT,
    SyubetuCD TEXT,
    JyokenCD1 TEXT,
    JyokenCD2 TEXT,
    JyokenCD3 TEXT,
    JyokenCD4 TEXT,
    JyokenCD5 TEXT,
    Kyori TEXT,
    TrackCD TEXT,
    HassoTime TEXT,
    TorokuTosu TEXT,
    SyussoTosu TEXT,
    PRIMARY KEY (Year, MonthDay, JyoCD, Kaiji, Nichiji, RaceNum)
);

-- Only ever emptied by the program.
CREATE TABLE UMA_RACE (
    Year TEXT,
    MonthDay TEXT,
    JyoCD TEXT,
    Kaiji TEXT,
    Nichiji TEXT,
    RaceNum TEXT,
    Umaban TEXT,
    PRIMARY KEY (Year, MonthDay, JyoCD, Kaiji, Nichiji, RaceNum, Umaban)
);

CREATE TABLE UMA (
    KettoNum TEXT PRIMARY KEY
);
