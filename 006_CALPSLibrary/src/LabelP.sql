-- ラベル設定データベース LabelP.mdb (保存用 lblSAVE.mdb も同じ構成) のテーブル定義。
-- ラベルソフトが出荷時に持つ構成: 7番目のバーコード (bar前付加7, bar後付加7, bar付加順7, barNo7) は
-- 004_AircargoLabelDbUpdate が ALTER TABLE で追加するため、ここには無い。
-- Yes/No 列は INTEGER (0/1)、テキスト列は TEXT。

-- フォワーダ
CREATE TABLE MST_フォワーダ (
    コード TEXT NOT NULL PRIMARY KEY,
    名称 TEXT
);

-- フォワーダごとのフォームファイル名 (列名の番号は各ラベルテーブルの登録番号)
CREATE TABLE MST_フォーム (
    フォワーダコード TEXT NOT NULL PRIMARY KEY,
    コンビ１ TEXT, コンビ２ TEXT, コンビ３ TEXT, コンビ４ TEXT, コンビ５ TEXT,
    マスタ１ TEXT, マスタ２ TEXT,
    ハウス１ TEXT, ハウス２ TEXT, ハウス３ TEXT, ハウス４ TEXT, ハウス５ TEXT,
    ケース１ TEXT, ケース２ TEXT, ケース３ TEXT, ケース４ TEXT, ケース５ TEXT,
    バーコード１ TEXT, バーコード２ TEXT, バーコード３ TEXT, バーコード４ TEXT, バーコード５ TEXT
);

-- フォワーダごとの使用ラベル (値はラベルタイプ)
CREATE TABLE MST_フォワーダ使用ラベル (
    フォワーダコード TEXT NOT NULL PRIMARY KEY,
    コンビ１ TEXT, コンビ２ TEXT, コンビ３ TEXT, コンビ４ TEXT, コンビ５ TEXT,
    マスタ１ TEXT, マスタ２ TEXT,
    ハウス１ TEXT, ハウス２ TEXT, ハウス３ TEXT, ハウス４ TEXT, ハウス５ TEXT,
    ケース１ TEXT, ケース２ TEXT, ケース３ TEXT, ケース４ TEXT, ケース５ TEXT,
    バーコード１ TEXT, バーコード２ TEXT, バーコード３ TEXT, バーコード４ TEXT, バーコード５ TEXT
);

-- コンビラベル (ラベル種類 1)
CREATE TABLE MST_コンビラベル (
    フォワーダコード TEXT NOT NULL,
    登録番号 INTEGER NOT NULL,
    ラベルタイプ INTEGER NOT NULL DEFAULT 0,
    ラベル名称 TEXT,
    HouseName TEXT,
    fAirline INTEGER NOT NULL DEFAULT 0,
    fAirWno INTEGER NOT NULL DEFAULT 0,
    fHAirWno INTEGER NOT NULL DEFAULT 0,
    fNumCheck INTEGER NOT NULL DEFAULT 0,
    fNumPice INTEGER NOT NULL DEFAULT 0,
    fSelCol INTEGER NOT NULL DEFAULT 0,
    fTname INTEGER NOT NULL DEFAULT 0,
    fSNumPice INTEGER NOT NULL DEFAULT 0,
    fHouseBar INTEGER NOT NULL DEFAULT 0,
    fAddString INTEGER NOT NULL DEFAULT 0,
    fSelCol2 INTEGER NOT NULL DEFAULT 0,
    bar前付加1 TEXT, bar中付加1 TEXT, bar付加順1 INTEGER DEFAULT 0,
    bar前付加2 TEXT, bar後付加2 TEXT, bar付加順2 INTEGER DEFAULT 0,
    bar前付加3 TEXT, bar後付加3 TEXT, bar付加順3 INTEGER DEFAULT 0,
    bar前付加4 TEXT, bar後付加4 TEXT, bar付加順4 INTEGER DEFAULT 0,
    bar前付加5 TEXT, bar後付加5 TEXT, bar付加順5 INTEGER DEFAULT 0,
    bar前付加6 TEXT, bar後付加6 TEXT, bar付加順6 INTEGER DEFAULT 0,
    PRIMARY KEY (フォワーダコード, 登録番号)
);

-- マスタラベル (ラベル種類 2)
CREATE TABLE MST_マスタラベル (
    フォワーダコード TEXT NOT NULL,
    登録番号 INTEGER NOT NULL,
    ラベルタイプ INTEGER NOT NULL DEFAULT 0,
    ラベル名称 TEXT,
    fAirline INTEGER NOT NULL DEFAULT 0,
    fAirWno INTEGER NOT NULL DEFAULT 0,
    fNumCheck INTEGER NOT NULL DEFAULT 0,
    fNumPice INTEGER NOT NULL DEFAULT 0,
    fAddString INTEGER NOT NULL DEFAULT 0,
    PRIMARY KEY (フォワーダコード, 登録番号)
);

-- ハウスラベル (ラベル種類 3): barNo でバーコードを 2 本に分ける
CREATE TABLE MST_ハウスラベル (
    フォワーダコード TEXT NOT NULL,
    登録番号 INTEGER NOT NULL,
    ラベルタイプ INTEGER NOT NULL DEFAULT 0,
    ラベル名称 TEXT,
    HouseName TEXT,
    fHAirWno INTEGER NOT NULL DEFAULT 0,
    fNumPice INTEGER NOT NULL DEFAULT 0,
    fSelCol INTEGER NOT NULL DEFAULT 0,
    fTname INTEGER NOT NULL DEFAULT 0,
    fSNumPice INTEGER NOT NULL DEFAULT 0,
    fAddString INTEGER NOT NULL DEFAULT 0,
    fSelCol2 INTEGER NOT NULL DEFAULT 0,
    bar前付加1 TEXT, bar中付加1 TEXT, bar付加順1 INTEGER DEFAULT 0, barNo1 INTEGER DEFAULT 0,
    bar前付加2 TEXT, bar後付加2 TEXT, bar付加順2 INTEGER DEFAULT 0, barNo2 INTEGER DEFAULT 0,
    bar前付加3 TEXT, bar後付加3 TEXT, bar付加順3 INTEGER DEFAULT 0, barNo3 INTEGER DEFAULT 0,
    bar前付加4 TEXT, bar後付加4 TEXT, bar付加順4 INTEGER DEFAULT 0, barNo4 INTEGER DEFAULT 0,
    bar前付加5 TEXT, bar後付加5 TEXT, bar付加順5 INTEGER DEFAULT 0, barNo5 INTEGER DEFAULT 0,
    bar前付加6 TEXT, bar後付加6 TEXT, bar付加順6 INTEGER DEFAULT 0, barNo6 INTEGER DEFAULT 0,
    PRIMARY KEY (フォワーダコード, 登録番号)
);

-- ケースラベル (ラベル種類 4)
CREATE TABLE MST_ケースラベル (
    フォワーダコード TEXT NOT NULL,
    登録番号 INTEGER NOT NULL,
    ラベルタイプ INTEGER NOT NULL DEFAULT 0,
    ラベル名称 TEXT,
    PRIMARY KEY (フォワーダコード, 登録番号)
);

-- バーコードラベル (ラベル種類 5)
CREATE TABLE MST_バーコードラベル (
    フォワーダコード TEXT NOT NULL,
    登録番号 INTEGER NOT NULL,
    ラベルタイプ INTEGER NOT NULL DEFAULT 0,
    ラベル名称 TEXT,
    PRIMARY KEY (フォワーダコード, 登録番号)
);
