-- The database that cSearchForm reads and writes: the masters that fill frmSearch's lists, the
-- saved search sets of frmCondSet, and the property table that clsConditions.Search reads.
CREATE TABLE B_種別マスタ (種別番号 INTEGER PRIMARY KEY, 種別 TEXT);
CREATE TABLE ランクマスタ (番号 INTEGER PRIMARY KEY, ランク名称 TEXT, 切替フラグ INTEGER, 表示順位 INTEGER);
CREATE TABLE 沿線マスタ (沿線番号 INTEGER PRIMARY KEY, 沿線名 TEXT, 表示順位 INTEGER);
CREATE TABLE 駅名マスタ (沿線番号 INTEGER, 駅番号 INTEGER, 駅名 TEXT, 表示順位 INTEGER, PRIMARY KEY (沿線番号, 駅番号));
CREATE TABLE B_間取マスタ (間取番号 INTEGER PRIMARY KEY, 間取 TEXT, 表示順 INTEGER);
-- 表示順番 is also the position of the special's or feature's flag in a property's tokusen_id or
-- tokusyoku_id, a string of 200 "0"/"1" characters.
CREATE TABLE 特選マスタ (ID INTEGER PRIMARY KEY, 特選名称 TEXT, 切替フラグ INTEGER, 表示順番 INTEGER);
CREATE TABLE 特色マスタ (ID INTEGER PRIMARY KEY, 特色名称 TEXT, 種別番号 INTEGER, 表示順番 INTEGER);

CREATE TABLE SearchSet (SetID INTEGER PRIMARY KEY, Syubetu INTEGER, SetName TEXT, SetComment TEXT, ShowHP BIT, SortNo INTEGER);
CREATE TABLE SearchConditions (SetID INTEGER, CondID INTEGER, CondType INTEGER, LocalName TEXT, FieldName TEXT,
    LocalName2 TEXT, FieldName2 TEXT, sValue TEXT, FromValue TEXT, ToValue TEXT, PRIMARY KEY (SetID, CondID));

-- bunrui: 1 通常, 2 商談中, 3 成約済, 4 売止め; koukaioption: 1 一般, 2 メール, 3 会員, 4 ラフ.
CREATE TABLE bukken (
    bukken_no INTEGER PRIMARY KEY, bukken_name TEXT, syubetu INTEGER, bunrui INTEGER, koukaioption INTEGER,
    syumoku TEXT, kubun TEXT, jisya BIT, ensen_no INTEGER, eki_no INTEGER, bus INTEGER, walk INTEGER, car INTEGER,
    address1 TEXT, room_count INTEGER, madori TEXT, price INTEGER, tubotanka INTEGER, nenkansyunyu INTEGER,
    genjo_yoso TEXT, rimawari DOUBLE, kanrihi INTEGER, syuzenhi INTEGER, tyusyajo TEXT, tyusyajo_price INTEGER,
    tochimenseki DOUBLE, tatemonomenseki DOUBLE, chijokai INTEGER, eval_point INTEGER, tatemonokouzou TEXT,
    houkou TEXT, chikunengetu_seireki DATETIME, tourokubi DATETIME, syougakkouku TEXT, cyuugakkouku TEXT,
    webcomment TEXT, memo TEXT, tokusen_id TEXT, tokusyoku_id TEXT);
