-- Small sample data for company 1, built relative to today so the twelve months up to today
-- always hold sales. Every figure is plain arithmetic and can be summed again with SQL.
INSERT INTO tenpo_mst VALUES (1, 1, '本店'), (1, 2, '駅前店'), (1, 3, '郊外店'), (1, 4, '新店');

-- 期首 April, 締日 31 = month end
INSERT INTO systm VALUES (1, 4, 31);

-- Members: for stores 1-3, one member a month over the last 24 months (kyaku = store*1000 + m),
-- registered on day 10 of the month m months ago; store 2 also gets a second one on day 20.
INSERT INTO kmf
SELECT 1, s * 1000 + m, s,
       to_char(date_trunc('month', current_date) - m * interval '1 month' + interval '9 days', 'YYYYMMDD')::int
  FROM generate_series(1, 3) s, generate_series(0, 23) m;
INSERT INTO kmf
SELECT 1, 2500 + m, 2,
       to_char(date_trunc('month', current_date) - m * interval '1 month' + interval '19 days', 'YYYYMMDD')::int
  FROM generate_series(0, 23) m;

-- Receipts: every 3rd day over the last 450 days, stores 1-3, one member and one non-member
-- receipt a day. Member (kyaku = store*1000 + g % 12): kosu 1 + g % 5, urkei 100 * store + 10 * (g % 7).
-- Non-member (kyaku 0): kosu 2, urkei 50 * store.
INSERT INTO urtzm
SELECT 1, s, to_char(current_date - g, 'YYYYMMDD')::int, s * 1000 + g % 12, 1 + g % 5, 100 * s + 10 * (g % 7)
  FROM generate_series(1, 3) s, generate_series(0, 450, 3) g;
INSERT INTO urtzm
SELECT 1, s, to_char(current_date - g, 'YYYYMMDD')::int, 0, 2, 50 * s
  FROM generate_series(1, 3) s, generate_series(0, 450, 3) g;

INSERT INTO msg_mst VALUES
 (15, '該当データがありません。'),
 (17, '入力エラーがあります。または出力項目が選択されていません。'),
 (20, 'エラーが発生しました。処理を終了します。'),
 (21, '処理を取り消しました。'),
 (22, 'ファイルが使用中か、重複しています。'),
 (23, 'ＰＤＦファイルの作成でエラーが発生しました。'),
 (26, 'ＣＳＶファイル書出し中です。'),
 (27, 'ＣＳＶファイルを書出しました。'),
 (28, 'ＰＤＦファイルを選択してください。'),
 (29, 'ＰＤＦファイル作成中です。'),
 (37, '集計中です。しばらくお待ちください。'),
 (87, '店舗名称なし'),
 (90, '画面定義ファイルが壊れています。処理を終了します。');
