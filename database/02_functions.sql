-- Stored functions called from the application's SQL (PostgreSQL 15).
-- Report dates arrive as text, '%' (or empty/NULL) meaning no bound. In this ledger "in" = +1 is a
-- debit and -1 a credit; as in the screens, "cr" columns hold debits and "db" columns credits.
SET client_min_messages = warning;

-- '%'/''/NULL -> NULL, else the date
CREATE OR REPLACE FUNCTION date_bound(p text) RETURNS date LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN p IS NULL OR trim(p) IN ('', '%') THEN NULL ELSE p::date END $$;

-- May user p_user see/change a row owned by p_owner? (owner, user 0, admin role, branch admin)
CREATE OR REPLACE FUNCTION check_user(p_owner integer, p_user integer) RETURNS boolean LANGUAGE sql STABLE AS $$
  SELECT p_owner IS NULL OR p_owner = p_user OR p_user = 0
      OR EXISTS (SELECT 1 FROM users u WHERE u.id = p_user AND (u.role_id = 0 OR u.admin_br = 1)) $$;

-- next account number under a tree node
CREATE OR REPLACE FUNCTION get_acc_no(p_acc_p_id bigint, p_comp_id integer) RETURNS bigint LANGUAGE sql STABLE AS $$
  SELECT COALESCE(max(acc_no), p_acc_p_id * 1000) + 1 FROM customers WHERE acc_p_id = p_acc_p_id AND comp_id = p_comp_id $$;

-- discount of a line: type 0 = percent of the line amount, otherwise the amount itself
CREATE OR REPLACE FUNCTION get_disc_value(p_type integer, p_val numeric, p_base numeric) RETURNS numeric
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN p_type = 0 THEN COALESCE(p_base, 0) * COALESCE(p_val, 0) / 100 ELSE COALESCE(p_val, 0) END $$;

-- tax of a line amount
CREATE OR REPLACE FUNCTION get_tax_value(p_tax_id integer, p_amount numeric) RETURNS numeric LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT COALESCE(per, 0) FROM tax WHERE id = p_tax_id), 0) * COALESCE(p_amount, 0) / 100 $$;

-- price per base unit of a price given for the unit named p_unit
CREATE OR REPLACE FUNCTION get_item_base_price(p_item_id integer, p_unit text, p_price numeric) RETURNS numeric
LANGUAGE sql STABLE AS $$
  SELECT COALESCE(p_price, 0) / COALESCE((SELECT NULLIF(ui.u_val, 0) FROM unit_item ui JOIN units u ON u.id = ui.unit_id
                                          WHERE ui.item_id = p_item_id AND u.name = p_unit LIMIT 1), 1) $$;

-- record a new sale price of an item/unit/currency (current price + history)
CREATE OR REPLACE FUNCTION update_item_price(p_item_id integer, p_unit text, p_curr_id integer, p_price numeric)
RETURNS integer LANGUAGE plpgsql AS $$
DECLARE v_unit integer := (SELECT id FROM units WHERE name = p_unit LIMIT 1);
BEGIN
  UPDATE item_price SET sls_u_price = p_price, date_ = current_date
   WHERE item_id = p_item_id AND unit_id IS NOT DISTINCT FROM v_unit AND curr_id IS NOT DISTINCT FROM p_curr_id;
  IF NOT FOUND THEN
    INSERT INTO item_price(item_id, unit_id, sls_u_price, date_, curr_id) VALUES (p_item_id, v_unit, p_price, current_date, p_curr_id);
  END IF;
  INSERT INTO item_price_history(item_id, unit_id, sls_u_price, date_, curr_id) VALUES (p_item_id, v_unit, p_price, current_date, p_curr_id);
  RETURN 1;
END $$;

-- 1 when the role holds privilege p_priv_id on page p_page_id
CREATE OR REPLACE FUNCTION get_page_priv(p_page_id integer, p_priv_id integer, p_role_id integer) RETURNS integer
LANGUAGE sql STABLE AS $$
  SELECT CASE WHEN EXISTS (SELECT 1 FROM page_privilege pp JOIN role_privilege rp ON rp.page_priv_id = pp.id
                           WHERE pp.page_id = p_page_id AND pp.priv_id = p_priv_id AND rp.role_id = p_role_id)
         THEN 1 ELSE 0 END $$;

-- a number without trailing zeros
CREATE OR REPLACE FUNCTION trim_zero(p numeric) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT trim_scale(p)::text $$;

-- Stock movements: one row per bill line and branch, qty in base units signed (+ in, - out);
-- 0 opening, 2 purchase, 21 receive, 211 manufacturing = in; 1 sale, 11 issue = out (returns reversed);
-- 4 adjustment in for adj_type 2/4; 3/31 transfer out of br_id into to_br_id.
CREATE OR REPLACE FUNCTION item_moves(p_comp_id integer)
RETURNS TABLE (item_id integer, br_id integer, date_ date, e_date date, bill_id integer, tr_type integer,
               qty numeric, cost numeric)
LANGUAGE sql STABLE AS $$
  SELECT l.item_id, m.br_id, b.date_, l.e_date, b.id, b.tr_type,
         m.sgn * COALESCE(l.qty_pr, l.qty, 0) * COALESCE(NULLIF(l.u_val, 0), 1),
         COALESCE(NULLIF(l.cost_price, 0), l.sls_u_price, 0)
  FROM bills b
  JOIN bill_transactions l ON l.bill_id = b.id
  CROSS JOIN LATERAL (
    SELECT b.br_id, CASE WHEN b.tr_type IN (3, 31) THEN -1
                         WHEN b.tr_type = 4 THEN CASE WHEN b.adj_id IN (2, 4) THEN 1 ELSE -1 END
                         WHEN b.tr_type IN (1, 11) THEN CASE WHEN b.is_back = 1 THEN 1 ELSE -1 END
                         ELSE CASE WHEN b.is_back = 1 THEN -1 ELSE 1 END END
    UNION ALL SELECT b.to_br_id, 1 WHERE b.tr_type IN (3, 31) AND b.to_br_id IS NOT NULL) m(br_id, sgn)
  WHERE b.comp_id = p_comp_id $$;

-- Items by branch between two dates: f2/f7 in qty/value, f4/f9 out qty/value, f3 opening qty,
-- f5 available qty, f6 average unit cost, f8 balance value, f10 base unit; _id branch name, f1 item name.
-- Values from items_cost_calc (the item movement report): each row's change of the running value n_t,
-- so that opening value + in value - out value = balance value.
CREATE OR REPLACE FUNCTION get_items_det(p_comp_id integer, p_f_date text, p_t_date text)
RETURNS TABLE (id integer, br_id integer, _id text, f1 text, f2 numeric, f3 numeric, f4 numeric, f5 numeric,
               f6 numeric, f7 numeric, f8 numeric, f9 numeric, f10 text)
LANGUAGE sql STABLE AS $$
  WITH m AS (SELECT * FROM item_moves(p_comp_id) WHERE date_bound(p_t_date) IS NULL OR date_ <= date_bound(p_t_date)),
  k AS (SELECT k.*, k.n_t - COALESCE(lag(k.n_t) OVER (PARTITION BY k.item_id, k.br_id ORDER BY k.rowid), 0) AS dv,
               (date_bound(p_f_date) IS NULL OR k.date_ >= date_bound(p_f_date)) AS p
          FROM items_cost_calc k WHERE date_bound(p_t_date) IS NULL OR k.date_ <= date_bound(p_t_date)),
  c AS (SELECT k.item_id, k.br_id, (array_agg(k.n_u ORDER BY k.rowid DESC))[1] AS u_cost,
               (array_agg(k.n_t ORDER BY k.rowid DESC))[1] AS vb,
               sum(CASE WHEN k.p AND k.i_q > 0 THEN k.dv ELSE 0 END) AS vi,
               sum(CASE WHEN k.p AND k.o_q > 0 THEN -k.dv ELSE 0 END) AS vo
          FROM k GROUP BY k.item_id, k.br_id),
  s AS (SELECT m.item_id, m.br_id,
          sum(CASE WHEN date_bound(p_f_date) IS NOT NULL AND m.date_ < date_bound(p_f_date) THEN m.qty ELSE 0 END) AS q0,
          sum(CASE WHEN (date_bound(p_f_date) IS NULL OR m.date_ >= date_bound(p_f_date)) AND m.qty > 0 THEN m.qty ELSE 0 END) AS qi,
          sum(CASE WHEN (date_bound(p_f_date) IS NULL OR m.date_ >= date_bound(p_f_date)) AND m.qty < 0 THEN -m.qty ELSE 0 END) AS qo
        FROM m GROUP BY m.item_id, m.br_id)
  SELECT i.id, s.br_id, br.name, i.name, s.qi, s.q0, s.qo, s.q0 + s.qi - s.qo, COALESCE(c.u_cost, 0), COALESCE(c.vi, 0),
         COALESCE(c.vb, 0), COALESCE(c.vo, 0), u.name
  FROM s JOIN items i ON i.id = s.item_id
  LEFT JOIN branches br ON br.id = s.br_id
  LEFT JOIN units u ON u.id = i.unit_id
  LEFT JOIN c ON c.item_id = s.item_id AND c.br_id = s.br_id
  ORDER BY br.name, i.name $$;

-- the same by expiry date: f11 expiry date (text), f2 in, f4 out, f5 available; id and br_id for the
-- drill-down to report 13
DROP FUNCTION IF EXISTS get_items_det_e_date(integer, text, text);
CREATE OR REPLACE FUNCTION get_items_det_e_date(p_comp_id integer, p_f_date text, p_t_date text)
RETURNS TABLE (_id text, f1 text, f2 numeric, f4 numeric, f5 numeric, f10 text, f11 text, id integer, br_id integer)
LANGUAGE sql STABLE AS $$
  SELECT br.name, i.name,
         sum(CASE WHEN m.qty > 0 AND (date_bound(p_f_date) IS NULL OR m.date_ >= date_bound(p_f_date)) THEN m.qty ELSE 0 END),
         sum(CASE WHEN m.qty < 0 AND (date_bound(p_f_date) IS NULL OR m.date_ >= date_bound(p_f_date)) THEN -m.qty ELSE 0 END),
         sum(m.qty), u.name, COALESCE(m.e_date::text, ''), i.id, m.br_id
  FROM item_moves(p_comp_id) m JOIN items i ON i.id = m.item_id
  LEFT JOIN branches br ON br.id = m.br_id
  LEFT JOIN units u ON u.id = i.unit_id
  WHERE date_bound(p_t_date) IS NULL OR m.date_ <= date_bound(p_t_date)
  GROUP BY br.name, i.name, u.name, m.e_date, i.id, m.br_id
  ORDER BY 1, 2, 7 $$;

-- stock value at a date (all branches)
CREATE OR REPLACE FUNCTION get_items_cost_total(p_t_date text, p_comp_id integer) RETURNS numeric LANGUAGE sql STABLE AS $$
  SELECT COALESCE(sum(f8), 0) FROM get_items_det(p_comp_id, '%', p_t_date) $$;

-- Available quantity of an item by branch and expiry date, leaving out the lines of the bill being
-- edited (p_bill_id of type p_tr_type) and taking the current session's scratch lines off.
-- item_name holds the item id. Without p_show_all only rows with a positive quantity.
-- p_item_id = 0 means every item of the branch's company (bill_edit and the stock editors ask for all
-- items of a store at once: update_item_qty_balance(.., 0, ..)).
-- ($3 is p_br_id: inside the branches query the name would read the column branches.p_br_id.)
CREATE OR REPLACE FUNCTION get_item_qty_e_date(p_bill_id integer, p_item_id integer, p_br_id integer, p_tr_type integer,
  p_is_back boolean, p_show_all boolean, p_user_id integer, p_session_id text)
RETURNS TABLE (br_id integer, item_name integer, item_qty numeric, item_date date)
LANGUAGE sql STABLE AS $$
  SELECT x.br_id, x.item_id, sum(x.qty), x.e_date
  FROM (SELECT m.br_id, m.item_id, m.qty, m.e_date
          FROM item_moves(COALESCE((SELECT i.comp_id FROM items i WHERE i.id = p_item_id),
                                   (SELECT b.comp_id FROM branches b WHERE b.id = $3))) m
         WHERE (m.item_id = p_item_id OR COALESCE(p_item_id, 0) = 0) AND m.bill_id IS DISTINCT FROM p_bill_id
        UNION ALL
        SELECT p_br_id, t.item_id, -COALESCE(t.qty_pr, t.qty, 0) * COALESCE(NULLIF(t.u_val, 0), 1), t.e_date
          FROM items_temp t
         WHERE (t.item_id = p_item_id OR COALESCE(p_item_id, 0) = 0) AND t.session_id = p_session_id AND t.user_id = p_user_id
           AND p_tr_type IN (1, 3, 11) AND NOT COALESCE(p_is_back, false)) x
  WHERE p_br_id IS NULL OR x.br_id = p_br_id
  GROUP BY x.br_id, x.item_id, x.e_date
  HAVING COALESCE(p_show_all, false) OR sum(x.qty) > 0
  ORDER BY x.e_date NULLS LAST $$;

-- Ledger lines of one account: signed local/foreign amount (+ debit) per line
CREATE OR REPLACE FUNCTION account_lines(p_cus_id integer, p_comp_id integer)
RETURNS TABLE (id integer, date_ date, amount numeric, amount_l numeric, curr_id integer, t transactions_v)
LANGUAGE sql STABLE AS $$
  SELECT t.id, t.date_, v.a, v.a * CASE WHEN COALESCE(t.curr_price, 0) = 0 THEN 1 ELSE t.curr_price END, t.curr_id, t
  FROM transactions_v t
  CROSS JOIN LATERAL (SELECT CASE WHEN t.t_cus_id = p_cus_id AND t.cus_id IS DISTINCT FROM p_cus_id THEN -COALESCE(t.out, 0)
                                  ELSE COALESCE(t."in", 1) * COALESCE(t.out, 0) END) v(a)
  WHERE t.comp_id = p_comp_id AND (t.cus_id = p_cus_id OR t.t_cus_id = p_cus_id) $$;

-- Account statement between two dates, per currency, with an opening row and a running balance.
CREATE OR REPLACE FUNCTION get_account_det(p_cus_id integer, p_comp_id integer, p_f_date text, p_t_date text)
RETURNS TABLE (id integer, b_id integer, date_ date, doc_type text, p_id bigint, org_p_id bigint, bill_id integer,
               bill_tr_type integer, cr numeric, db numeric, bal numeric, curr_name text, fund_name text,
               org_remarks text, other_account text, name text)
LANGUAGE sql STABLE AS $$
  WITH l AS (SELECT * FROM account_lines(p_cus_id, p_comp_id)
              WHERE date_bound(p_t_date) IS NULL OR date_ <= date_bound(p_t_date)),
  r AS (
    SELECT 0 AS id, date_bound(p_f_date) AS date_, 'رصيد سابق'::text AS doc_type, 0::bigint AS p_id, 0::bigint AS org_p_id,
           0 AS bill_id, 0 AS bill_tr_type, sum(l.amount) AS a, l.curr_id, ''::text AS fund_name, ''::text AS org_remarks,
           ''::text AS other_account, 0 AS ord
      FROM l WHERE l.date_ < date_bound(p_f_date) GROUP BY l.curr_id
    UNION ALL
    SELECT l.id, l.date_, COALESCE(tt.name, ''), CASE WHEN (l.t).bill_id > 0 THEN b.bill_no2::bigint
                                        WHEN (l.t).bill_id = -1 THEN (l.t).p_id
                                        ELSE COALESCE((l.t).p_ref_no::bigint, (l.t).p_id) END,
           (l.t).p_id, (l.t).bill_id, CASE WHEN (l.t).bill_id > 0 THEN b.tr_type ELSE (l.t).tr_type END,
           l.amount, l.curr_id, COALESCE(f.name, ''), COALESCE((l.t).remarks, ''),
           COALESCE(o.name, f.name, ''), 1
      FROM l
      LEFT JOIN bills b ON b.id = (l.t).bill_id AND (l.t).bill_id > 0
      LEFT JOIN tran_type tt ON tt.id = CASE WHEN (l.t).bill_id > 0 THEN b.tr_type
                                             WHEN (l.t).bill_id = -3 THEN (l.t).tr_type ELSE (l.t).bill_id END
      LEFT JOIN customers f ON f.id = (l.t).cash_id AND f.comp_id = p_comp_id
      LEFT JOIN customers o ON o.comp_id = p_comp_id AND o.id = CASE WHEN (l.t).cus_id = p_cus_id THEN (l.t).t_cus_id ELSE (l.t).cus_id END
     WHERE date_bound(p_f_date) IS NULL OR l.date_ >= date_bound(p_f_date))
  SELECT r.id, p_cus_id, r.date_, r.doc_type, r.p_id, r.org_p_id, r.bill_id, r.bill_tr_type,
         CASE WHEN r.a > 0 THEN r.a ELSE 0 END, CASE WHEN r.a < 0 THEN -r.a ELSE 0 END,
         sum(r.a) OVER (PARTITION BY r.curr_id ORDER BY r.ord, r.date_, r.id),
         cu.name, r.fund_name, r.org_remarks, r.other_account, c.name
  FROM r LEFT JOIN currency cu ON cu.id = r.curr_id
  LEFT JOIN customers c ON c.id = p_cus_id AND c.comp_id = p_comp_id
  ORDER BY r.curr_id, r.ord, r.date_, r.id $$;

-- Cost-centre statement: the ledger lines carrying the cost centre (f_name = the line's account)
CREATE OR REPLACE FUNCTION get_cc_account_det(p_cc_id integer, p_comp_id integer, p_f_date text, p_t_date text)
RETURNS TABLE (id integer, date_ date, doc_type text, p_id bigint, org_p_id bigint, bill_id integer,
               bill_tr_type integer, cr numeric, db numeric, bal numeric, curr_name text, fund_name text,
               org_remarks text, other_account text, f_name text)
LANGUAGE sql STABLE AS $$
  WITH l AS (
    SELECT t.*, COALESCE(t."in", 1) * COALESCE(t.out, 0) AS a
      FROM transactions_v t
     WHERE t.comp_id = p_comp_id AND (t.cc_cus_id = p_cc_id OR t.p_cc_cus_id = p_cc_id
           OR EXISTS (SELECT 1 FROM cc_transactions x WHERE x.tr_id = t.id AND (x.cc_cus_id = p_cc_id OR x.p_cc_cus_id = p_cc_id)))
       AND (date_bound(p_t_date) IS NULL OR t.date_ <= date_bound(p_t_date))),
  r AS (
    SELECT 0 AS id, date_bound(p_f_date) AS date_, 'رصيد سابق'::text AS doc_type, 0::bigint AS p_id, 0::bigint AS org_p_id,
           0 AS bill_id, 0 AS bill_tr_type, sum(l.a) AS a, l.curr_id, ''::text AS fund_name, ''::text AS org_remarks,
           ''::text AS other_account, ''::text AS f_name, 0 AS ord
      FROM l WHERE l.date_ < date_bound(p_f_date) GROUP BY l.curr_id
    UNION ALL
    SELECT l.id, l.date_, COALESCE(tt.name, ''), CASE WHEN l.bill_id > 0 THEN b.bill_no2::bigint
                                        ELSE COALESCE(l.p_ref_no::bigint, l.p_id) END,
           l.p_id, l.bill_id, CASE WHEN l.bill_id > 0 THEN b.tr_type ELSE l.tr_type END,
           l.a, l.curr_id, COALESCE(f.name, ''), COALESCE(l.remarks, ''), COALESCE(o.name, ''), COALESCE(c.name, ''), 1
      FROM l
      LEFT JOIN bills b ON b.id = l.bill_id AND l.bill_id > 0
      LEFT JOIN tran_type tt ON tt.id = CASE WHEN l.bill_id > 0 THEN b.tr_type WHEN l.bill_id = -3 THEN l.tr_type ELSE l.bill_id END
      LEFT JOIN customers f ON f.id = l.cash_id AND f.comp_id = p_comp_id
      LEFT JOIN customers c ON c.id = l.cus_id AND c.comp_id = p_comp_id
      LEFT JOIN customers o ON o.id = l.t_cus_id AND o.comp_id = p_comp_id
     WHERE date_bound(p_f_date) IS NULL OR l.date_ >= date_bound(p_f_date))
  SELECT r.id, r.date_, r.doc_type, r.p_id, r.org_p_id, r.bill_id, r.bill_tr_type,
         CASE WHEN r.a > 0 THEN r.a ELSE 0 END, CASE WHEN r.a < 0 THEN -r.a ELSE 0 END,
         sum(r.a) OVER (PARTITION BY r.curr_id ORDER BY r.ord, r.date_, r.id),
         cu.name, r.fund_name, r.org_remarks, r.other_account, r.f_name
  FROM r LEFT JOIN currency cu ON cu.id = r.curr_id
  ORDER BY r.curr_id, r.ord, r.date_, r.id $$;

-- Signed amounts per account line (+ debit), local and in the line's currency, of one company
CREATE OR REPLACE FUNCTION ledger_amounts(p_comp_id integer)
RETURNS TABLE (cus_id integer, date_ date, curr_id integer, a numeric, a_l numeric) LANGUAGE sql STABLE AS $$
  SELECT s.cus_id, t.date_, t.curr_id, s.a, s.a * CASE WHEN COALESCE(t.curr_price, 0) = 0 THEN 1 ELSE t.curr_price END
  FROM transactions_v t
  CROSS JOIN LATERAL (SELECT t.cus_id, COALESCE(t."in", 1) * COALESCE(t.out, 0)
                      UNION ALL SELECT t.t_cus_id, -COALESCE(t.out, 0)
                       WHERE t.t_cus_id IS NOT NULL AND t.t_cus_id IS DISTINCT FROM t.cus_id) s(cus_id, a)
  WHERE t.comp_id = p_comp_id AND s.cus_id IS NOT NULL $$;

-- Account movements, a row for every account of the company: balance = period net, cr/db period
-- debits/credits, cr1/db1 debits/credits before f_date (local currency); joined to customers on id_no.
DROP FUNCTION IF EXISTS get_total_accounts_report2(integer, text, text);
CREATE OR REPLACE FUNCTION get_total_accounts_report2(p_comp_id integer, p_f_date text, p_t_date text)
RETURNS TABLE (id_no integer, id integer, acc_id integer, name text, balance numeric, cr numeric, db numeric, cr1 numeric,
               db1 numeric, curr text)
LANGUAGE sql STABLE AS $$
  SELECT c.id_no, c.id, c.id, c.name,
         sum(CASE WHEN p THEN l.a_l ELSE 0 END),
         sum(CASE WHEN p AND l.a_l > 0 THEN l.a_l ELSE 0 END), sum(CASE WHEN p AND l.a_l < 0 THEN -l.a_l ELSE 0 END),
         sum(CASE WHEN NOT p AND l.a_l > 0 THEN l.a_l ELSE 0 END), sum(CASE WHEN NOT p AND l.a_l < 0 THEN -l.a_l ELSE 0 END),
         (SELECT name FROM currency WHERE id = 0)
  FROM customers c
  LEFT JOIN ledger_amounts(p_comp_id) l ON l.cus_id = c.id AND (date_bound(p_t_date) IS NULL OR l.date_ <= date_bound(p_t_date))
  CROSS JOIN LATERAL (SELECT date_bound(p_f_date) IS NULL OR l.date_ >= date_bound(p_f_date)) x(p)
  WHERE c.comp_id = p_comp_id
  GROUP BY c.id_no, c.id, c.name $$;

-- Trial balance by account and currency: net balance as debit (cr_*) or credit (db_*), local and
-- foreign; _id tree node, f5 tree node name, f6 account number, f7 currency name.
CREATE OR REPLACE FUNCTION get_trail_bal(p_comp_id integer, p_f_date text, p_t_date text)
RETURNS TABLE (_id text, id integer, f1 text, cr_l numeric, db_l numeric, cr_f numeric, db_f numeric,
               f5 text, f6 text, f7 text)
LANGUAGE sql STABLE AS $$
  SELECT c.acc_p_id::text, c.id, c.name,
         greatest(sum(l.a_l), 0), greatest(-sum(l.a_l), 0),
         CASE WHEN l.curr_id = 0 THEN 0 ELSE greatest(sum(l.a), 0) END,
         CASE WHEN l.curr_id = 0 THEN 0 ELSE greatest(-sum(l.a), 0) END,
         f.name, COALESCE(c.acc_no::text, ''), cu.name
  FROM ledger_amounts(p_comp_id) l
  JOIN customers c ON c.id = l.cus_id AND c.comp_id = p_comp_id
  LEFT JOIN account_tree f ON f.id = c.acc_p_id
  LEFT JOIN currency cu ON cu.id = l.curr_id
  WHERE (date_bound(p_f_date) IS NULL OR l.date_ >= date_bound(p_f_date))
    AND (date_bound(p_t_date) IS NULL OR l.date_ <= date_bound(p_t_date))
  GROUP BY c.acc_p_id, c.id, c.name, f.name, c.acc_no, l.curr_id, cu.name
  HAVING sum(l.a_l) <> 0 OR sum(l.a) <> 0
  ORDER BY c.acc_p_id::text, c.id $$;

-- Income statement: revenue and expense accounts (tree codes 3..., 4...) with debit (cr_l) and
-- credit (db_l) sums in local currency; f3 = credit - debit, f5 = tree node name.
CREATE OR REPLACE FUNCTION get_total_accounts_report(p_comp_id integer, p_f_date text, p_t_date text)
RETURNS TABLE (_id text, id integer, id_no integer, f1 text, cr_l numeric, db_l numeric, f3 numeric, f5 text)
LANGUAGE sql STABLE AS $$
  SELECT c.acc_p_id::text, c.id, c.id_no, c.name,
         sum(CASE WHEN l.a_l > 0 THEN l.a_l ELSE 0 END), sum(CASE WHEN l.a_l < 0 THEN -l.a_l ELSE 0 END),
         -sum(l.a_l), f.name
  FROM ledger_amounts(p_comp_id) l
  JOIN customers c ON c.id = l.cus_id AND c.comp_id = p_comp_id
  LEFT JOIN account_tree f ON f.id = c.acc_p_id
  WHERE (c.acc_p_id::text LIKE '3%' OR c.acc_p_id::text LIKE '4%')
    AND (date_bound(p_f_date) IS NULL OR l.date_ >= date_bound(p_f_date))
    AND (date_bound(p_t_date) IS NULL OR l.date_ <= date_bound(p_t_date))
  GROUP BY c.acc_p_id, c.id, c.id_no, c.name, f.name
  ORDER BY c.acc_p_id::text, c.id $$;

-- Check the imported item rows of a user (f1 name, f2 item group, f3 opening qty, f4 unit cost),
-- write the errors into excel_log.error and return their count as text; with no error the items
-- are created ('0').
CREATE OR REPLACE FUNCTION validate_excel(p_comp_id integer, p_user_id integer) RETURNS text
LANGUAGE plpgsql AS $$
DECLARE v_err integer; r record; v_item integer; v_br integer; v_unit integer; v_bill integer;
BEGIN
  UPDATE excel_log e SET error = CASE
      WHEN COALESCE(trim(e.f1), '') = '' THEN 'name'
      WHEN EXISTS (SELECT 1 FROM items i WHERE i.name = trim(e.f1) AND i.comp_id = p_comp_id) THEN 'exists'
      WHEN (SELECT count(*) FROM excel_log x WHERE x.user_id = p_user_id AND trim(x.f1) = trim(e.f1)) > 1 THEN 'duplicate'
      WHEN COALESCE(trim(e.f3), '') !~ '^(-?[0-9]+(\.[0-9]+)?)?$' THEN 'qty'
      WHEN COALESCE(trim(e.f4), '') !~ '^(-?[0-9]+(\.[0-9]+)?)?$' THEN 'cost'
      ELSE NULL END
   WHERE e.user_id = p_user_id;
  SELECT count(*) INTO v_err FROM excel_log WHERE user_id = p_user_id AND error IS NOT NULL;
  IF v_err > 0 THEN RETURN v_err::text; END IF;
  SELECT min(id) INTO v_br FROM branches WHERE comp_id = p_comp_id AND id >= 0;
  SELECT min(id) INTO v_unit FROM units;
  FOR r IN SELECT * FROM excel_log WHERE user_id = p_user_id ORDER BY id LOOP
    IF COALESCE(trim(r.f2), '') <> '' AND NOT EXISTS (SELECT 1 FROM item_type WHERE name = trim(r.f2) AND comp_id = p_comp_id) THEN
      INSERT INTO item_type(name, comp_id) VALUES (trim(r.f2), p_comp_id);
    END IF;
    INSERT INTO items(name, item_type_id, comp_id, o_br_id, unit_id)
    VALUES (trim(r.f1), (SELECT min(id) FROM item_type WHERE name = trim(r.f2) AND comp_id = p_comp_id), p_comp_id, v_br, v_unit)
    RETURNING id INTO v_item;
    INSERT INTO unit_item(item_id, unit_id, u_val) VALUES (v_item, v_unit, 1);
    IF COALESCE(NULLIF(trim(r.f3), '')::numeric, 0) <> 0 THEN
      IF v_bill IS NULL THEN
        SELECT COALESCE(max(id), 0) + 1 INTO v_bill FROM bills;
        INSERT INTO bills(id, tr_type, date_, comp_id, br_id, bill_type, curr_id, user_id, r_user_id, remarks)
        VALUES (v_bill, 0, current_date, p_comp_id, v_br, 0, 0, p_user_id, p_user_id, 'excel');
      END IF;
      INSERT INTO bill_transactions(bill_id, item_id, qty, qty_t, qty_pr, cost_price, curr_id, unit_id, u_val, base_unit)
      VALUES (v_bill, v_item, trim(r.f3)::numeric, trim(r.f3)::numeric, trim(r.f3)::numeric,
              COALESCE(NULLIF(trim(r.f4), '')::numeric, 0), 0, v_unit, 1, v_unit);
    END IF;
  END LOOP;
  RETURN '0';
END $$;
