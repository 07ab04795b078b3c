-- =====================================================================================
-- 指導要録データベース(YorokuData.db)のテーブル定義と初期データ
--
-- DBSchema.CreateDatabase が新しい暗号化ファイルに対して、この文を上から順に一つの
-- トランザクションで実行する。文は ";" で区切る。"--" から行末まではコメント。
--
-- ・列の型は読み書きするコードに合わせる。
--   数値として読む列(CInt / CType(…, Integer) / Integer への代入)は INTEGER NOT NULL DEFAULT
--   を付け、新しい行をそのまま読み戻せるようにする。既定値はクラスの既定値に合わせる
--   (日付・学年などの「未入力」は -1、フラグは 0)。
--   文字列は .ToString で読むので TEXT DEFAULT '' とする(NULL も '' として読める)。
--   ただし D_JIDO の文字列と D_SIDO.strKumi は LIST_D_JIDO / LIST_D_KYOUDAI が String へ直接
--   代入する(CStr)ので NOT NULL。
--   (clsDB.DataCopy は空文字を Null として写すので、写される S_/M_ の TEXT に NOT NULL は付けない)
-- ・次のものはここでは作らず、M_UPDATE.DatabaseUpdate(版 1 への更新)に任せる。
--   CreateDatabase はこの文の実行後に続けて DatabaseUpdate を呼ぶ。
--     M_UPDATE(UPDATENO)、S_KYOKASYOKEN、M_KYOKASYOKEN、D_SIDO.strKyokaSyoken1～11、
--     S_LINKITEM の「特別支援学級」(X000000000)の下の項目
-- ・M_EXPORT_YOROKU はバックアップの印で、Backup.CreateTableM_EXPORT がバックアップの
--   複製にだけ作る(Restore は印の無いファイルを受け付けない)ので、ここでは作らない。
-- ・M_KANRI は空で始める。LIST_M_KANRI.NextNendo が空の表に最高学年分の年度を作る。
-- ・外部アプリ(ConnectHima で開く別のデータベース)の表 M_CLASS, M_SENSEI, D_JIDO_CLASS,
--   D_JIDO_INFO, D_SYUSSEKI_*, D_SIDO_HYOKA … はこのデータベースには無い。
-- =====================================================================================


-- -------------------------------------------------------------------------------------
-- 児童・指導要録
-- -------------------------------------------------------------------------------------

-- 児童(D_JIDO.vb / LIST_D_JIDO.vb)
CREATE TABLE D_JIDO (
    lngIdJido           INTEGER NOT NULL            -- 児童ID(D_JIDO.GetMaxId + 1)
   ,strName             TEXT    NOT NULL DEFAULT '' -- 氏名
   ,strFname            TEXT    NOT NULL DEFAULT '' -- ふりがな
   ,strSex              TEXT    NOT NULL DEFAULT '' -- 性別
   ,intSeinen           INTEGER NOT NULL DEFAULT -1 -- 生年月日
   ,bytSeituki          INTEGER NOT NULL DEFAULT -1
   ,bytSeihi            INTEGER NOT NULL DEFAULT -1
   ,intNyunen           INTEGER NOT NULL DEFAULT -1 -- 入学・編入学
   ,intNyugakuTuki      INTEGER NOT NULL DEFAULT -1
   ,intNyugakuHi        INTEGER NOT NULL DEFAULT -1
   ,intNyugakuGakunen   INTEGER NOT NULL DEFAULT -1
   ,blnNyugaku          INTEGER NOT NULL DEFAULT 0  -- 0:入学 1:編入学
   ,strHennyuRiyu       TEXT    NOT NULL DEFAULT ''
   ,strYubin            TEXT    NOT NULL DEFAULT '' -- 現住所・連絡先
   ,strAdre1            TEXT    NOT NULL DEFAULT ''
   ,strAdre2            TEXT    NOT NULL DEFAULT ''
   ,strTel              TEXT    NOT NULL DEFAULT ''
   ,strHogo             TEXT    NOT NULL DEFAULT '' -- 保護者
   ,strFHogo            TEXT    NOT NULL DEFAULT ''
   ,strChiku            TEXT    NOT NULL DEFAULT ''
   ,strRenraku1         TEXT    NOT NULL DEFAULT ''
   ,strRenraku2         TEXT    NOT NULL DEFAULT ''
   ,strTelkin1          TEXT    NOT NULL DEFAULT ''
   ,strTelkin2          TEXT    NOT NULL DEFAULT ''
   ,strEmail            TEXT    NOT NULL DEFAULT ''
   ,intTenNNen          INTEGER NOT NULL DEFAULT -1 -- 転入学
   ,bytTenNTuki         INTEGER NOT NULL DEFAULT -1
   ,bytTenNHi           INTEGER NOT NULL DEFAULT -1
   ,blnTenNyu           INTEGER NOT NULL DEFAULT 0
   ,bytTenNGakunen      INTEGER NOT NULL DEFAULT -1
   ,strTenNGakko        TEXT    NOT NULL DEFAULT ''
   ,strTenNAdre         TEXT    NOT NULL DEFAULT ''
   ,strTenNRiyu         TEXT    NOT NULL DEFAULT ''
   ,intTenSNen          INTEGER NOT NULL DEFAULT -1 -- 転学・退学
   ,bytTenSTuki         INTEGER NOT NULL DEFAULT -1
   ,bytTenSHi           INTEGER NOT NULL DEFAULT -1
   ,blnTenSyutsu        INTEGER NOT NULL DEFAULT 0
   ,intTenSUkeNen       INTEGER NOT NULL DEFAULT -1
   ,bytTenSUkeTuki      INTEGER NOT NULL DEFAULT -1
   ,bytTenSUkeHi        INTEGER NOT NULL DEFAULT -1
   ,strTenSGakko        TEXT    NOT NULL DEFAULT ''
   ,strTenSNen          INTEGER NOT NULL DEFAULT -1 -- 名前は str だが学年(整数)を書き、CInt で読む
   ,strTenSAdre         TEXT    NOT NULL DEFAULT ''
   ,strTenSRiyu         TEXT    NOT NULL DEFAULT ''
   ,strMemo             TEXT    NOT NULL DEFAULT '' -- 備考
   ,intTenSotuNen       INTEGER NOT NULL DEFAULT -1 -- 卒業
   ,bytTenSotuTuki      INTEGER NOT NULL DEFAULT -1
   ,bytTenSotuHi        INTEGER NOT NULL DEFAULT -1
   ,strSingaku          TEXT    NOT NULL DEFAULT '' -- 進学先
   ,strSingakuAdrs      TEXT    NOT NULL DEFAULT ''
   ,blnForeigner        INTEGER NOT NULL DEFAULT 0
   ,strHogoAdre1        TEXT    NOT NULL DEFAULT ''
   ,strHogoAdre2        TEXT    NOT NULL DEFAULT ''
   ,intZenFromNen       INTEGER NOT NULL DEFAULT -1 -- 入学前の経歴
   ,bytZenFromTuki      INTEGER NOT NULL DEFAULT -1
   ,intZenToNen         INTEGER NOT NULL DEFAULT -1
   ,bytZenToTuki        INTEGER NOT NULL DEFAULT -1
   ,strZenName          TEXT    NOT NULL DEFAULT ''
   ,strNyuJyotai        TEXT    NOT NULL DEFAULT '' -- 入学時の障害の状態
   ,strYobi1            TEXT    NOT NULL DEFAULT ''
   ,strYobi2            TEXT    NOT NULL DEFAULT ''
   ,strYobi3            TEXT    NOT NULL DEFAULT ''
);

-- 指導要録(年度ごと、児童ごとに1行。D_Sido.vb / LIST_D_SIDO(DBAccess.vb) / D_RIREKI.vb)
-- lngIdJido は D_SIDO.Update が文字列で比べる('5')ので INTEGER の型親和性が要る。
-- strHyoka{教科ID}_{観点ID-1}, strHyotei_{教科ID}: 教科ID は S_SUBJECT.ID(1～12)
-- strEkanten{n} / strTokatu{n} / strKoudou{n}: n は S_GAIKOKUGO / S_TOKUBETUKATUDO / S_KODOKIROKU の KantenId
CREATE TABLE D_SIDO (
    lngIdJido           INTEGER NOT NULL
   ,intNendo            INTEGER NOT NULL
   ,bytNen              INTEGER NOT NULL
   ,strKumi             TEXT    NOT NULL DEFAULT '' -- LIST_D_KYOUDAI.GetKyoudai が CStr で読む
   ,intSyuseki          INTEGER NOT NULL DEFAULT -1 -- 出席番号(-1:未入力)
   ,strHyoka1_0  TEXT DEFAULT '', strHyoka1_1  TEXT DEFAULT '', strHyoka1_2  TEXT DEFAULT '', strHyoka1_3  TEXT DEFAULT '', strHyoka1_4  TEXT DEFAULT '', strHyoka1_5  TEXT DEFAULT ''
   ,strHyoka2_0  TEXT DEFAULT '', strHyoka2_1  TEXT DEFAULT '', strHyoka2_2  TEXT DEFAULT '', strHyoka2_3  TEXT DEFAULT '', strHyoka2_4  TEXT DEFAULT '', strHyoka2_5  TEXT DEFAULT ''
   ,strHyoka3_0  TEXT DEFAULT '', strHyoka3_1  TEXT DEFAULT '', strHyoka3_2  TEXT DEFAULT '', strHyoka3_3  TEXT DEFAULT '', strHyoka3_4  TEXT DEFAULT '', strHyoka3_5  TEXT DEFAULT ''
   ,strHyoka4_0  TEXT DEFAULT '', strHyoka4_1  TEXT DEFAULT '', strHyoka4_2  TEXT DEFAULT '', strHyoka4_3  TEXT DEFAULT '', strHyoka4_4  TEXT DEFAULT '', strHyoka4_5  TEXT DEFAULT ''
   ,strHyoka5_0  TEXT DEFAULT '', strHyoka5_1  TEXT DEFAULT '', strHyoka5_2  TEXT DEFAULT '', strHyoka5_3  TEXT DEFAULT '', strHyoka5_4  TEXT DEFAULT '', strHyoka5_5  TEXT DEFAULT ''
   ,strHyoka6_0  TEXT DEFAULT '', strHyoka6_1  TEXT DEFAULT '', strHyoka6_2  TEXT DEFAULT '', strHyoka6_3  TEXT DEFAULT '', strHyoka6_4  TEXT DEFAULT '', strHyoka6_5  TEXT DEFAULT ''
   ,strHyoka7_0  TEXT DEFAULT '', strHyoka7_1  TEXT DEFAULT '', strHyoka7_2  TEXT DEFAULT '', strHyoka7_3  TEXT DEFAULT '', strHyoka7_4  TEXT DEFAULT '', strHyoka7_5  TEXT DEFAULT ''
   ,strHyoka8_0  TEXT DEFAULT '', strHyoka8_1  TEXT DEFAULT '', strHyoka8_2  TEXT DEFAULT '', strHyoka8_3  TEXT DEFAULT '', strHyoka8_4  TEXT DEFAULT '', strHyoka8_5  TEXT DEFAULT ''
   ,strHyoka9_0  TEXT DEFAULT '', strHyoka9_1  TEXT DEFAULT '', strHyoka9_2  TEXT DEFAULT '', strHyoka9_3  TEXT DEFAULT '', strHyoka9_4  TEXT DEFAULT '', strHyoka9_5  TEXT DEFAULT ''
   ,strHyoka10_0 TEXT DEFAULT '', strHyoka10_1 TEXT DEFAULT '', strHyoka10_2 TEXT DEFAULT '', strHyoka10_3 TEXT DEFAULT '', strHyoka10_4 TEXT DEFAULT '', strHyoka10_5 TEXT DEFAULT ''
   ,strHyoka11_0 TEXT DEFAULT '', strHyoka11_1 TEXT DEFAULT '', strHyoka11_2 TEXT DEFAULT '', strHyoka11_3 TEXT DEFAULT '', strHyoka11_4 TEXT DEFAULT '', strHyoka11_5 TEXT DEFAULT ''
   ,strHyoka12_0 TEXT DEFAULT '', strHyoka12_1 TEXT DEFAULT '', strHyoka12_2 TEXT DEFAULT '', strHyoka12_3 TEXT DEFAULT '', strHyoka12_4 TEXT DEFAULT '', strHyoka12_5 TEXT DEFAULT ''
   ,strHyotei_1  TEXT DEFAULT '', strHyotei_2  TEXT DEFAULT '', strHyotei_3  TEXT DEFAULT '', strHyotei_4  TEXT DEFAULT ''
   ,strHyotei_5  TEXT DEFAULT '', strHyotei_6  TEXT DEFAULT '', strHyotei_7  TEXT DEFAULT '', strHyotei_8  TEXT DEFAULT ''
   ,strHyotei_9  TEXT DEFAULT '', strHyotei_10 TEXT DEFAULT '', strHyotei_11 TEXT DEFAULT '', strHyotei_12 TEXT DEFAULT ''
   ,strSgkatsudou       TEXT    DEFAULT ''          -- 総合的な学習の時間(学習活動・観点・評価)
   ,strSkanten          TEXT    DEFAULT ''
   ,strShyouka          TEXT    DEFAULT ''
   ,strSyoken           TEXT    DEFAULT ''          -- 総合所見及び指導上参考となる諸事項
   ,strTokatu1 TEXT DEFAULT '', strTokatu2 TEXT DEFAULT '', strTokatu3 TEXT DEFAULT '', strTokatu4 TEXT DEFAULT ''
   ,strTokatu5 TEXT DEFAULT '', strTokatu6 TEXT DEFAULT '', strTokatu7 TEXT DEFAULT ''
   ,strKoudou1  TEXT DEFAULT '', strKoudou2  TEXT DEFAULT '', strKoudou3  TEXT DEFAULT '', strKoudou4  TEXT DEFAULT ''
   ,strKoudou5  TEXT DEFAULT '', strKoudou6  TEXT DEFAULT '', strKoudou7  TEXT DEFAULT '', strKoudou8  TEXT DEFAULT ''
   ,strKoudou9  TEXT DEFAULT '', strKoudou10 TEXT DEFAULT '', strKoudou11 TEXT DEFAULT '', strKoudou12 TEXT DEFAULT ''
   ,strKoudou13 TEXT DEFAULT ''
   ,strEkanten1 TEXT DEFAULT '', strEkanten2 TEXT DEFAULT '', strEkanten3 TEXT DEFAULT ''
   ,strEkanten4 TEXT DEFAULT '', strEkanten5 TEXT DEFAULT '', strEkanten6 TEXT DEFAULT ''
   ,strDotoku           TEXT    DEFAULT ''          -- 特別の教科 道徳
   ,strKoudouSyoken     TEXT    DEFAULT ''          -- 特別支援 行動の記録
   ,strKyokaSyoken      TEXT    DEFAULT ''          -- 教科別所見(1枠)。strKyokaSyoken1～11 は M_UPDATE が足す
   ,intJnichi           INTEGER NOT NULL DEFAULT 0  -- 出欠の記録(D_JIDO.Update も 0 で作る)
   ,intKibiki           INTEGER NOT NULL DEFAULT 0
   ,intKessekiNisu      INTEGER NOT NULL DEFAULT 0
   ,intSyusekiNisu      INTEGER NOT NULL DEFAULT 0
   ,strBikon            TEXT    DEFAULT ''
   ,strYobi1            TEXT    DEFAULT ''
   ,strYobi2            TEXT    DEFAULT ''
   ,strYobi3            TEXT    DEFAULT ''
);

-- 選択肢(進学先・地区・連絡)
CREATE TABLE D_SINGAKU (
    intOrderby          INTEGER NOT NULL DEFAULT 0
   ,strSingaku          TEXT    DEFAULT ''
   ,strSingakuAdrs      TEXT    DEFAULT ''
   ,strYobi1            TEXT    DEFAULT ''
   ,strYobi2            TEXT    DEFAULT ''
   ,strYobi3            TEXT    DEFAULT ''
);

CREATE TABLE D_CHIKU (
    intOrderby          INTEGER NOT NULL DEFAULT 0
   ,strChiku            TEXT    DEFAULT ''
   ,strYobi1            TEXT    DEFAULT ''
   ,strYobi2            TEXT    DEFAULT ''
   ,strYobi3            TEXT    DEFAULT ''
);

CREATE TABLE D_RENRAKU (
    intOrderby          INTEGER NOT NULL DEFAULT 0
   ,strRenraku          TEXT    DEFAULT ''
   ,strYobi1            TEXT    DEFAULT ''
   ,strYobi2            TEXT    DEFAULT ''
   ,strYobi3            TEXT    DEFAULT ''
);

-- -------------------------------------------------------------------------------------
-- 利用者(先生)と担任する学級
-- -------------------------------------------------------------------------------------

-- bytUserkbn 1:管理者 2:クラス担任 3:クラス担任＋管理者
-- dtLogin は文字列("yyyy/MM/dd HH:mm:ss" または '')で書き、.ToString で読む。
-- DATETIME と宣言すると System.Data.SQLite が DateTime として読もうとして、'' や "/" 区切りで失敗する。
CREATE TABLE D_PASSWORD (
    IntId               INTEGER NOT NULL
   ,strUser             TEXT    DEFAULT ''
   ,strPassWord         TEXT    DEFAULT ''
   ,bytUserkbn          INTEGER NOT NULL DEFAULT 0
   ,dtLogin             TEXT    DEFAULT ''
   ,blnZaiseki          INTEGER NOT NULL DEFAULT 0
   ,blnChkUser          INTEGER NOT NULL DEFAULT 0
   ,strSyoshikiMei      TEXT    DEFAULT ''
   ,strYobi1            TEXT    DEFAULT ''
   ,strYobi2            TEXT    DEFAULT ''
   ,strYobi3            TEXT    DEFAULT ''
);

-- 年度・学年ごとの学級と担任(IntId = D_PASSWORD.IntId)
CREATE TABLE D_PASSWORD2 (
    IntId               INTEGER NOT NULL
   ,intNendo            INTEGER NOT NULL
   ,bytNen              INTEGER NOT NULL
   ,strKumi             TEXT    DEFAULT ''
);

-- -------------------------------------------------------------------------------------
-- 管理・システム
-- -------------------------------------------------------------------------------------

-- 年度ごとの管理情報。strYobi1 はバックアップの世代数(NextNendo が "10" で作る)
CREATE TABLE M_KANRI (
    IntId               INTEGER NOT NULL DEFAULT 0
   ,intNendo            INTEGER NOT NULL
   ,strSchool           TEXT    DEFAULT ''
   ,strSchoolAdrs       TEXT    DEFAULT ''
   ,strKocyo1           TEXT    DEFAULT ''
   ,strSpan1            TEXT    DEFAULT ''
   ,strKocyo2           TEXT    DEFAULT ''
   ,strSpan2            TEXT    DEFAULT ''
   ,bytTensyutsu        INTEGER NOT NULL DEFAULT 0
   ,bytSotsugyo         INTEGER NOT NULL DEFAULT 0
   ,blnBackup           INTEGER NOT NULL DEFAULT 0
   ,intStepNo           INTEGER NOT NULL DEFAULT -1
   ,strTokatsu          TEXT    DEFAULT ''
   ,strYobi1            TEXT    DEFAULT '10'
   ,strYobi2            TEXT    DEFAULT ''
   ,strYobi3            TEXT    DEFAULT ''
);

-- システム情報(常に1行。M_SYSTEM.Update は全行を消して1行を書く)
CREATE TABLE M_SYSTEM (
    Nendo               INTEGER NOT NULL DEFAULT 0
   ,KidoPassword        TEXT    DEFAULT ''
   ,WizardStep          INTEGER NOT NULL DEFAULT -1
   ,SyoshikiMei         TEXT    DEFAULT ''
);

CREATE TABLE M_NENJI (
    Nendo               INTEGER NOT NULL DEFAULT 0
);

-- 端末ごとに最後にログインした先生
CREATE TABLE M_MACHINE (
    MachineId           TEXT    DEFAULT ''
   ,UserId              INTEGER NOT NULL DEFAULT -1
);

CREATE TABLE M_AUTHENTICATION (
    Nendo               INTEGER NOT NULL DEFAULT 0
   ,Code                TEXT    DEFAULT ''
   ,OkFlag              INTEGER NOT NULL DEFAULT 0
);

-- 先生ごとの画面の既定値・検索条件(IntId = D_PASSWORD.IntId, strTitle 例:"詳細検索")
CREATE TABLE M_PRINT_DEFAULT (
    IntId               INTEGER NOT NULL DEFAULT -1
   ,strTitle            TEXT    DEFAULT ''
   ,S01 TEXT DEFAULT '', S02 TEXT DEFAULT '', S03 TEXT DEFAULT '', S04 TEXT DEFAULT '', S05 TEXT DEFAULT ''
   ,S06 TEXT DEFAULT '', S07 TEXT DEFAULT '', S08 TEXT DEFAULT '', S09 TEXT DEFAULT '', S10 TEXT DEFAULT ''
   ,S11 TEXT DEFAULT '', S12 TEXT DEFAULT '', S13 TEXT DEFAULT '', S14 TEXT DEFAULT '', S15 TEXT DEFAULT ''
   ,S16 TEXT DEFAULT '', S17 TEXT DEFAULT '', S18 TEXT DEFAULT '', S19 TEXT DEFAULT '', S20 TEXT DEFAULT ''
   ,S21 TEXT DEFAULT '', S22 TEXT DEFAULT '', S23 TEXT DEFAULT '', S24 TEXT DEFAULT '', S25 TEXT DEFAULT ''
   ,S26 TEXT DEFAULT '', S27 TEXT DEFAULT '', S28 TEXT DEFAULT '', S29 TEXT DEFAULT '', S30 TEXT DEFAULT ''
   ,strYobi1            TEXT    DEFAULT ''
   ,strYobi2            TEXT    DEFAULT ''
   ,strYobi3            TEXT    DEFAULT ''
);

-- 新しいデータベースの年度は、作った日の年度(4月始まり)。WizardStep -1 は初期設定前。
INSERT INTO M_SYSTEM (Nendo, KidoPassword, WizardStep, SyoshikiMei)
VALUES (CAST(strftime('%Y', 'now', 'localtime', '-3 months') AS INTEGER), '', -1, '');

INSERT INTO M_NENJI (Nendo)
VALUES (CAST(strftime('%Y', 'now', 'localtime', '-3 months') AS INTEGER));

-- -------------------------------------------------------------------------------------
-- 様式(SyoshikiMei)ごとの設定。行が無い様式は S_ の標準を読む(DUMMY.vb, LIST_M_*.vb)
-- -------------------------------------------------------------------------------------

CREATE TABLE M_GAKUSYU_HYOTEI (
    SyoshikiMei         TEXT    DEFAULT ''
   ,ID                  INTEGER NOT NULL DEFAULT 0
   ,SubjectNm           TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 0
   ,UseFlag1            INTEGER NOT NULL DEFAULT 0
   ,UseFlag2            INTEGER NOT NULL DEFAULT 0
   ,UseFlag3            INTEGER NOT NULL DEFAULT 0
   ,UseFlag4            INTEGER NOT NULL DEFAULT 0
   ,UseFlag5            INTEGER NOT NULL DEFAULT 0
   ,UseFlag6            INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE M_GAKUSYU_HYOKA (
    SyoshikiMei         TEXT    DEFAULT ''
   ,ID                  INTEGER NOT NULL DEFAULT 0
   ,KantenId            INTEGER NOT NULL DEFAULT 0
   ,KantenNm            TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 0
   ,UseFlag1            INTEGER NOT NULL DEFAULT 0
   ,UseFlag2            INTEGER NOT NULL DEFAULT 0
   ,UseFlag3            INTEGER NOT NULL DEFAULT 0
   ,UseFlag4            INTEGER NOT NULL DEFAULT 0
   ,UseFlag5            INTEGER NOT NULL DEFAULT 0
   ,UseFlag6            INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE M_GAIKOKUGO (
    SyoshikiMei         TEXT    DEFAULT ''
   ,ID                  INTEGER NOT NULL DEFAULT 0
   ,KantenId            INTEGER NOT NULL DEFAULT 0
   ,KantenNm            TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 0
   ,UseFlag1            INTEGER NOT NULL DEFAULT 0
   ,UseFlag2            INTEGER NOT NULL DEFAULT 0
   ,UseFlag3            INTEGER NOT NULL DEFAULT 0
   ,UseFlag4            INTEGER NOT NULL DEFAULT 0
   ,UseFlag5            INTEGER NOT NULL DEFAULT 0
   ,UseFlag6            INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE M_TOKUBETUKATUDO (
    SyoshikiMei         TEXT    DEFAULT ''
   ,ID                  INTEGER NOT NULL DEFAULT 0
   ,KantenId            INTEGER NOT NULL DEFAULT 0
   ,KantenNm            TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE M_KODOKIROKU (
    SyoshikiMei         TEXT    DEFAULT ''
   ,ID                  INTEGER NOT NULL DEFAULT 0
   ,KantenId            INTEGER NOT NULL DEFAULT 0
   ,KantenNm            TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 0
);

-- -------------------------------------------------------------------------------------
-- 標準(S_)。小学校の教科・観点・特別活動・行動の記録・外国語活動
-- -------------------------------------------------------------------------------------

-- 教科。ID が D_SIDO の strHyoka{ID}_n / strHyotei_{ID} の番号(1～12)
CREATE TABLE S_SUBJECT (
    ID                  INTEGER NOT NULL
   ,SubjectNm           TEXT    DEFAULT ''
);

-- 評定(教科ごと)。評定は第3学年から(生活は無し)
CREATE TABLE S_GAKUSYU_HYOTEI (
    ID                  INTEGER NOT NULL
   ,Visible             INTEGER NOT NULL DEFAULT 1
   ,UseFlag1            INTEGER NOT NULL DEFAULT 0
   ,UseFlag2            INTEGER NOT NULL DEFAULT 0
   ,UseFlag3            INTEGER NOT NULL DEFAULT 0
   ,UseFlag4            INTEGER NOT NULL DEFAULT 0
   ,UseFlag5            INTEGER NOT NULL DEFAULT 0
   ,UseFlag6            INTEGER NOT NULL DEFAULT 0
);

-- 観点別学習状況(教科 × 観点)。KantenId n が strHyoka{ID}_{n-1}
CREATE TABLE S_GAKUSYU_HYOKA (
    ID                  INTEGER NOT NULL
   ,KantenId            INTEGER NOT NULL
   ,KantenNm            TEXT    DEFAULT ''
   ,KantenDisp          TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 1
   ,UseFlag1            INTEGER NOT NULL DEFAULT 0
   ,UseFlag2            INTEGER NOT NULL DEFAULT 0
   ,UseFlag3            INTEGER NOT NULL DEFAULT 0
   ,UseFlag4            INTEGER NOT NULL DEFAULT 0
   ,UseFlag5            INTEGER NOT NULL DEFAULT 0
   ,UseFlag6            INTEGER NOT NULL DEFAULT 0
);

-- 外国語活動(第3・4学年)。KantenId n が strEkanten{n}
CREATE TABLE S_GAIKOKUGO (
    ID                  INTEGER NOT NULL
   ,KantenId            INTEGER NOT NULL
   ,KantenNm            TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 1
   ,UseFlag1            INTEGER NOT NULL DEFAULT 0
   ,UseFlag2            INTEGER NOT NULL DEFAULT 0
   ,UseFlag3            INTEGER NOT NULL DEFAULT 0
   ,UseFlag4            INTEGER NOT NULL DEFAULT 0
   ,UseFlag5            INTEGER NOT NULL DEFAULT 0
   ,UseFlag6            INTEGER NOT NULL DEFAULT 0
);

-- 特別活動。KantenId n が strTokatu{n}
CREATE TABLE S_TOKUBETUKATUDO (
    ID                  INTEGER NOT NULL
   ,KantenId            INTEGER NOT NULL
   ,KantenNm            TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 1
);

-- 行動の記録。KantenId n が strKoudou{n}
CREATE TABLE S_KODOKIROKU (
    ID                  INTEGER NOT NULL
   ,KantenId            INTEGER NOT NULL
   ,KantenNm            TEXT    DEFAULT ''
   ,Visible             INTEGER NOT NULL DEFAULT 1
);

INSERT INTO S_SUBJECT (ID, SubjectNm) VALUES
    (1, '国語'), (2, '社会'), (3, '算数'), (4, '理科'), (5, '生活'), (6, '音楽')
   ,(7, '図画工作'), (8, '家庭'), (9, '体育'), (10, '外国語'), (11, '予備1'), (12, '予備2');

INSERT INTO S_GAKUSYU_HYOTEI (ID, Visible, UseFlag1, UseFlag2, UseFlag3, UseFlag4, UseFlag5, UseFlag6) VALUES
    ( 1, 1, 0, 0, 1, 1, 1, 1)   -- 国語
   ,( 2, 1, 0, 0, 1, 1, 1, 1)   -- 社会
   ,( 3, 1, 0, 0, 1, 1, 1, 1)   -- 算数
   ,( 4, 1, 0, 0, 1, 1, 1, 1)   -- 理科
   ,( 5, 1, 0, 0, 0, 0, 0, 0)   -- 生活(評定なし)
   ,( 6, 1, 0, 0, 1, 1, 1, 1)   -- 音楽
   ,( 7, 1, 0, 0, 1, 1, 1, 1)   -- 図画工作
   ,( 8, 1, 0, 0, 0, 0, 1, 1)   -- 家庭
   ,( 9, 1, 0, 0, 1, 1, 1, 1)   -- 体育
   ,(10, 1, 0, 0, 0, 0, 1, 1)   -- 外国語
   ,(11, 0, 0, 0, 0, 0, 0, 0)   -- 予備1(非表示)
   ,(12, 0, 0, 0, 0, 0, 0, 0);  -- 予備2(非表示)

-- 観点は全教科共通の3観点。UseFlag はその教科を学ぶ学年
INSERT INTO S_GAKUSYU_HYOKA (ID, KantenId, KantenNm, KantenDisp, Visible, UseFlag1, UseFlag2, UseFlag3, UseFlag4, UseFlag5, UseFlag6) VALUES
    ( 1, 1, '知識・技能',                 '知識・技能',                 1, 1, 1, 1, 1, 1, 1)
   ,( 1, 2, '思考・判断・表現',           '思考・判断・表現',           1, 1, 1, 1, 1, 1, 1)
   ,( 1, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 1, 1, 1, 1, 1, 1)
   ,( 2, 1, '知識・技能',                 '知識・技能',                 1, 0, 0, 1, 1, 1, 1)
   ,( 2, 2, '思考・判断・表現',           '思考・判断・表現',           1, 0, 0, 1, 1, 1, 1)
   ,( 2, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 0, 0, 1, 1, 1, 1)
   ,( 3, 1, '知識・技能',                 '知識・技能',                 1, 1, 1, 1, 1, 1, 1)
   ,( 3, 2, '思考・判断・表現',           '思考・判断・表現',           1, 1, 1, 1, 1, 1, 1)
   ,( 3, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 1, 1, 1, 1, 1, 1)
   ,( 4, 1, '知識・技能',                 '知識・技能',                 1, 0, 0, 1, 1, 1, 1)
   ,( 4, 2, '思考・判断・表現',           '思考・判断・表現',           1, 0, 0, 1, 1, 1, 1)
   ,( 4, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 0, 0, 1, 1, 1, 1)
   ,( 5, 1, '知識・技能',                 '知識・技能',                 1, 1, 1, 0, 0, 0, 0)
   ,( 5, 2, '思考・判断・表現',           '思考・判断・表現',           1, 1, 1, 0, 0, 0, 0)
   ,( 5, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 1, 1, 0, 0, 0, 0)
   ,( 6, 1, '知識・技能',                 '知識・技能',                 1, 1, 1, 1, 1, 1, 1)
   ,( 6, 2, '思考・判断・表現',           '思考・判断・表現',           1, 1, 1, 1, 1, 1, 1)
   ,( 6, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 1, 1, 1, 1, 1, 1)
   ,( 7, 1, '知識・技能',                 '知識・技能',                 1, 1, 1, 1, 1, 1, 1)
   ,( 7, 2, '思考・判断・表現',           '思考・判断・表現',           1, 1, 1, 1, 1, 1, 1)
   ,( 7, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 1, 1, 1, 1, 1, 1)
   ,( 8, 1, '知識・技能',                 '知識・技能',                 1, 0, 0, 0, 0, 1, 1)
   ,( 8, 2, '思考・判断・表現',           '思考・判断・表現',           1, 0, 0, 0, 0, 1, 1)
   ,( 8, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 0, 0, 0, 0, 1, 1)
   ,( 9, 1, '知識・技能',                 '知識・技能',                 1, 1, 1, 1, 1, 1, 1)
   ,( 9, 2, '思考・判断・表現',           '思考・判断・表現',           1, 1, 1, 1, 1, 1, 1)
   ,( 9, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 1, 1, 1, 1, 1, 1)
   ,(10, 1, '知識・技能',                 '知識・技能',                 1, 0, 0, 0, 0, 1, 1)
   ,(10, 2, '思考・判断・表現',           '思考・判断・表現',           1, 0, 0, 0, 0, 1, 1)
   ,(10, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 0, 0, 0, 0, 1, 1)
   ,(11, 1, '知識・技能',                 '知識・技能',                 1, 0, 0, 0, 0, 0, 0)
   ,(11, 2, '思考・判断・表現',           '思考・判断・表現',           1, 0, 0, 0, 0, 0, 0)
   ,(11, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 0, 0, 0, 0, 0, 0)
   ,(12, 1, '知識・技能',                 '知識・技能',                 1, 0, 0, 0, 0, 0, 0)
   ,(12, 2, '思考・判断・表現',           '思考・判断・表現',           1, 0, 0, 0, 0, 0, 0)
   ,(12, 3, '主体的に学習に取り組む態度', '主体的に学習に取り組む態度', 1, 0, 0, 0, 0, 0, 0);

INSERT INTO S_GAIKOKUGO (ID, KantenId, KantenNm, Visible, UseFlag1, UseFlag2, UseFlag3, UseFlag4, UseFlag5, UseFlag6) VALUES
    (1, 1, '知識・技能',                 1, 0, 0, 1, 1, 0, 0)
   ,(2, 2, '思考・判断・表現',           1, 0, 0, 1, 1, 0, 0)
   ,(3, 3, '主体的に学習に取り組む態度', 1, 0, 0, 1, 1, 0, 0);

INSERT INTO S_TOKUBETUKATUDO (ID, KantenId, KantenNm, Visible) VALUES
    (1, 1, '学級活動',   1)
   ,(2, 2, '児童会活動', 1)
   ,(3, 3, 'クラブ活動', 1)
   ,(4, 4, '学校行事',   1);

INSERT INTO S_KODOKIROKU (ID, KantenId, KantenNm, Visible) VALUES
    ( 1,  1, '基本的な生活習慣',   1)
   ,( 2,  2, '健康・体力の向上',   1)
   ,( 3,  3, '自主・自律',         1)
   ,( 4,  4, '責任感',             1)
   ,( 5,  5, '創意工夫',           1)
   ,( 6,  6, '思いやり・協力',     1)
   ,( 7,  7, '生命尊重・自然愛護', 1)
   ,( 8,  8, '勤労・奉仕',         1)
   ,( 9,  9, '公正・公平',         1)
   ,(10, 10, '公共心・公徳心',     1);

-- -------------------------------------------------------------------------------------
-- 様式のリンク項目(LIST_S_LINKITEM.vb, 014 YorokuValueManager.vb)
--
-- ID         項目の識別子(様式 XML のセルが LinkId として持つ)。群の頭文字 + 9桁
-- ParentId   親の ID。'0' は最上位の群
-- SortNo     並び順(M_UPDATE の項目は 1051 から)
-- DataType   LinkItemData: 0 Deta, 1 Gaihyo(教科), 2 Gaikokugo, 3 Tokukatu, 4 Kodo, 5 Kyokasyousai
--            / 11 学籍, 12 卒業(印刷の選択で出さない項目)
-- SubjectId, KantenId  表示の判定に使う教科・観点(M_GAKUSYU_HYOTEI/HYOKA, M_GAIKOKUGO …)
-- Gakunen    D_SIDO / D_TANNIN / M_KANRI をその学年の年度で読む(0 は学年に依らない)
-- DisplayName {S} 教科名, {K} 観点名, {G} 学年
-- Wareki     1 なら年を和暦で出す(D_JIDO の年の列, D_SIDO.intNendo)
-- Format     "{0}…{1}" に LinkItem の項目(カンマ区切り)を入れる
-- LinkItem   "表.プロパティ"(D_JIDO, D_SIDO, D_TANNIN, M_KANRI は列名のプロパティ、
--            M_* は SubjectNm / KantenNm)
-- -------------------------------------------------------------------------------------

CREATE TABLE S_LINKITEM (
    ID                  TEXT    NOT NULL
   ,ParentId            TEXT    DEFAULT ''
   ,SortNo              INTEGER NOT NULL DEFAULT 0
   ,DisplayName         TEXT    DEFAULT ''
   ,DataType            INTEGER NOT NULL DEFAULT 0
   ,SubjectId           INTEGER NOT NULL DEFAULT 0
   ,KantenId            INTEGER NOT NULL DEFAULT 0
   ,Gakunen             INTEGER NOT NULL DEFAULT 0
   ,Sample              TEXT    DEFAULT ''
   ,Wareki              INTEGER NOT NULL DEFAULT 0
   ,Format              TEXT    DEFAULT ''
   ,LinkItem            TEXT    DEFAULT ''
);

-- 最上位の群
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType) VALUES
    ('A000000000', '0',    1, '児童',                     0)
   ,('B000000000', '0',   20, '学籍の記録',               11)
   ,('S000000000', '0',  100, '学年・学級・担任',         0)
   ,('C000000000', '0',  200, '各教科の学習の記録',       1)
   ,('D000000000', '0',  600, '特別の教科　道徳',         0)
   ,('E000000000', '0',  610, '外国語活動の記録',         2)
   ,('G000000000', '0',  640, '総合的な学習の時間の記録', 0)
   ,('F000000000', '0',  680, '特別活動の記録',           3)
   ,('K000000000', '0',  720, '行動の記録',               4)
   ,('H000000000', '0',  810, '総合所見',                 0)
   ,('T000000000', '0',  820, '出欠の記録',               0)
   ,('X000000000', '0', 1050, '特別支援学級',             0);  -- 子は M_UPDATE が作る

-- 児童
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, Sample, Wareki, Format, LinkItem) VALUES
    ('A000000001', 'A000000000',  2, '氏名',           0, '文部　太郎',       0, '',               'D_JIDO.strName')
   ,('A000000002', 'A000000000',  3, 'ふりがな',       0, 'もんぶ　たろう',   0, '',               'D_JIDO.strFname')
   ,('A000000003', 'A000000000',  4, '性別',           0, '男',               0, '',               'D_JIDO.strSex')
   ,('A000000004', 'A000000000',  5, '生年月日',       0, '平成 27年4月2日',  1, '{0}年{1}月{2}日', 'D_JIDO.intSeinen,D_JIDO.bytSeituki,D_JIDO.bytSeihi')
   ,('A000000005', 'A000000000',  6, '現住所1',        0, '東京都千代田区',   0, '',               'D_JIDO.strAdre1')
   ,('A000000006', 'A000000000',  7, '現住所2',        0, '霞が関３－２－２', 0, '',               'D_JIDO.strAdre2')
   ,('A000000007', 'A000000000',  8, '保護者氏名',     0, '文部　一郎',       0, '',               'D_JIDO.strHogo')
   ,('A000000008', 'A000000000',  9, '保護者ふりがな', 0, 'もんぶ　いちろう', 0, '',               'D_JIDO.strFHogo')
   ,('A000000009', 'A000000000', 10, '保護者現住所1',  0, '児童の欄と同じ',   0, '',               'D_JIDO.strHogoAdre1')
   ,('A000000010', 'A000000000', 11, '保護者現住所2',  0, '',                 0, '',               'D_JIDO.strHogoAdre2');

-- 学籍の記録(入学・編入学 / 転入学 / 転学・退学 / 卒業・進学先)
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, Sample, Wareki, LinkItem) VALUES
    ('B010000000', 'B000000000', 21, '入学・編入学',      11, '',                 0, '')
   ,('B010000001', 'B010000000', 22, '入学の年',          11, '令和 3',           1, 'D_JIDO.intNyunen')
   ,('B010000002', 'B010000000', 23, '入学の月',          11, '4',                0, 'D_JIDO.intNyugakuTuki')
   ,('B010000003', 'B010000000', 24, '入学の日',          11, '1',                0, 'D_JIDO.intNyugakuHi')
   ,('B010000004', 'B010000000', 25, '編入学の学年',      11, '1',                0, 'D_JIDO.intNyugakuGakunen')
   ,('B010000005', 'B010000000', 26, '編入学の事由',      11, '',                 0, 'D_JIDO.strHennyuRiyu')
   ,('B010000006', 'B010000000', 27, '入学前の経歴',      11, '',                 0, 'D_JIDO.strZenName')
   ,('B020000000', 'B000000000', 30, '転入学',            11, '',                 0, '')
   ,('B020000001', 'B020000000', 31, '転入学の年',        11, '令和 4',           1, 'D_JIDO.intTenNNen')
   ,('B020000002', 'B020000000', 32, '転入学の月',        11, '9',                0, 'D_JIDO.bytTenNTuki')
   ,('B020000003', 'B020000000', 33, '転入学の日',        11, '1',                0, 'D_JIDO.bytTenNHi')
   ,('B020000004', 'B020000000', 34, '転入学の学年',      11, '2',                0, 'D_JIDO.bytTenNGakunen')
   ,('B020000005', 'B020000000', 35, '前在学校名',        11, '○○市立○○小学校', 0, 'D_JIDO.strTenNGakko')
   ,('B020000006', 'B020000000', 36, '前在学校所在地',    11, '',                 0, 'D_JIDO.strTenNAdre')
   ,('B020000007', 'B020000000', 37, '転入学の事由',      11, '',                 0, 'D_JIDO.strTenNRiyu')
   ,('B030000000', 'B000000000', 40, '転学・退学',        11, '',                 0, '')
   ,('B030000001', 'B030000000', 41, '転学・退学の年',    11, '令和 5',           1, 'D_JIDO.intTenSNen')
   ,('B030000002', 'B030000000', 42, '転学・退学の月',    11, '3',                0, 'D_JIDO.bytTenSTuki')
   ,('B030000003', 'B030000000', 43, '転学・退学の日',    11, '31',               0, 'D_JIDO.bytTenSHi')
   ,('B030000004', 'B030000000', 44, '転学先学校名',      11, '○○市立○○小学校', 0, 'D_JIDO.strTenSGakko')
   ,('B030000005', 'B030000000', 45, '転学先の学年',      11, '3',                0, 'D_JIDO.strTenSNen')
   ,('B030000006', 'B030000000', 46, '転学先所在地',      11, '',                 0, 'D_JIDO.strTenSAdre')
   ,('B030000007', 'B030000000', 47, '転学・退学の事由',  11, '',                 0, 'D_JIDO.strTenSRiyu')
   ,('B040000000', 'B000000000', 50, '卒業・進学先',      12, '',                 0, '')
   ,('B040000001', 'B040000000', 51, '卒業の年',          12, '令和 9',           1, 'D_JIDO.intTenSotuNen')
   ,('B040000002', 'B040000000', 52, '卒業の月',          12, '3',                0, 'D_JIDO.bytTenSotuTuki')
   ,('B040000003', 'B040000000', 53, '卒業の日',          12, '24',               0, 'D_JIDO.bytTenSotuHi')
   ,('B040000004', 'B040000000', 54, '進学先',            12, '○○市立○○中学校', 0, 'D_JIDO.strSingaku')
   ,('B040000005', 'B040000000', 55, '進学先所在地',      12, '',                 0, 'D_JIDO.strSingakuAdrs')
   ,('B000000001', 'B000000000', 60, '備考',              0,  '',                 0, 'D_JIDO.strMemo');

-- 学年・学級・担任。学校名と所在地は最新の年度、その他は学年ごと
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, Sample, LinkItem) VALUES
    ('S000000001', 'S000000000', 101, '学校名',     0, '○○市立○○小学校', 'M_KANRI.strSchool')
   ,('S000000002', 'S000000000', 102, '学校所在地', 0, '',                 'M_KANRI.strSchoolAdrs');

WITH G(n) AS (VALUES (1), (2), (3), (4), (5), (6))
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, Gakunen, Sample, Wareki, LinkItem)
          SELECT printf('S0000%d0000', n), 'S000000000',       100 + n * 10, '{G}年',                0, n, '',           0, ''                  FROM G
UNION ALL SELECT printf('S0000%d0001', n), printf('S0000%d0000', n), 101 + n * 10, '{G}年 年度',           0, n, '令和 6',     1, 'D_SIDO.intNendo'   FROM G
UNION ALL SELECT printf('S0000%d0002', n), printf('S0000%d0000', n), 102 + n * 10, '{G}年 学年',           0, n, n,            0, 'D_SIDO.bytNen'     FROM G
UNION ALL SELECT printf('S0000%d0003', n), printf('S0000%d0000', n), 103 + n * 10, '{G}年 組',             0, n, '1',          0, 'D_SIDO.strKumi'    FROM G
UNION ALL SELECT printf('S0000%d0004', n), printf('S0000%d0000', n), 104 + n * 10, '{G}年 整理番号',       0, n, '12',         0, 'D_SIDO.intSyuseki' FROM G
UNION ALL SELECT printf('S0000%d0005', n), printf('S0000%d0000', n), 105 + n * 10, '{G}年 校長氏名',       0, n, '校長　花子', 0, 'M_KANRI.strKocyo1' FROM G
UNION ALL SELECT printf('S0000%d0006', n), printf('S0000%d0000', n), 106 + n * 10, '{G}年 学級担任者氏名', 0, n, '担任　次郎', 0, 'D_TANNIN.strTannin' FROM G;

-- 各教科の学習の記録。教科ごとの群の下に教科名・観点名・学年ごとの評価と評定
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, SubjectId, LinkItem)
          SELECT printf('C%02d%02d%d%d000', ID, 0, 0, 0), 'C000000000',                      200 + (ID - 1) * 30 + 1, '{S}',          1, ID, ''                          FROM S_SUBJECT
UNION ALL SELECT printf('C%02d%02d%d%d000', ID, 0, 1, 0), printf('C%02d%02d%d%d000', ID, 0, 0, 0), 200 + (ID - 1) * 30 + 2, '{S}（教科名）', 1, ID, 'M_GAKUSYU_HYOTEI.SubjectNm' FROM S_SUBJECT;

INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, SubjectId, KantenId, LinkItem)
SELECT printf('C%02d%02d%d%d000', ID, KantenId, 2, 0), printf('C%02d%02d%d%d000', ID, 0, 0, 0), 200 + (ID - 1) * 30 + 2 + KantenId,
       '{S} {K}（観点名）', 1, ID, KantenId, 'M_GAKUSYU_HYOKA.KantenNm'
FROM S_GAKUSYU_HYOKA;

WITH G(n) AS (VALUES (1), (2), (3), (4), (5), (6))
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, SubjectId, KantenId, Gakunen, Sample, LinkItem)
SELECT printf('C%02d%02d%d%d000', H.ID, H.KantenId, 3, G.n), printf('C%02d%02d%d%d000', H.ID, 0, 0, 0), 200 + (H.ID - 1) * 30 + 6 + (H.KantenId - 1) * 6 + (G.n - 1),
       '{G}年 {S} {K}', 1, H.ID, H.KantenId, G.n, 'A', printf('D_SIDO.strHyoka%d_%d', H.ID, H.KantenId - 1)
FROM S_GAKUSYU_HYOKA H, G;

WITH G(n) AS (VALUES (1), (2), (3), (4), (5), (6))
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, SubjectId, Gakunen, Sample, LinkItem)
SELECT printf('C%02d%02d%d%d000', S.ID, 0, 4, G.n), printf('C%02d%02d%d%d000', S.ID, 0, 0, 0), 200 + (S.ID - 1) * 30 + 24 + (G.n - 1),
       '{G}年 {S} 評定', 1, S.ID, G.n, '3', printf('D_SIDO.strHyotei_%d', S.ID)
FROM S_GAKUSYU_HYOTEI S, G;

-- 特別の教科 道徳・総合所見(学年ごとの所見)
WITH G(n) AS (VALUES (1), (2), (3), (4), (5), (6))
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, Gakunen, Sample, LinkItem)
          SELECT printf('D0000%d0001', n), 'D000000000', 600 + n, '{G}年 道徳',     0, n, '○○○○○○○○○○', 'D_SIDO.strDotoku' FROM G
UNION ALL SELECT printf('H0000%d0001', n), 'H000000000', 810 + n, '{G}年 総合所見', 0, n, '○○○○○○○○○○', 'D_SIDO.strSyoken' FROM G;

-- 外国語活動・特別活動・行動の記録。観点ごとの群の下に観点名と学年ごとの記録
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, KantenId, LinkItem)
          SELECT printf('E00%02d00000', KantenId), 'E000000000',                       610 + (KantenId - 1) * 8 + 1, '{K}',          2, KantenId, ''                        FROM S_GAIKOKUGO
UNION ALL SELECT printf('E00%02d00001', KantenId), printf('E00%02d00000', KantenId),   610 + (KantenId - 1) * 8 + 2, '{K}（観点名）', 2, KantenId, 'M_GAIKOKUGO.KantenNm'     FROM S_GAIKOKUGO
UNION ALL SELECT printf('F00%02d00000', KantenId), 'F000000000',                       680 + (KantenId - 1) * 8 + 1, '{K}',          3, KantenId, ''                        FROM S_TOKUBETUKATUDO
UNION ALL SELECT printf('F00%02d00001', KantenId), printf('F00%02d00000', KantenId),   680 + (KantenId - 1) * 8 + 2, '{K}（項目名）', 3, KantenId, 'M_TOKUBETUKATUDO.KantenNm' FROM S_TOKUBETUKATUDO
UNION ALL SELECT printf('K00%02d00000', KantenId), 'K000000000',                       720 + (KantenId - 1) * 8 + 1, '{K}',          4, KantenId, ''                        FROM S_KODOKIROKU
UNION ALL SELECT printf('K00%02d00001', KantenId), printf('K00%02d00000', KantenId),   720 + (KantenId - 1) * 8 + 2, '{K}（項目名）', 4, KantenId, 'M_KODOKIROKU.KantenNm'     FROM S_KODOKIROKU;

WITH G(n) AS (VALUES (1), (2), (3), (4), (5), (6))
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, KantenId, Gakunen, Sample, LinkItem)
          SELECT printf('E00%02d%d0002', KantenId, n), printf('E00%02d00000', KantenId), 610 + (KantenId - 1) * 8 + 2 + n, '{G}年 {K}', 2, KantenId, n, '○○○○○○○○○○', 'D_SIDO.strEkanten' || KantenId FROM S_GAIKOKUGO, G
UNION ALL SELECT printf('F00%02d%d0002', KantenId, n), printf('F00%02d00000', KantenId), 680 + (KantenId - 1) * 8 + 2 + n, '{G}年 {K}', 3, KantenId, n, '○',          'D_SIDO.strTokatu' || KantenId  FROM S_TOKUBETUKATUDO, G
UNION ALL SELECT printf('K00%02d%d0002', KantenId, n), printf('K00%02d00000', KantenId), 720 + (KantenId - 1) * 8 + 2 + n, '{G}年 {K}', 4, KantenId, n, '○',          'D_SIDO.strKoudou' || KantenId  FROM S_KODOKIROKU, G;

-- 特別活動の観点(年度ごとに M_KANRI.strTokatsu)
WITH G(n) AS (VALUES (1), (2), (3), (4), (5), (6))
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, Gakunen, Sample, LinkItem)
SELECT printf('F0000%d0003', n), 'F000000000', 712 + n, '{G}年 特別活動の観点', 0, n, '○○○○○○○○○○', 'M_KANRI.strTokatsu' FROM G;

-- 総合的な学習の時間・出欠の記録。学年ごとの群の下に各欄
WITH G(n) AS (VALUES (1), (2), (3), (4), (5), (6))
INSERT INTO S_LINKITEM (ID, ParentId, SortNo, DisplayName, DataType, Gakunen, Sample, LinkItem)
          SELECT printf('G0000%d0000', n), 'G000000000',             640 + (n - 1) * 5 + 1, '{G}年',                         0, n, '',           ''
                 FROM G
UNION ALL SELECT printf('G0000%d0001', n), printf('G0000%d0000', n), 640 + (n - 1) * 5 + 2, '{G}年 学習活動',                0, n, '○○○○○○', 'D_SIDO.strSgkatsudou'   FROM G
UNION ALL SELECT printf('G0000%d0002', n), printf('G0000%d0000', n), 640 + (n - 1) * 5 + 3, '{G}年 観点',                    0, n, '○○○○○○', 'D_SIDO.strSkanten'      FROM G
UNION ALL SELECT printf('G0000%d0003', n), printf('G0000%d0000', n), 640 + (n - 1) * 5 + 4, '{G}年 評価',                    0, n, '○○○○○○', 'D_SIDO.strShyouka'      FROM G
UNION ALL SELECT printf('T0000%d0000', n), 'T000000000',             820 + (n - 1) * 7 + 1, '{G}年',                         0, n, '',           ''                       FROM G
UNION ALL SELECT printf('T0000%d0001', n), printf('T0000%d0000', n), 820 + (n - 1) * 7 + 2, '{G}年 授業日数',                0, n, '200',        'D_SIDO.intJnichi'       FROM G
UNION ALL SELECT printf('T0000%d0002', n), printf('T0000%d0000', n), 820 + (n - 1) * 7 + 3, '{G}年 出席停止・忌引等の日数',  0, n, '0',          'D_SIDO.intKibiki'       FROM G
UNION ALL SELECT printf('T0000%d0003', n), printf('T0000%d0000', n), 820 + (n - 1) * 7 + 4, '{G}年 出席しなければならない日数', 0, n, '200',     'D_SIDO.intYouSyuseki'   FROM G
UNION ALL SELECT printf('T0000%d0004', n), printf('T0000%d0000', n), 820 + (n - 1) * 7 + 5, '{G}年 欠席日数',                0, n, '1',          'D_SIDO.intKessekiNisu'  FROM G
UNION ALL SELECT printf('T0000%d0005', n), printf('T0000%d0000', n), 820 + (n - 1) * 7 + 6, '{G}年 出席日数',                0, n, '199',        'D_SIDO.intSyusekiNisu'  FROM G
UNION ALL SELECT printf('T0000%d0006', n), printf('T0000%d0000', n), 820 + (n - 1) * 7 + 7, '{G}年 出欠の備考',              0, n, '',           'D_SIDO.strBikon'        FROM G;
