-- Reference rows the application assumes, one company/branch and the first administrator
-- (user 0, login "admin", password "admin", stored as md5 hex like the users screen writes it).
-- Re-applied by DB.fun.upgrade_db(): every insert is ON CONFLICT DO NOTHING.
SET client_min_messages = warning;

INSERT INTO privileges(id, name) VALUES (1, 'عرض'), (2, 'إضافة'), (3, 'تعديل'), (4, 'حذف') ON CONFLICT DO NOTHING;
INSERT INTO page_group(id, name) VALUES (1, 'الحسابات'), (2, 'المبيعات والمشتريات'), (3, 'المخازن'), (4, 'التقارير'), (5, 'الإعدادات')
ON CONFLICT DO NOTHING;
INSERT INTO pages(id, name, p_g_id) VALUES
 (1, 'شجرة الحسابات', 1), (2, 'سندات القبض والصرف', 1), (3, 'قيود اليومية', 1), (4, 'القيود الافتتاحية', 1),
 (5, 'تقارير الحسابات', 4), (6, 'التحويلات المخزنية', 3), (7, 'التسويات المخزنية', 3), (8, 'الجرد', 3),
 (9, 'الأصناف', 3), (10, 'أسعار الأصناف', 3), (11, 'الوحدات', 3), (12, 'وحدات الأصناف', 3), (13, 'عروض الأسعار', 2),
 (14, 'العملات', 5), (15, 'فواتير المبيعات', 2), (16, 'فواتير المشتريات', 2), (17, 'كشف حساب', 4),
 (18, 'حركة صنف', 4), (19, 'ميزان المراجعة', 4), (20, 'قائمة الدخل', 4), (21, 'الميزانية', 4), (22, 'المستخدمون', 5),
 (23, 'النسخ الاحتياطي والإعدادات', 5), (25, 'تقارير أخرى', 4), (26, 'الإنتاج', 3), (27, 'مراكز التكلفة', 1),
 (28, 'صرف مخزني', 3), (29, 'استلام مخزني', 3), (30, 'عروض الأسعار 2', 2), (31, 'الحسابات', 1),
 (32, 'تقارير مراكز التكلفة', 4), (33, 'التصميم', 3), (34, 'التصنيع', 3), (35, 'الفروع والمخازن', 5)
ON CONFLICT DO NOTHING;
INSERT INTO page_privilege(page_id, priv_id) SELECT p.id, v.id FROM pages p CROSS JOIN privileges v ON CONFLICT DO NOTHING;

INSERT INTO roles(id, name) VALUES (0, 'مدير النظام') ON CONFLICT DO NOTHING;
INSERT INTO role_privilege(role_id, page_priv_id)
SELECT 0, pp.id FROM page_privilege pp
WHERE NOT EXISTS (SELECT 1 FROM role_privilege rp WHERE rp.role_id = 0 AND rp.page_priv_id = pp.id);

INSERT INTO companies(id, name, address, gsm, param1, param2, tax_no) VALUES (1, 'الشركة', '', '', '', '', '') ON CONFLICT DO NOTHING;
INSERT INTO branches(id, name, address, gsm, is_active, comp_id) VALUES (1, 'الفرع الرئيسي', '', '', 1, 1) ON CONFLICT DO NOTHING;
INSERT INTO users(id, name, username, pw, is_active, role_id, br_id, all_br, admin_br)
VALUES (0, 'مدير النظام', 'admin', md5('admin'), 1, 0, 1, 1, 1) ON CONFLICT DO NOTHING;

INSERT INTO currency(id, name, code_name, fils_name, curr_type) VALUES (0, 'العملة المحلية', 'LCY', 'فلس', 0) ON CONFLICT DO NOTHING;

INSERT INTO sys_conf(id, value_) VALUES
 (1, '-3'), (7, '1'), (8, ''), (9, ''), (10, '0'), (11, ''), (12, ''), (13, '0'), (14, '1'), (15, '0'), (16, '1'),
 (17, '1'), (18, '0'), (19, '0'), (20, '0'), (21, '0'), (22, ''), (23, 'purple'), (24, '-20'), (25, '0')
ON CONFLICT DO NOTHING;

-- chart of accounts roots (codes: 1 assets, 2 liabilities, 3 expenses, 4 revenues)
INSERT INTO account_tree(id, name, parent_id) VALUES
 (1, 'الأصول', NULL), (2, 'الخصوم', NULL), (3, 'المصروفات', NULL), (4, 'الإيرادات', NULL),
 (11, 'الأصول الثابتة', 1), (12, 'الأصول المتداولة', 1), (21, 'رأس المال', 2), (22, 'الخصوم المتداولة', 2),
 (23, 'الأرباح والخسائر', 2), (121, 'الصناديق', 12), (122, 'البنوك', 12), (123, 'العملاء', 12),
 (221, 'الموردون', 22), (211, 'رأس المال', 21), (31, 'تكلفة المبيعات', 3), (41, 'المبيعات', 4)
ON CONFLICT DO NOTHING;
INSERT INTO customers(id, name, acc_p_id, acc_no, comp_id) VALUES
 (-3, 'الصندوق', 121, 121001, 1), (-20, 'البنك', 122, 122001, 1), (-24, 'تكلفة البضاعة المباعة', 31, 31001, 1),
 (-14, 'الأرباح والخسائر', 23, 23001, 1)
ON CONFLICT DO NOTHING;

INSERT INTO bill_type(id, name) VALUES (0, '-'), (1, 'نقدي'), (2, 'آجل') ON CONFLICT DO NOTHING;
INSERT INTO tran_type(id, name) VALUES
 (-3, 'سند'), (-2, 'قيد يومية'), (-1, 'قيد افتتاحي'), (0, 'رصيد افتتاحي'), (1, 'فاتورة مبيعات'), (2, 'فاتورة مشتريات'),
 (3, 'تحويل مخزني'), (31, 'تحويل مخزني'), (4, 'تسوية مخزنية'), (5, 'سند قبض'), (6, 'سند صرف'), (7, 'جرد'),
 (8, 'عرض سعر'), (9, 'طلب شراء'), (11, 'صرف مخزني'), (21, 'استلام مخزني'), (41, 'تصميم'), (42, 'أمر إنتاج'),
 (211, 'فاتورة تصنيع')
ON CONFLICT DO NOTHING;
INSERT INTO adj_type(id, name) VALUES (1, 'تالف'), (2, 'زيادة'), (3, 'عجز'), (4, 'إرجاع') ON CONFLICT DO NOTHING;
INSERT INTO pr_status(id, name) VALUES (0, 'جديد'), (1, 'قيد التنفيذ'), (2, 'منتهي جزئيا'), (3, 'منتهي') ON CONFLICT DO NOTHING;
INSERT INTO pay_type(id, name) VALUES (0, 'نقدا'), (1, 'شيك') ON CONFLICT DO NOTHING;
INSERT INTO discount_type(id, name) VALUES (0, 'نسبة'), (1, 'مبلغ') ON CONFLICT DO NOTHING;
INSERT INTO tax_type(id, name) VALUES (0, 'بدون'), (1, 'مضافة'), (-1, 'مخصومة') ON CONFLICT DO NOTHING;
INSERT INTO tax(id, name, tax_type_id, per, is_active, is_default) VALUES (0, 'بدون ضريبة', 0, 0, 1, 1) ON CONFLICT DO NOTHING;
INSERT INTO units(id, name, code) VALUES (1, 'حبة', 'PCE') ON CONFLICT DO NOTHING;
INSERT INTO item_type(id, name, comp_id) VALUES (1, 'عام', 1) ON CONFLICT DO NOTHING;
-- the root cost centre: the cost-centre grid asks every centre for its parent
INSERT INTO cc_account_tree(id, name, parent_id, comp_id) VALUES (1, 'مراكز التكلفة', NULL, 1) ON CONFLICT DO NOTHING;

-- serial counters past the seeded ids
SELECT setval(pg_get_serial_sequence('companies', 'id'), max(id)) FROM companies HAVING max(id) > 0;
SELECT setval(pg_get_serial_sequence('branches', 'id'), max(id)) FROM branches HAVING max(id) > 0;
SELECT setval(pg_get_serial_sequence('currency', 'id'), max(id)) FROM currency HAVING max(id) > 0;
SELECT setval(pg_get_serial_sequence('tax', 'id'), max(id)) FROM tax HAVING max(id) > 0;
SELECT setval(pg_get_serial_sequence('units', 'id'), max(id)) FROM units HAVING max(id) > 0;
SELECT setval(pg_get_serial_sequence('item_type', 'id'), max(id)) FROM item_type HAVING max(id) > 0;
SELECT setval(pg_get_serial_sequence('roles', 'id'), max(id)) FROM roles HAVING max(id) > 0;
SELECT setval(pg_get_serial_sequence('users', 'id'), max(id)) FROM users HAVING max(id) > 0;
