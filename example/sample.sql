-- Sample rows for the example's database (made with ../src/schema.sql; see the README).
INSERT INTO B_種別マスタ VALUES (0, '戸建て'), (1, 'マンション'), (2, '土地'), (3, '建物全部'), (4, '建物一部');

INSERT INTO 沿線マスタ VALUES (1, '東西線', 1), (2, '南北線', 2), (3, '環状線', 3);
INSERT INTO 駅名マスタ VALUES (1, 1, '大手町', 1), (1, 2, '日本橋', 2), (1, 3, '茅場町', 3),
    (2, 1, '赤羽岩淵', 1), (2, 2, '王子', 2), (2, 3, '駒込', 3), (3, 1, '品川', 1), (3, 2, '渋谷', 2);

-- 切替フラグ: 0 区分; 6 to 10 種目 of types 0 to 4; 13 小学校区; 14 中学校区; 15 駐車場 of 戸建て;
-- 16 駐車場 of the others; 17 方向; 18 建物構造.
INSERT INTO ランクマスタ VALUES (1, '売買', 0, 1), (2, '賃貸', 0, 2),
    (10, '新築戸建', 6, 1), (11, '中古戸建', 6, 2), (20, '新築マンション', 7, 1), (21, '中古マンション', 7, 2),
    (30, '売地', 8, 1), (31, '借地権', 8, 2), (40, '店舗', 9, 1), (41, '事務所', 9, 2), (42, 'アパート', 9, 3),
    (50, '店舗', 10, 1), (51, '事務所', 10, 2), (60, '第一小学校', 13, 1), (61, '第二小学校', 13, 2),
    (70, '第一中学校', 14, 1), (71, '第二中学校', 14, 2), (80, '有', 15, 1), (81, '無', 15, 2),
    (82, '空有', 16, 1), (83, '空無', 16, 2), (84, '近隣', 16, 3), (90, '南', 17, 1), (91, '東', 17, 2),
    (92, '西', 17, 3), (93, '北', 17, 4), (100, '木造', 18, 1), (101, '鉄骨造', 18, 2), (102, 'RC造', 18, 3);

INSERT INTO B_間取マスタ VALUES (1, '1K', 1), (2, '1LDK', 2), (3, '2LDK', 3), (4, '3LDK', 4), (5, '4LDK', 5);

-- 切替フラグ 0 serves types 0 to 2, and 1 types 3 and 4.
INSERT INTO 特選マスタ VALUES (1, '駅近', 0, 1), (2, '新着', 0, 2), (3, '値下げ', 0, 3), (4, '高利回り', 1, 1), (5, '一棟売り', 1, 2);
INSERT INTO 特色マスタ VALUES (1, '南向き', 0, 1), (2, '角地', 0, 2), (3, 'ペット可', 1, 1), (4, 'オートロック', 1, 2),
    (5, '更地', 2, 1), (6, '建築条件なし', 2, 2), (7, '満室', 3, 1), (8, '駐車場付', 3, 2), (9, '路面店', 4, 1), (10, 'エレベーター', 4, 2);

INSERT INTO bukken (bukken_no, bukken_name, syubetu, bunrui, koukaioption, syumoku, kubun, jisya, ensen_no, eki_no,
    bus, walk, car, address1, room_count, madori, price, tubotanka, nenkansyunyu, genjo_yoso, rimawari, kanrihi,
    syuzenhi, tyusyajo, tyusyajo_price, tochimenseki, tatemonomenseki, chijokai, eval_point, tatemonokouzou, houkou,
    chikunengetu_seireki, tourokubi, syougakkouku, cyuugakkouku, webcomment, memo) VALUES
    (1, '大手町の家', 0, 1, 1, '新築戸建', '売買', TRUE, 1, 1, NULL, 5, 10, '東京都千代田区大手町1-1', 4, '3LDK', 6800, NULL, NULL, NULL, NULL, NULL, NULL, '有', 0, 120.5, 98.2, 2, 85, '木造', '南', '2024-03-01 00:00:00', '2026-12-01 00:00:00', '第一小学校', '第一中学校', '駅近の新築です', '鍵は本社'),
    (2, '日本橋の家', 0, 2, 3, '中古戸建', '売買', FALSE, 1, 2, 5, 12, 15, '東京都中央区日本橋2-2', 5, '4LDK', 4500, NULL, NULL, NULL, NULL, NULL, NULL, '無', 0, 150, 110, 2, 70, '木造', '東', '2005-06-01 00:00:00', '2026-06-10 00:00:00', '第二小学校', '第一中学校', '広い庭', '要内覧予約'),
    (3, '王子の家', 0, 1, 2, '中古戸建', '賃貸', FALSE, 2, 2, 10, 20, 8, '東京都北区王子3-3', 3, '2LDK', 3200, NULL, NULL, NULL, NULL, NULL, NULL, '有', 0, 90, 75, 2, 60, '鉄骨造', '西', '1998-01-01 00:00:00', '2025-11-20 00:00:00', '第一小学校', '第二中学校', '閑静な住宅街', NULL),
    (4, '茅場町マンション', 1, 1, 1, '新築マンション', '売買', TRUE, 1, 3, NULL, 3, 5, '東京都中央区茅場町4-4', 3, '2LDK', 5800, NULL, NULL, NULL, NULL, 15000, 12000, '空有', 25000, NULL, 65.3, 12, 90, 'RC造', '南', '2025-02-01 00:00:00', '2026-12-10 00:00:00', '第一小学校', '第一中学校', 'ペット相談可', '角部屋'),
    (5, '駒込マンション', 1, 2, 3, '中古マンション', '売買', FALSE, 2, 3, NULL, 8, 12, '東京都豊島区駒込5-5', 1, '1K', 1800, NULL, NULL, NULL, NULL, 8000, 6000, '空無', 18000, NULL, 25, 4, 65, 'RC造', '北', '2001-09-01 00:00:00', '2026-03-05 00:00:00', '第二小学校', '第二中学校', '駅徒歩8分', NULL),
    (6, '品川マンション', 1, 1, 2, '中古マンション', '賃貸', FALSE, 3, 1, NULL, 6, 10, '東京都港区港南6-6', 2, '1LDK', 3900, NULL, NULL, NULL, NULL, 10000, 9000, '近隣', 30000, NULL, 45, 8, 75, 'RC造', '東', '2012-04-01 00:00:00', '2026-11-30 00:00:00', '第一小学校', '第二中学校', '眺望良好', 'オーナー直'),
    (7, '赤羽の土地', 2, 1, 1, '売地', '売買', TRUE, 2, 1, 7, 15, 10, '東京都北区赤羽7-7', NULL, NULL, 3000, 90, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 110, NULL, NULL, 70, NULL, '南', NULL, '2026-12-05 00:00:00', '第二小学校', '第二中学校', '更地渡し', NULL),
    (8, '渋谷の土地', 2, 3, 1, '借地権', '売買', FALSE, 3, 2, NULL, 9, 6, '東京都渋谷区渋谷8-8', NULL, NULL, 9000, 250, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 118.8, NULL, NULL, 88, NULL, '西', NULL, '2024-07-01 00:00:00', '第一小学校', '第一中学校', '商業地域', '地主と交渉中'),
    (9, '大手町ビル', 3, 1, 1, 'アパート', '売買', TRUE, 1, 1, NULL, 4, 7, '東京都千代田区大手町9-9', 12, NULL, 30000, 400, 2400, '現状', 8.0, NULL, NULL, NULL, NULL, 200, 480, 5, 80, '鉄骨造', '南', '1995-05-01 00:00:00', '2026-12-12 00:00:00', '第一小学校', '第一中学校', '満室稼働中', '一棟売り'),
    (10, '王子アパート', 3, 2, 4, 'アパート', '売買', FALSE, 2, 2, 3, 11, 9, '東京都北区王子10-10', 8, NULL, 12000, 180, 1320, '予想', 11.0, NULL, NULL, NULL, NULL, 150, 300, 3, 72, '木造', '東', '1990-10-01 00:00:00', '2026-08-01 00:00:00', '第二小学校', '第二中学校', '高利回り', NULL),
    (11, '日本橋店舗', 4, 1, 1, '店舗', '賃貸', TRUE, 1, 2, NULL, 2, 4, '東京都中央区日本橋11-11', 1, NULL, 25, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 40, 1, 68, 'RC造', '北', '2008-03-01 00:00:00', '2026-12-14 00:00:00', '第一小学校', '第一中学校', '路面店', NULL),
    (12, '渋谷事務所', 4, 2, 2, '事務所', '賃貸', FALSE, 3, 2, NULL, 7, 5, '東京都渋谷区道玄坂12-12', 3, NULL, 60, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 85, 6, 77, '鉄骨造', '南', '2016-01-01 00:00:00', '2026-10-01 00:00:00', '第二小学校', '第一中学校', 'エレベーターあり', '駐車場なし');

-- tokusen_id and tokusyoku_id: 200 flags, all "0", then a "1" at the 表示順番 of each special and
-- feature that the property has.
UPDATE bukken SET tokusen_id = hex(zeroblob(100)), tokusyoku_id = hex(zeroblob(100));
UPDATE bukken SET tokusen_id = substr(tokusen_id, 1, 1) || '1' || substr(tokusen_id, 3) WHERE bukken_no IN (1, 4, 9, 11);
UPDATE bukken SET tokusen_id = substr(tokusen_id, 1, 2) || '1' || substr(tokusen_id, 4) WHERE bukken_no IN (3, 6, 10);
UPDATE bukken SET tokusyoku_id = substr(tokusyoku_id, 1, 1) || '1' || substr(tokusyoku_id, 3) WHERE bukken_no IN (1, 4, 7, 9, 11);
UPDATE bukken SET tokusyoku_id = substr(tokusyoku_id, 1, 2) || '1' || substr(tokusyoku_id, 4) WHERE bukken_no IN (2, 4, 8, 10, 12);
