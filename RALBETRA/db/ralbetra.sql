-- RALBETRA database (PostgreSQL 15): the tables, views, functions and configuration rows that
-- the program needs. Load into a fresh empty UTF8 database owned by role ralbetra:
--   psql -v ON_ERROR_STOP=1 -h 127.0.0.1 -U ralbetra -d ralbetra -f ralbetra.sql
-- Names are unquoted (they fold to lower case). Columns that the program compares with
-- leading-zero literals (event=0200070, empid=015, smsbh=042, bh=0..., FileID=017) are numbers.
SET client_min_messages = warning;

-- ---------------------------------------------------------------- T-SQL helpers
-- isnull(a, b): T-SQL's two-argument isnull.
CREATE FUNCTION isnull(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE AS 'SELECT coalesce($1, $2)';
-- getdate(): the current local date and time.
CREATE FUNCTION getdate() RETURNS timestamp
    LANGUAGE sql STABLE AS 'SELECT localtimestamp(3)';
CREATE SCHEMA dbo;

-- dbo.castMoney(amount): the amount in Chinese capital money figures (大写金额), rounded to fen.
-- 1234.5 -> 壹仟贰佰叁拾肆元伍角; 1005 -> 壹仟零伍元整; 100000.01 -> 壹拾万元零壹分;
-- 0.05 -> 伍分; 0 -> 零元整; -8 -> 负捌元整.
CREATE FUNCTION dbo.castMoney(amount numeric) RETURNS varchar
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    nums   CONSTANT text[] := ARRAY['零','壹','贰','叁','肆','伍','陆','柒','捌','玖'];
    units  CONSTANT text[] := ARRAY['','拾','佰','仟'];
    groups CONSTANT text[] := ARRAY['','万','亿','兆'];
    v      numeric;
    ip     text;      -- integer part as digits
    fen    int;       -- fraction in fen (0..99)
    res    text := '';
    d      int;
    p      int;       -- position from the right, 0-based
    zero   boolean := false;
    grpnz  boolean := false;
BEGIN
    IF amount IS NULL THEN RETURN ''; END IF;
    v := round(abs(amount), 2);
    ip := trunc(v)::text;
    fen := ((v - trunc(v)) * 100)::int;
    IF ip <> '0' THEN
        FOR i IN 1 .. length(ip) LOOP
            d := substr(ip, i, 1)::int;
            p := length(ip) - i;
            IF d = 0 THEN
                zero := true;
            ELSE
                IF zero THEN res := res || '零'; END IF;
                zero := false;
                grpnz := true;
                res := res || nums[d + 1] || units[p % 4 + 1];
            END IF;
            IF p % 4 = 0 THEN
                IF grpnz AND p > 0 THEN res := res || groups[p / 4 + 1]; END IF;
                grpnz := false;
            END IF;
        END LOOP;
        res := res || '元';
    END IF;
    IF fen = 0 THEN
        res := CASE WHEN res = '' THEN '零元整' ELSE res || '整' END;
    ELSE
        IF fen / 10 > 0 THEN
            res := res || nums[fen / 10 + 1] || '角';
        ELSIF res <> '' THEN
            res := res || '零';
        END IF;
        IF fen % 10 > 0 THEN res := res || nums[fen % 10 + 1] || '分'; END IF;
    END IF;
    IF amount < 0 AND res <> '零元整' THEN res := '负' || res; END IF;
    RETURN res;
END $$;

-- ---------------------------------------------------------------- system tables
-- TB: one row; the program selects expressions "from TB" (e.g. dbo.castMoney(...)).
CREATE TABLE tb (a integer);
INSERT INTO tb (a) VALUES (1);

-- Users. istrant '1' = administrator. Rights come from tbsystrant for the user (yhid, when
-- isusrtrt=1) or for the user's group (grpid, when isgrptrt=1).
CREATE TABLE tbsysuser (
    yhid     integer PRIMARY KEY,
    yhgh     varchar(20) NOT NULL UNIQUE,   -- user code, e.g. SYS01
    yhnam    varchar(50),
    pwd      varchar(50) DEFAULT '',
    grpid    integer DEFAULT 0,
    isusrtrt integer DEFAULT 0,
    isgrptrt integer DEFAULT 0,
    empid    integer DEFAULT 0,
    istrant  varchar(1) DEFAULT '0',
    memo     varchar(200)
);

-- Rights: isgrp=0 -> grpusrid is a user's yhid (trtid the user's grpid); isgrp=1 -> grpusrid is
-- a group id. modbh = the button's Tag (event code); show=1 grants it.
CREATE TABLE tbsystrant (
    itemid   serial PRIMARY KEY,
    trtid    integer DEFAULT 0,
    grpusrid integer,
    isgrp    integer DEFAULT 0,
    modbh    varchar(20),
    show     integer DEFAULT 1
);

-- Menu registrations: event code -> form name, with the module settings that ufrmMore reads
-- (select * from tbsysmenusub where event=<Tag>, keyed by upper-case column name).
CREATE TABLE tbsysmenusub (
    event          integer PRIMARY KEY,
    frmnam         varchar(50),
    menunam        varchar(50),
    masttab        varchar(50),
    mastkeystr     varchar(50),
    mastdat        varchar(50),
    orderpx        varchar(100),
    autobh         varchar(10),
    zd1 varchar(50), zd2 varchar(50), zd3 varchar(50), zd4 varchar(50), zd5 varchar(50),
    hj1_hjnam varchar(50), hj1_cznam_f varchar(50), hj1_insstafied varchar(50),
    hj1_kszt varchar(50), hj1_jszt varchar(50), hj1_pic varchar(50),
    hj2_hjnam varchar(50), hj2_cznam_f varchar(50), hj2_insstafied varchar(50),
    hj2_kszt varchar(50), hj2_jszt varchar(50), hj2_pic varchar(50),
    hj3_hjnam varchar(50), hj3_cznam_f varchar(50), hj3_insstafied varchar(50),
    hj3_kszt varchar(50), hj3_jszt varchar(50), hj3_pic varchar(50),
    detview        varchar(50),
    detkey         varchar(50)
);

-- Grid columns per module: typ 'T' text, 'C' combo, 'B' button; isshow/isedit 'T'/'F'.
CREATE TABLE tbsysgrid (
    itemid serial PRIMARY KEY,
    modh   varchar(20),
    grid   varchar(30),
    xh     integer,
    col    varchar(30),
    head   varchar(50),
    typ    char(1) DEFAULT 'T',
    kd     integer DEFAULT 80,
    isshow char(1) DEFAULT 'T',
    isedit char(1) DEFAULT 'F'
);

-- Import sources (ufrmShowsel): source view stab -> detail table dtab of module modh;
-- scol is the source column, dcol the detail column it fills, isfind 'T' = searched (text only).
CREATE TABLE tbsyssource (
    itemid serial PRIMARY KEY,
    stab   varchar(50),
    dtab   varchar(50),
    modh   varchar(20),
    xh     integer,
    scol   varchar(50),
    dcol   varchar(50),
    shead  varchar(50),
    kd     integer DEFAULT 80,
    isshow char(1) DEFAULT 'T',
    isfind char(1) DEFAULT 'F',
    avaid  char(1) DEFAULT 'T'
);

-- Type lists and system parameters: kind = list name (加工工序, 公司名称 ...), val = value.
CREATE TABLE tbsystyp (
    itemid serial PRIMARY KEY,
    kind   varchar(50) NOT NULL,
    bh     varchar(20),
    val    varchar(200),
    memo   varchar(200),
    val2   varchar(200),
    val3   varchar(200)
);

-- Messages. WSEL is T-SQL text run by spSMS; where its result equals WJG a log row is added.
CREATE TABLE tbsyssms (
    sysbh  bigint PRIMARY KEY,
    flag   integer DEFAULT 1,
    xtflag integer DEFAULT 0,
    sjflag integer DEFAULT 0,
    modh   varchar(20),
    title  varchar(200),
    strsql text,
    strgrp text,
    strord text,
    istxt  integer DEFAULT 0,
    isgb   integer DEFAULT 0,
    qtxt   text,          -- the message text
    htxt   text,
    wsel   text,
    wjg    varchar(50),
    jb     integer DEFAULT 0,
    hj     integer DEFAULT 0,
    dhcf   varchar(1)
);

-- One row per message delivered to an employee; unread while hj, isxtold, issjold are 0.
CREATE TABLE tbsyssmslog (
    itemid  bigserial PRIMARY KEY,
    empid   integer,
    smsbh   bigint,
    dat     varchar(10),  -- yyyy-MM-dd
    jb      integer DEFAULT 0,
    hj      integer DEFAULT 0,
    isxtold integer DEFAULT 0,
    issjold integer DEFAULT 0,
    rdat    varchar(20)   -- when it was read
);

-- spSMS(@sysbh, @empid, @str output): delivers the active messages (FLAG=1; only sysbh when it
-- is not 0) to employee empid. For each one its WSEL is run with #@EMPID# replaced by the id and
-- "@intOutput=" dropped (a plain select of the value); where the value equals WJG, an unread
-- tbsyssmslog row is added (EMPID, SMSBH, DAT today yyyy-MM-dd, JB). The returned value, the
-- number of rows added, is what the program's OleDb stand-in hands back in @str.
CREATE FUNCTION spsms(p_sysbh bigint, p_empid integer) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
    r   record;
    v   text;
    n   integer := 0;
BEGIN
    FOR r IN SELECT * FROM tbsyssms
             WHERE flag = 1 AND (coalesce(p_sysbh, 0) = 0 OR sysbh = p_sysbh) ORDER BY sysbh LOOP
        EXECUTE regexp_replace(replace(coalesce(r.wsel, ''), '#@EMPID#', coalesce(p_empid, 0)::text),
                               '@intOutput\s*=\s*', '', 'gi') INTO v;
        IF coalesce(v, '') = coalesce(r.wjg::text, '') THEN
            INSERT INTO tbsyssmslog (empid, smsbh, dat, jb, hj, isxtold, issjold)
            VALUES (coalesce(p_empid, 0), r.sysbh, to_char(now(), 'YYYY-MM-DD'), coalesce(r.jb, 0), 0, 0, 0);
            n := n + 1;
        END IF;
    END LOOP;
    RETURN n::varchar;
END $$;

-- ---------------------------------------------------------------- outsourced-processing orders
-- Master (加工订单). SHZT/QRZT are the approval and closing statuses, SHPIC/QRPIC their
-- signature flags; EXP '9' = closed.
CREATE TABLE tbwword (
    sysbh  bigint PRIMARY KEY,
    ddno   varchar(20),
    sqdh   varchar(20),
    ddrq   varchar(20),
    khbh   varchar(20),
    yzno   varchar(20),
    yznam  varchar(30),
    ydrq   varchar(20),
    memo   varchar(1000),
    qr     boolean DEFAULT false,
    khjc   varchar(50),
    khdh   varchar(50),
    khcz   varchar(50),
    khdz   varchar(100),
    khhm   bigint DEFAULT 0,
    llr    varchar(30),
    bb     varchar(10),
    cglb   varchar(30),
    crtgh  varchar(20),
    crtnam varchar(30),
    crtdat varchar(30),
    shgh   varchar(20),
    shnam  varchar(30),
    shdat  varchar(30),
    shzt   varchar(20) DEFAULT '未审核',
    shpic  boolean DEFAULT false,
    qrgh   varchar(20),
    qrnam  varchar(30),
    qrdat  varchar(50),
    qrzt   varchar(20) DEFAULT '未关闭',
    qrpic  boolean DEFAULT false,
    sl     numeric DEFAULT 0,         -- tax rate
    hj     numeric(19,4) DEFAULT 0,   -- total amount
    yqdat  varchar(20),
    exp    varchar(20) DEFAULT '0',
    finish boolean DEFAULT false
);
CREATE INDEX tbwword_ddno ON tbwword (ddno);


-- Order lines; BH = the master's SYSBH.
CREATE TABLE tbwwordet (
    itemid  bigserial PRIMARY KEY,
    bh      bigint,
    ddno    varchar(20),
    xc      smallint,
    lpbh    varchar(40),
    lpmc    varchar(50),
    lpgg    varchar(50),
    cz      varchar(50),
    ys      varchar(50),
    pp      varchar(50),
    khlh    varchar(50),
    jgfs    varchar(50),
    dw      varchar(10),
    dwrate  numeric(19,4) DEFAULT 1,
    sl      numeric(18,3) DEFAULT 0,
    flsl    numeric(18,3) DEFAULT 0,
    dj      numeric(19,4) DEFAULT 0,
    je      numeric(19,4) DEFAULT 0,
    slrate  numeric DEFAULT 0,
    yrkl    numeric(18,3) DEFAULT 0,
    rkrq    varchar(20),
    memo    varchar(100),
    lh      bigint DEFAULT 0,
    modh1   bigint, modh2 bigint, itxh1 bigint, itxh2 bigint,
    dat1    varchar(20), dat2 varchar(20),
    num1    double precision, num2 double precision,
    tcsl    numeric(19,4) DEFAULT 0,
    qxsl    numeric(19,4) DEFAULT 0,
    hdsl    numeric(19,4) DEFAULT 0,
    shsl    numeric(19,4) DEFAULT 0,
    jhsl    numeric(19,4) DEFAULT 0,
    jhdat   varchar(20),
    jhbh    varchar(20),
    jhkhid  bigint,
    jhkhnam varchar(30),
    jhkhjg  numeric(19,4),
    jhkhbb  varchar(10),
    exp1    bigint, exp2 numeric(19,4), exp3 varchar(10),
    t11 bigint DEFAULT 0, t12 bigint DEFAULT 0, t13 bigint DEFAULT 0, t14 bigint DEFAULT 0,
    t15 bigint DEFAULT 0, t16 bigint DEFAULT 0, t17 bigint DEFAULT 0, t18 bigint DEFAULT 0,
    t19 bigint DEFAULT 0,
    t21 varchar(200), t22 varchar(200), t23 varchar(200), t24 varchar(200), t25 varchar(200),
    t26 varchar(200), t27 varchar(200), t28 varchar(200), t29 varchar(200)
);
CREATE INDEX tbwwordet_bh ON tbwwordet (bh);

-- Materials sent out with an order (预定发料明细); BH = the master's SYSBH.
CREATE TABLE tbwwordmat (
    itemid bigserial PRIMARY KEY,
    bh     bigint,
    ddno   varchar(20),
    xc     smallint,
    lpbh   varchar(40),
    lpmc   varchar(50),
    lpgg   varchar(50),
    ys     varchar(50),
    pp     varchar(50),
    khlh   varchar(50),
    cz     varchar(50),
    dw     varchar(10),
    dwrate numeric(19,4) DEFAULT 1,
    dj     numeric(19,4) DEFAULT 0,
    sl     numeric(18,3) DEFAULT 0,
    je     numeric(19,4) DEFAULT 0,
    yrkl   numeric(18,3) DEFAULT 0,
    rkrq   varchar(20),
    memo   varchar(100),
    lh     bigint DEFAULT 0,
    modh1  bigint, modh2 bigint, itxh1 bigint, itxh2 bigint,
    dat1   varchar(20), dat2 varchar(20),
    num1   double precision, num2 double precision,
    tcsll  numeric(19,4) DEFAULT 0,
    tcslb  numeric(19,4) DEFAULT 0,
    hdsl   numeric(19,4) DEFAULT 0,
    jhbh   varchar(20),
    jhdat  varchar(20),
    exp1   varchar(10), exp2 varchar(10), exp3 varchar(10)
);

-- Attachments of orders and lines (FILEID = the T1n value / the upload button's Tag).
CREATE TABLE tbwwfile (
    fileid  integer PRIMARY KEY,
    filesn  varchar(260),
    files   bytea,
    uptime  varchar(20),
    expname varchar(20),
    itemid  bigint DEFAULT 0
);

-- The order lines with their order's header, for the browse page's detail view (rmvDetail).
CREATE VIEW vtbwwordet AS
SELECT m.ddno, m.ddrq, m.khjc, m.khbh, m.yznam, m.sqdh, m.shzt, m.qrzt, m.exp,
       d.itemid, d.bh, d.xc, d.lpbh, d.lpmc, d.lpgg, d.cz, d.ys, d.pp, d.khlh, d.jgfs, d.dw,
       d.dwrate, d.sl, d.flsl, d.dj, d.je, d.slrate, d.yrkl, d.rkrq, d.memo, d.lh,
       d.tcsl, d.qxsl, d.hdsl, d.shsl, d.jhsl, d.jhbh, d.jhdat,
       d.t11, d.t12, d.t13, d.t14, d.t15, d.t16, d.t17, d.t18, d.t19,
       d.t21, d.t22, d.t23, d.t24, d.t25, d.t26, d.t27, d.t28, d.t29
FROM tbwwordet d JOIN tbwword m ON m.sysbh = d.bh;

-- ---------------------------------------------------------------- master data
CREATE TABLE products (
    sysbh    bigserial PRIMARY KEY,
    料品編號 varchar(40) NOT NULL,
    料品名稱 varchar(100),
    產品類型 varchar(100),   -- specification
    easycode varchar(40),
    lpgg     varchar(50),    -- material
    wx2      varchar(50),    -- style
    體積單位 varchar(50),    -- brand
    lpxh     varchar(50),    -- model
    wxsize   varchar(50),
    percents varchar(50),    -- colour
    zunit1   varchar(10),
    zuittr1  numeric DEFAULT 1
);

CREATE TABLE suppliers (
    sysbh    bigserial PRIMARY KEY,
    供商編號 varchar(20) NOT NULL,
    供商簡稱 varchar(50),
    電話     varchar(50),
    傳真     varchar(50),
    聯絡人   varchar(30),
    公司地址 varchar(100),
    幣別     varchar(10),
    稅率     numeric DEFAULT 0,
    bljg     integer DEFAULT 0,   -- 0 = in use
    db       integer DEFAULT 3    -- 3 = outsourcing supplier
);

CREATE TABLE employees (
    sysbh    bigserial PRIMARY KEY,
    員工編號 varchar(20) NOT NULL,
    部門     varchar(30),
    員工姓名 varchar(30),
    籍貫     varchar(30),
    職務     varchar(30),
    手機     varchar(30),
    zzzt     varchar(10) DEFAULT '在职'
);

-- ---------------------------------------------------------------- import sources
-- Purchase requests for outsourcing. An open request: XDSL (ordered) 0, JH (closed) 0, QRJG
-- (confirmed) 1. The views add to XDSL the quantity of the saved order lines that came from the
-- row (their JHBH is its SQDH or JHBH, their LPBH its LPBH).
CREATE TABLE tbcgrequst (
    itemid bigserial PRIMARY KEY,
    sqdh   varchar(20),
    sqrq   varchar(20),
    lpbh   varchar(40),
    lpmc   varchar(50),
    lpgg   varchar(50),
    cz     varchar(50),
    ys     varchar(50),
    pp     varchar(50),
    dw     varchar(10),
    khlh   varchar(50),
    jgfs   varchar(50),
    sl     numeric(18,3) DEFAULT 0,
    xdsl   numeric(18,3) DEFAULT 0,
    jh     integer DEFAULT 0,
    qrjg   integer DEFAULT 0,
    memo   varchar(100),
    lh     bigint DEFAULT 0
);
CREATE VIEW vwwordered AS
SELECT jhbh, lpbh, sum(sl) AS sl FROM tbwwordet GROUP BY jhbh, lpbh;
CREATE VIEW vtbcgrequstW AS
SELECT r.itemid, r.sqdh, r.sqrq, r.lpbh, r.lpmc, r.lpgg, r.cz, r.ys, r.pp, r.dw, r.khlh, isnull(r.jgfs, '') AS jgfs,
       r.sl, isnull(r.xdsl, 0) + isnull(o.sl, 0) AS xdsl, r.jh, r.qrjg, r.memo, r.lh
FROM tbcgrequst r LEFT JOIN vwwordered o ON o.jhbh = r.sqdh AND o.lpbh = r.lpbh;

-- Outsourcing plan. Open: XDSL (ordered) < JHSL (planned) - CXSL (cancelled), MRP 0, SHJG
-- (approved) 1. SL = what is left to order.
CREATE TABLE tbwwplan (
    itemid bigserial PRIMARY KEY,
    jhbh   varchar(20),
    jhdat  varchar(20),
    lpbh   varchar(40),
    lpmc   varchar(50),
    lpgg   varchar(50),
    cz     varchar(50),
    ys     varchar(50),
    pp     varchar(50),
    dw     varchar(10),
    khlh   varchar(50),
    jgfs   varchar(50),
    jhsl   numeric(18,3) DEFAULT 0,
    cxsl   numeric(18,3) DEFAULT 0,
    xdsl   numeric(18,3) DEFAULT 0,
    mrp    integer DEFAULT 0,
    shjg   integer DEFAULT 0,
    memo   varchar(100),
    lh     bigint DEFAULT 0
);
CREATE VIEW vtbwwpland AS
SELECT p.itemid, p.jhbh, p.jhdat, p.lpbh, p.lpmc, p.lpgg, p.cz, p.ys, p.pp, p.dw, p.khlh, isnull(p.jgfs, '') AS jgfs,
       p.jhsl, p.cxsl, isnull(p.xdsl, 0) + isnull(o.sl, 0) AS xdsl,
       isnull(p.jhsl, 0) - isnull(p.cxsl, 0) - isnull(p.xdsl, 0) - isnull(o.sl, 0) AS sl,
       p.mrp, p.shjg, p.memo, p.lh
FROM tbwwplan p LEFT JOIN vwwordered o ON o.jhbh = p.jhbh AND o.lpbh = p.lpbh;

-- ---------------------------------------------------------------- configuration rows
INSERT INTO tbsysuser (yhid, yhgh, yhnam, pwd, grpid, isusrtrt, isgrptrt, empid, istrant)
VALUES (1, 'SYS01', '系统管理员', 'admin', 1, 1, 1, 1, '1');

INSERT INTO tbsysmenusub (event, frmnam, menunam, masttab, mastkeystr, mastdat, orderpx, autobh,
    zd1, zd2, zd3, zd4, zd5,
    hj1_hjnam, hj1_cznam_f, hj1_insstafied, hj1_kszt, hj1_jszt, hj1_pic,
    hj2_hjnam, hj2_cznam_f, hj2_insstafied, hj2_kszt, hj2_jszt, hj2_pic,
    detview, detkey)
VALUES (200070, 'ufrmwwOrder', '加工订单', 'TBWWORD', 'DDNO', 'DDRQ', 'DDNO desc', '1',
    'DDNO', 'KHJC', 'KHBH', 'YZNAM', 'SQDH',
    '审核', '反审核', 'SHZT', '未审核', '已审核', 'SHPIC',
    '此单关闭', '反关闭', 'QRZT', '未关闭', '已关闭', 'QRPIC',
    'vtbwwordet', 'BH');

-- Grid columns of the order form (modh 200070).
CREATE TEMP TABLE gridcols (xh integer, col varchar(30), head varchar(50), typ char(1),
    kd integer, isshow char(1), isedit char(1));
INSERT INTO gridcols VALUES
    (1, 'XC', '行号', 'T', 40, 'T', 'F'),
    (2, 'LPBH', '零件图号', 'T', 100, 'T', 'F'),
    (3, 'LPMC', '零件名称', 'T', 120, 'T', 'F'),
    (4, 'LPGG', '零件规格', 'T', 100, 'T', 'F'),
    (5, 'CZ', '零件材质', 'T', 80, 'T', 'F'),
    (6, 'YS', '零件型号', 'T', 80, 'T', 'F'),
    (7, 'PP', '零件尺寸', 'T', 80, 'T', 'F'),
    (8, 'KHLH', '零件分类', 'C', 90, 'T', 'T'),
    (9, 'JGFS', '加工工序', 'C', 90, 'T', 'T'),
    (10, 'DW', '单位', 'T', 50, 'T', 'F'),
    (11, 'SL', '加工数量', 'T', 80, 'T', 'T'),
    (12, 'DJ', '加工单价', 'T', 80, 'T', 'T'),
    (13, 'JE', '金额', 'T', 90, 'T', 'T'),
    (14, 'SLRATE', '税率', 'T', 50, 'T', 'F'),
    (15, 'FLSL', '发料套数', 'T', 70, 'T', 'F'),
    (16, 'YRKL', '已交良品', 'T', 70, 'T', 'F'),
    (17, 'QXSL', '取消数量', 'T', 70, 'T', 'F'),
    (18, 'JHBH', '计划单号', 'T', 90, 'T', 'F'),
    (19, 'MEMO', '备注', 'T', 120, 'T', 'F');
INSERT INTO gridcols
    SELECT 19 + i, 'T2' || i, '附件' || i, 'B', 80, 'T', 'F' FROM generate_series(1, 9) i;
INSERT INTO gridcols
    SELECT 28 + i, 'T1' || i, '附件编号' || i, 'T', 40, 'F', 'F' FROM generate_series(1, 9) i;
INSERT INTO tbsysgrid (modh, grid, xh, col, head, typ, kd, isshow, isedit)
    SELECT '200070', 'dgvMain', xh, col, head, typ, kd, isshow, isedit FROM gridcols;
INSERT INTO tbsysgrid (modh, grid, xh, col, head, typ, kd, isshow, isedit)
    SELECT '200070', 'rmvDetail', xh + 3, col, head, typ, kd, isshow, isedit FROM gridcols;
INSERT INTO tbsysgrid (modh, grid, xh, col, head, typ, kd, isshow, isedit) VALUES
    ('200070', 'rmvDetail', 1, 'DDNO', '订单号', 'T', 100, 'T', 'F'),
    ('200070', 'rmvDetail', 2, 'DDRQ', '下单日期', 'T', 80, 'T', 'F'),
    ('200070', 'rmvDetail', 3, 'KHJC', '外协厂商', 'T', 100, 'T', 'F'),
    ('200070', 'dgvView', 1, 'DDNO', '订单号', 'T', 100, 'T', 'F'),
    ('200070', 'dgvView', 2, 'DDRQ', '下单日期', 'T', 80, 'T', 'F'),
    ('200070', 'dgvView', 3, 'KHBH', '厂商编号', 'T', 80, 'T', 'F'),
    ('200070', 'dgvView', 4, 'KHJC', '外协厂商', 'T', 100, 'T', 'F'),
    ('200070', 'dgvView', 5, 'CGLB', '加工类别', 'T', 80, 'T', 'F'),
    ('200070', 'dgvView', 6, 'YDRQ', '预达日期', 'T', 80, 'T', 'F'),
    ('200070', 'dgvView', 7, 'YQDAT', '要求交期', 'T', 80, 'T', 'F'),
    ('200070', 'dgvView', 8, 'YZNAM', '经办人', 'T', 70, 'T', 'F'),
    ('200070', 'dgvView', 9, 'SQDH', '申请单号', 'T', 90, 'T', 'F'),
    ('200070', 'dgvView', 10, 'BB', '币别', 'T', 50, 'T', 'F'),
    ('200070', 'dgvView', 11, 'HJ', '金额合计', 'T', 90, 'T', 'F'),
    ('200070', 'dgvView', 12, 'SHZT', '审核状态', 'T', 70, 'T', 'F'),
    ('200070', 'dgvView', 13, 'QRZT', '关闭状态', 'T', 70, 'T', 'F'),
    ('200070', 'dgvView', 14, 'CRTNAM', '创建用户', 'T', 70, 'T', 'F'),
    ('200070', 'dgvView', 15, 'CRTDAT', '创建日期', 'T', 130, 'T', 'F'),
    ('200070', 'dgvView', 16, 'SYSBH', '系统编号', 'T', 60, 'F', 'F'),
    ('200070', 'dgv3', 1, 'A', '完工记录', 'T', 100, 'T', 'F');
DROP TABLE gridcols;

-- Import sources of the order form: both views feed the order lines (D1).
INSERT INTO tbsyssource (stab, dtab, modh, xh, scol, dcol, shead, kd, isshow, isfind) VALUES
    ('vtbcgrequstW', 'D1', '200070', 1, 'SQDH', 'JHBH', '申请单号', 90, 'T', 'T'),
    ('vtbcgrequstW', 'D1', '200070', 2, 'LPBH', 'LPBH', '零件图号', 100, 'T', 'T'),
    ('vtbcgrequstW', 'D1', '200070', 3, 'LPMC', 'LPMC', '零件名称', 120, 'T', 'T'),
    ('vtbcgrequstW', 'D1', '200070', 4, 'LPGG', 'LPGG', '零件规格', 100, 'T', 'T'),
    ('vtbcgrequstW', 'D1', '200070', 5, 'CZ', 'CZ', '零件材质', 80, 'T', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 6, 'YS', 'YS', '零件型号', 80, 'T', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 7, 'PP', 'PP', '零件尺寸', 80, 'T', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 8, 'DW', 'DW', '单位', 50, 'T', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 9, 'KHLH', 'KHLH', '零件分类', 80, 'T', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 10, 'JGFS', 'JGFS', '加工工序', 80, 'T', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 11, 'SL', 'SL', '申请数量', 70, 'T', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 12, 'SL', 'FLSL', '发料套数', 70, 'F', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 13, 'SQRQ', 'JHDAT', '申请日期', 80, 'T', 'F'),
    ('vtbcgrequstW', 'D1', '200070', 14, 'LH', 'LH', '料品序号', 50, 'F', 'F'),
    ('vtbwwpland', 'D1', '200070', 1, 'JHBH', 'JHBH', '计划单号', 90, 'T', 'T'),
    ('vtbwwpland', 'D1', '200070', 2, 'LPBH', 'LPBH', '零件图号', 100, 'T', 'T'),
    ('vtbwwpland', 'D1', '200070', 3, 'LPMC', 'LPMC', '零件名称', 120, 'T', 'T'),
    ('vtbwwpland', 'D1', '200070', 4, 'LPGG', 'LPGG', '零件规格', 100, 'T', 'T'),
    ('vtbwwpland', 'D1', '200070', 5, 'CZ', 'CZ', '零件材质', 80, 'T', 'F'),
    ('vtbwwpland', 'D1', '200070', 6, 'YS', 'YS', '零件型号', 80, 'T', 'F'),
    ('vtbwwpland', 'D1', '200070', 7, 'PP', 'PP', '零件尺寸', 80, 'T', 'F'),
    ('vtbwwpland', 'D1', '200070', 8, 'DW', 'DW', '单位', 50, 'T', 'F'),
    ('vtbwwpland', 'D1', '200070', 9, 'KHLH', 'KHLH', '零件分类', 80, 'T', 'F'),
    ('vtbwwpland', 'D1', '200070', 10, 'JGFS', 'JGFS', '加工工序', 80, 'T', 'F'),
    ('vtbwwpland', 'D1', '200070', 11, 'SL', 'SL', '待下单量', 70, 'T', 'F'),
    ('vtbwwpland', 'D1', '200070', 12, 'SL', 'FLSL', '发料套数', 70, 'F', 'F'),
    ('vtbwwpland', 'D1', '200070', 13, 'JHDAT', 'JHDAT', '计划日期', 80, 'T', 'F'),
    ('vtbwwpland', 'D1', '200070', 14, 'LH', 'LH', '料品序号', 50, 'F', 'F');

-- Type lists and system parameters.
INSERT INTO tbsystyp (kind, bh, val, memo) VALUES
    ('加工订单类别', 'AE001', '常规加工', ''),
    ('加工订单类别', 'AE002', '紧急加工', ''),
    ('加工订单类别', 'AE003', '返工加工', ''),
    ('加工工序', 'BC001', '车床', ''),
    ('加工工序', 'BC002', '铣床', ''),
    ('加工工序', 'BC003', '电镀', ''),
    ('加工工序', 'BC004', '喷涂', ''),
    ('计量单位', '21001', 'PCS', ''),
    ('计量单位', '21002', '套', ''),
    ('计量单位', '21003', '件', ''),
    ('计量单位', '21004', 'KG', ''),
    ('零件种类', 'BD001', '五金件', ''),
    ('零件种类', 'BD002', '塑胶件', ''),
    ('零件种类', 'BD003', '电子件', ''),
    ('公司名称', 'CS001', '', ''),
    ('公司电话', 'CS002', '', ''),
    ('公司传真', 'CS003', '', ''),
    ('公司地址', 'CS004', '', ''),
    ('委外价格', 'CS005', '', '');
