-- Sample data for tests and trial runs; load after RALBETRA/db/ralbetra.sql.
-- Suppliers (all pass the picker's (BLJG=0) and (DB=3)).
INSERT INTO suppliers (供商編號, 供商簡稱, 電話, 傳真, 聯絡人, 公司地址, 幣別, 稅率, bljg, db) VALUES
    ('S001', '华达五金', '0755-81234567', '0755-81234568', '陈先生', '深圳市宝安区福永街道1号', 'RMB', 13, 0, 3),
    ('S002', '永兴电镀', '0769-22345678', '0769-22345679', '刘小姐', '东莞市长安镇振安路8号', 'RMB', 3, 0, 3),
    ('S003', '精工塑胶', '020-83456789', '020-83456780', '黄先生', '广州市番禺区石基镇18号', 'USD', 0, 0, 3);

-- Parts: two share the key word 齿轮, so the part picker opens.
INSERT INTO products (料品編號, 料品名稱, 產品類型, easycode, lpgg, wx2, 體積單位, lpxh, wxsize, percents, zunit1, zuittr1) VALUES
    ('P-1001', '齿轮轴', 'Φ20×120', 'CLZ', '45#钢', '标准', '华达', 'GZ-20', '120mm', '本色', 'PCS', 1),
    ('P-1002', '齿轮盖', 'Φ60×8', 'CLG', 'ABS', '标准', '精工', 'GG-60', '60mm', '黑色', 'PCS', 1),
    ('P-2001', '固定支架', '80×40×3', 'GDZJ', 'SUS304', '折弯', '永兴', 'ZJ-80', '80mm', '银色', '件', 1);

-- Staff (the handler picker lists 在职 staff whose 部門 is not 'away'); sysbh 15 is USR01's.
INSERT INTO employees (sysbh, 員工編號, 部門, 員工姓名, 籍貫, 職務, 手機, zzzt) VALUES
    (1, 'E001', '管理部', '系统管理员', '广东', '经理', '13800000001', '在职'),
    (15, 'E015', '生产部', '张伟', '湖南', '跟单员', '13800000015', '在职'),
    (16, 'E016', '采购部', '李娜', '江西', '采购员', '13800000016', '在职'),
    (17, 'E017', 'away', '王强', '四川', '文员', '13800000017', '离职');
ALTER SEQUENCE employees_sysbh_seq RESTART WITH 100;

-- Purchase requests: R-001 and R-002 can be imported; R-003 is already ordered.
INSERT INTO tbcgrequst (sqdh, sqrq, lpbh, lpmc, lpgg, cz, ys, pp, dw, khlh, jgfs, sl, xdsl, jh, qrjg, lh) VALUES
    ('R-001', '2024-05-06', 'P-1001', '齿轮轴', 'Φ20×120', '45#钢', 'GZ-20', '120mm', 'PCS', '五金件', '车床', 100, 0, 0, 1, 1),
    ('R-002', '2024-05-06', 'P-2001', '固定支架', '80×40×3', 'SUS304', 'ZJ-80', '80mm', '件', '五金件', '电镀', 50, 0, 0, 1, 3),
    ('R-003', '2024-05-07', 'P-1002', '齿轮盖', 'Φ60×8', 'ABS', 'GG-60', '60mm', 'PCS', '塑胶件', '喷涂', 30, 30, 0, 1, 2);

-- Outsourcing plan: J-001 and J-002 are open; J-003 is fully ordered.
INSERT INTO tbwwplan (jhbh, jhdat, lpbh, lpmc, lpgg, cz, ys, pp, dw, khlh, jgfs, jhsl, cxsl, xdsl, mrp, shjg, lh) VALUES
    ('J-001', '2024-05-08', 'P-1002', '齿轮盖', 'Φ60×8', 'ABS', 'GG-60', '60mm', 'PCS', '塑胶件', '喷涂', 200, 0, 50, 0, 1, 2),
    ('J-002', '2024-05-08', 'P-1001', '齿轮轴', 'Φ20×120', '45#钢', 'GZ-20', '120mm', 'PCS', '五金件', '铣床', 80, 10, 0, 0, 1, 1),
    ('J-003', '2024-05-09', 'P-2001', '固定支架', '80×40×3', 'SUS304', 'ZJ-80', '80mm', '件', '五金件', '电镀', 40, 0, 40, 0, 1, 3);

-- A non-administrator in group 2, which is granted the order button (200070) only.
INSERT INTO tbsysuser (yhid, yhgh, yhnam, pwd, grpid, isusrtrt, isgrptrt, empid, istrant)
VALUES (2, 'USR01', '张伟', 'user', 2, 0, 1, 15, '0');
INSERT INTO tbsystrant (trtid, grpusrid, isgrp, modbh, show) VALUES (0, 2, 1, '200070', 1);
