-- Sample rows for the stand-in label databases (LabelP.mdb, lblSAVE.mdb); the tables come from
-- 006_CALPSLibrary/src/LabelP.sql. Two forwarders, each with combi, master and house labels of
-- several sub types, flags and barcodes set so that every entry-grid column shows for some
-- label (Piece No needs the seventh barcode, which only 004's update adds). ABC's combi label 4
-- has no form, so it is not in use.

INSERT INTO MST_フォワーダ (コード, 名称) VALUES ('ABC', 'ｴｰﾋﾞｰｼｰ ｶｰｺﾞ');
INSERT INTO MST_フォワーダ (コード, 名称) VALUES ('XYZ', 'XYZ LOGISTICS');

INSERT INTO MST_フォーム (フォワーダコード, コンビ１, コンビ２, コンビ３, マスタ１, マスタ２, ハウス１, ハウス２, ハウス３)
    VALUES ('ABC', 'ABCC1.frm', 'ABCC2.frm', 'ABCC3.frm', 'ABCM1.frm', 'ABCM2.frm', 'ABCH1.frm', 'ABCH2.frm', 'ABCH3.frm');
INSERT INTO MST_フォーム (フォワーダコード, コンビ１, コンビ２, マスタ１, ハウス１, ハウス２)
    VALUES ('XYZ', 'XYZC1.frm', 'XYZC2.frm', 'XYZM1.frm', 'XYZH1.frm', 'XYZH2.frm');

INSERT INTO MST_フォワーダ使用ラベル (フォワーダコード, コンビ１, コンビ２, コンビ３, マスタ１, マスタ２, ハウス１, ハウス２, ハウス３)
    VALUES ('ABC', '1', '2', '4', '1', '1', '1', '3', '4');
INSERT INTO MST_フォワーダ使用ラベル (フォワーダコード, コンビ１, コンビ２, マスタ１, ハウス１, ハウス２)
    VALUES ('XYZ', '3', '1', '1', '2', '4');

-- コンビ: flags fAirline, fAirWno, fHAirWno, fNumCheck, fNumPice, fSelCol, fSNumPice, fAddString, fSelCol2
INSERT INTO MST_コンビラベル (フォワーダコード, 登録番号, ラベルタイプ, ラベル名称, HouseName,
    fAirline, fAirWno, fHAirWno, fNumCheck, fNumPice, fSelCol, fTname, fSNumPice, fHouseBar, fAddString, fSelCol2,
    bar前付加1, bar中付加1, bar付加順1, bar前付加2, bar後付加2, bar付加順2, bar前付加3, bar後付加3, bar付加順3,
    bar前付加4, bar後付加4, bar付加順4, bar前付加5, bar後付加5, bar付加順5, bar前付加6, bar後付加6, bar付加順6) VALUES
    ('ABC', 1, 1, 'コンビ標準', 'ABC', 0, 1, 1, 1, 1, 1, 0, 0, 0, 0, 0,
     'A', 'BC', 1, '', '', 0, '', '-', 2, '', '', 0, '', '', 0, 'P', '', 3),
    ('ABC', 2, 2, 'コンビULD', '', 1, 1, 1, 0, 0, 0, 0, 1, 0, 1, 0,
     '', '', 0, '', '', 0, '', '', 1, '', '', 0, 'D', '', 2, '', '', 0),
    ('ABC', 3, 4, 'コンビ呼出名', 'ABCX', 0, 1, 1, 1, 1, 1, 0, 0, 0, 0, 1,
     '', '', 0, 'H', '', 1, '', '', 2, '', '', 0, '', '', 0, '', '', 0),
    ('ABC', 4, 1, 'コンビ予備', 'ABC', 0, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0,
     '', '', 0, '', '', 0, '', '', 1, '', '', 0, '', '', 0, '', '', 0),
    ('XYZ', 1, 3, 'COMBI ULD16', '', 1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0,
     '', '', 0, '', '', 0, 'X', '', 1, '', '', 0, '', '', 0, '', '', 0),
    ('XYZ', 2, 1, 'COMBI', 'XYZ', 0, 1, 1, 1, 1, 0, 0, 1, 0, 1, 0,
     'XY', '', 1, '', '', 0, '', '', 2, '/', '', 3, '', '', 0, '', '', 0);

INSERT INTO MST_マスタラベル (フォワーダコード, 登録番号, ラベルタイプ, ラベル名称, fAirline, fAirWno, fNumCheck, fNumPice, fAddString) VALUES
    ('ABC', 1, 1, 'マスタ標準', 0, 1, 1, 1, 0),
    ('ABC', 2, 2, 'マスタ付加情報', 1, 1, 0, 0, 1),
    ('XYZ', 1, 1, 'MASTER', 0, 1, 1, 1, 1);

-- ハウス: barNo splits the barcode parts between the two DG barcodes
INSERT INTO MST_ハウスラベル (フォワーダコード, 登録番号, ラベルタイプ, ラベル名称, HouseName,
    fHAirWno, fNumPice, fSelCol, fTname, fSNumPice, fAddString, fSelCol2,
    bar前付加1, bar中付加1, bar付加順1, barNo1, bar前付加2, bar後付加2, bar付加順2, barNo2, bar前付加3, bar後付加3, bar付加順3, barNo3,
    bar前付加4, bar後付加4, bar付加順4, barNo4, bar前付加5, bar後付加5, bar付加順5, barNo5, bar前付加6, bar後付加6, bar付加順6, barNo6) VALUES
    ('ABC', 1, 1, 'ハウス標準', 'ABC', 1, 1, 1, 0, 1, 0, 1,
     '', '', 0, 0, '', '', 1, 1, '', '', 2, 1, '', '', 1, 2, '', '', 0, 0, '', 'P', 2, 2),
    ('ABC', 2, 3, 'ハウスULD16', '', 1, 0, 0, 0, 0, 1, 0,
     'DG', '', 1, 1, '', '', 0, 0, '', '', 2, 1, '', '', 0, 0, '', '', 0, 0, '', '', 0, 0),
    ('ABC', 3, 4, 'ハウス呼出名', 'ABCH', 1, 1, 1, 0, 0, 0, 0,
     '', '', 0, 0, '', '', 1, 1, '', '', 1, 2, '', '', 0, 0, '', '', 0, 0, '', '', 0, 0),
    ('XYZ', 1, 2, 'HOUSE ULD12', '', 1, 0, 0, 0, 1, 0, 0,
     '', '', 0, 0, '', '', 0, 0, 'X', '', 1, 1, '', '', 0, 0, '', '', 0, 0, '', '', 0, 0),
    ('XYZ', 2, 4, 'HOUSE NAME', 'XYZH', 1, 1, 1, 0, 0, 1, 0,
     '', '', 0, 0, '', '', 1, 1, '', '', 2, 1, '', '', 1, 2, '', '', 2, 2, '', '', 0, 0);
