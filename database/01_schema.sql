-- Tables and views of the application database (PostgreSQL 15).
-- Loaded by the start command into a new database and re-applied by DB.fun.upgrade_db():
-- every statement is idempotent (IF NOT EXISTS / OR REPLACE).
SET client_min_messages = warning;

-- users, roles and permissions
CREATE TABLE IF NOT EXISTS roles (id serial PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS privileges (id integer PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS page_group (id integer PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS pages (id integer PRIMARY KEY, name text, p_g_id integer);
CREATE TABLE IF NOT EXISTS page_privilege (id serial PRIMARY KEY, page_id integer, priv_id integer,
  UNIQUE (page_id, priv_id));
CREATE TABLE IF NOT EXISTS role_privilege (id serial PRIMARY KEY, role_id integer, page_priv_id integer);
CREATE TABLE IF NOT EXISTS users (
  id serial PRIMARY KEY, name text, username text, pw text, gsm text, phone text, address text, email text,
  is_active integer DEFAULT 1, role_id integer, br_id integer, all_br integer DEFAULT 0, admin_br integer DEFAULT 0);

-- company, branches, settings
CREATE TABLE IF NOT EXISTS companies (
  id serial PRIMARY KEY, name text, address text, gsm text, param1 text, param2 text, tax_no text, logo bytea);
CREATE TABLE IF NOT EXISTS branches (
  id serial PRIMARY KEY, name text, address text, gsm text, is_active integer DEFAULT 1, comp_id integer, p_br_id integer);
CREATE TABLE IF NOT EXISTS sys_conf (id integer PRIMARY KEY, value_ text);

-- accounts and cost centres
CREATE TABLE IF NOT EXISTS account_tree (id bigint PRIMARY KEY, name text, parent_id bigint);
-- id is the account id within a company (fixed negative ids per company), id_no the row key: negative,
-- so that no tree node id (positive) meets it where the chart lists both under one key
CREATE SEQUENCE IF NOT EXISTS customers_id_seq;
CREATE TABLE IF NOT EXISTS customers (
  id_no serial PRIMARY KEY, id integer NOT NULL DEFAULT nextval('customers_id_seq'), name text, acc_p_id bigint, acc_no bigint, comp_id integer,
  gsm text, email text, address text, vat_no text, UNIQUE (id, comp_id));
ALTER TABLE customers ALTER COLUMN id_no SET DEFAULT -nextval('customers_id_no_seq');
UPDATE customers SET id_no = -id_no WHERE id_no > 0;
CREATE TABLE IF NOT EXISTS cc_account_tree (id bigint PRIMARY KEY, name text, parent_id bigint, comp_id integer);
CREATE SEQUENCE IF NOT EXISTS cc_customers_id_seq;
CREATE TABLE IF NOT EXISTS cc_customers (
  id_no serial PRIMARY KEY, id integer NOT NULL DEFAULT nextval('cc_customers_id_seq'), name text, comp_id integer,
  is_active integer DEFAULT 1, acc_p_id bigint,
  gsm text, email text, address text, UNIQUE (id, comp_id));

-- currencies and reference lists
CREATE TABLE IF NOT EXISTS currency (id serial PRIMARY KEY, name text, code_name text, fils_name text, curr_type integer);
CREATE TABLE IF NOT EXISTS currency_price (
  id serial PRIMARY KEY, curr_id integer, price numeric, f_date date, t_date date);
CREATE TABLE IF NOT EXISTS pay_type (id integer PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS tran_type (id integer PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS tax_type (id integer PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS tax (
  id serial PRIMARY KEY, name text, tax_type_id integer, per numeric, is_active integer DEFAULT 1, is_default integer DEFAULT 0);
CREATE TABLE IF NOT EXISTS discount_type (id integer PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS bill_type (id integer PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS adj_type (id integer PRIMARY KEY, name text);
CREATE TABLE IF NOT EXISTS pr_status (id integer PRIMARY KEY, name text);

-- general ledger ("in" is +1 debit / -1 credit; out is the amount in curr_id)
CREATE TABLE IF NOT EXISTS transactions (
  id serial PRIMARY KEY, p_id bigint, p_amount numeric, p_remarks text, p_ref_no numeric, p_date date,
  cus_id integer, t_cus_id integer, out numeric, curr_id integer, p_curr_id integer, bill_id integer,
  remarks text, date_ date, tr_type integer, cash_id integer, curr_price numeric DEFAULT 0,
  p_curr_price numeric DEFAULT 0, curr_mod integer DEFAULT 0, param1 text, param2 text, cc_cus_id integer,
  p_cc_cus_id integer, pay_id integer, cheque_no text, cheque_date date, "in" integer, fund_id integer,
  user_id integer, r_user_id integer, comp_id integer);
CREATE INDEX IF NOT EXISTS transactions_cus_idx ON transactions (cus_id, comp_id);
CREATE INDEX IF NOT EXISTS transactions_p_idx ON transactions (p_id, bill_id);
CREATE TABLE IF NOT EXISTS tr_p_temps (
  no_ serial PRIMARY KEY, p_id bigint, p_amount numeric, p_remarks text, p_ref_no numeric, p_date date,
  cus_id integer, t_cus_id integer, out numeric, curr_id integer, p_curr_id integer, bill_id integer,
  remarks text, date_ date, tr_type integer, cash_id integer, curr_price numeric DEFAULT 0,
  p_curr_price numeric DEFAULT 0, curr_mod integer DEFAULT 0, param1 text, param2 text, cc_cus_id integer,
  p_cc_cus_id integer, pay_id integer, cheque_no text, cheque_date date, in_ integer, session_id text,
  user_id integer);

-- items
CREATE TABLE IF NOT EXISTS item_type (id serial PRIMARY KEY, name text, comp_id integer);
CREATE TABLE IF NOT EXISTS units (id serial PRIMARY KEY, name text, code text);
CREATE TABLE IF NOT EXISTS items (
  id serial PRIMARY KEY, name text, barcode text, comp_id integer, is_active integer DEFAULT 1,
  item_type_id integer, unit_id integer, o_br_id integer);
CREATE TABLE IF NOT EXISTS unit_item (
  id serial PRIMARY KEY, item_id integer, unit_id integer, u_val numeric DEFAULT 1, barcode text);
CREATE TABLE IF NOT EXISTS item_price (
  id serial PRIMARY KEY, item_id integer, unit_id integer, sls_u_price numeric, date_ date DEFAULT current_date,
  curr_id integer DEFAULT 0);
CREATE TABLE IF NOT EXISTS item_price_history (
  id serial PRIMARY KEY, item_id integer, unit_id integer, sls_u_price numeric, date_ date DEFAULT current_date,
  curr_id integer DEFAULT 0);

-- bills (ids assigned by the code: max(id)+1)
CREATE TABLE IF NOT EXISTS bills (
  id integer PRIMARY KEY, tr_type integer, date_ date, due_date date, amount numeric DEFAULT 0,
  discount_id integer, d_amount numeric DEFAULT 0, d_val numeric DEFAULT 0, tax_amount numeric DEFAULT 0,
  cus_id integer, tran_status integer, bill_type integer, bill_no2 numeric, bill_no bigint, remarks text,
  curr_id integer DEFAULT 0, br_id integer, cash_id integer, is_back integer DEFAULT 0, comp_id integer,
  user_id integer, r_user_id integer, param2 text, cc_cus_id integer, time_ text, cost2 numeric DEFAULT 0,
  cost_id integer, paid_amount numeric DEFAULT 0, to_br_id integer, adj_id integer,
  curr_price numeric DEFAULT 0, curr_mod integer DEFAULT 0, order_id integer, xml_file text);
CREATE TABLE IF NOT EXISTS bills2 (
  id integer PRIMARY KEY, tr_type integer, date_ date, due_date date, amount numeric DEFAULT 0,
  discount_id integer, d_amount numeric DEFAULT 0, tax_amount numeric DEFAULT 0, cus_id integer,
  bill_type integer, bill_no2 numeric, bill_no bigint, remarks text, curr_id integer DEFAULT 0, br_id integer,
  cash_id integer, is_back integer DEFAULT 0, comp_id integer, r_user_id integer, param2 text, adj_id integer);
CREATE TABLE IF NOT EXISTS bills3 (
  id integer PRIMARY KEY, tr_type integer, date_ date, amount numeric DEFAULT 0, tax_amount numeric DEFAULT 0,
  d_amount numeric DEFAULT 0, discount_id integer, item_id integer, tran_status integer, bill_type integer,
  bill_no2 numeric, bill_no bigint, remarks text, curr_id integer DEFAULT 0, curr_price numeric DEFAULT 0,
  curr_mod integer DEFAULT 0, comp_id integer, user_id integer, r_user_id integer, param2 text, qty numeric,
  qty_p numeric DEFAULT 0, qty_t numeric, unit_id integer, u_val numeric, base_unit integer,
  cost1 numeric DEFAULT 0, cost2 numeric DEFAULT 0, cost3 numeric DEFAULT 0, cost_t numeric DEFAULT 0,
  order_id integer, br_id integer, br_id1 integer, br_id2 integer, br_id3 integer, status integer DEFAULT 0,
  cus_id integer, cash_id integer, is_back integer DEFAULT 0);
CREATE TABLE IF NOT EXISTS bill_transactions (
  id serial PRIMARY KEY, bill_id integer, item_id integer, item_type_id integer, qty numeric, qty_t numeric,
  qty_pr numeric, cost_price numeric DEFAULT 0, sls_u_price numeric DEFAULT 0, curr_id integer, remark text,
  unit_id integer, u_val numeric DEFAULT 1, base_unit integer, tax_id integer, t_val numeric DEFAULT 0,
  discount_id integer, d_val numeric DEFAULT 0, tax_type_id integer, e_date date, u_cost2 numeric DEFAULT 0,
  d_amount numeric DEFAULT 0);
CREATE INDEX IF NOT EXISTS bill_transactions_bill_idx ON bill_transactions (bill_id);
CREATE TABLE IF NOT EXISTS bill_transactions2 (
  id serial PRIMARY KEY, bill_id integer, item_id integer, qty numeric, qty_pr numeric,
  sls_u_price numeric DEFAULT 0, unit_id integer, u_val numeric DEFAULT 1, t_val numeric DEFAULT 0, e_date date);
CREATE TABLE IF NOT EXISTS bill_transactions3 (
  id serial PRIMARY KEY, bill_id integer, item_id integer, item_type_id integer, qty numeric, qty_t numeric,
  qty_pr numeric, cost_price numeric DEFAULT 0, sls_u_price numeric DEFAULT 0, curr_id integer, remark text,
  unit_id integer, u_val numeric DEFAULT 1, base_unit integer, tax_id integer, t_val numeric DEFAULT 0,
  discount_id integer, d_val numeric DEFAULT 0, e_date date);
CREATE TABLE IF NOT EXISTS items_temp (
  no_ serial PRIMARY KEY, item_id integer, item_type_id integer, qty numeric, qty_t numeric, qty_pr numeric,
  price numeric DEFAULT 0, curr_id integer, remark text, unit_id integer, u_val numeric DEFAULT 1,
  base_unit integer, tax_id integer, t_val numeric DEFAULT 0, tax_type_id integer, discount_id integer,
  d_val numeric DEFAULT 0, e_date date, u_cost2 numeric DEFAULT 0, cost2 numeric DEFAULT 0, session_id text,
  user_id integer);

-- stock/cost ledger (rebuilt by the application)
CREATE TABLE IF NOT EXISTS items_cost_calc (
  rowid serial PRIMARY KEY, item_id integer, br_id integer, bill_id integer, tr_type integer, is_back integer DEFAULT 0,
  adj_id integer, date_ date, name text, bill_no2 numeric, i_q numeric DEFAULT 0, i_u numeric DEFAULT 0,
  o_q numeric DEFAULT 0, o_u numeric DEFAULT 0, r_u numeric DEFAULT 0, n_q numeric DEFAULT 0, n_u numeric DEFAULT 0,
  n_t numeric DEFAULT 0, e_date date);

-- tables the application also creates itself (same definitions)
CREATE TABLE IF NOT EXISTS excel_log (id serial, f1 text, f2 text, f3 text, f4 text, f5 text, f6 text,
  f7 text, f8 text, user_id integer, error text);
ALTER TABLE excel_log ADD COLUMN IF NOT EXISTS f9 text, ADD COLUMN IF NOT EXISTS f10 text;
CREATE TABLE IF NOT EXISTS logs (id serial, name text UNIQUE, date_ date DEFAULT date(now()));

-- printing, version, notices
CREATE TABLE IF NOT EXISTS thr_bills (
  id serial PRIMARY KEY, user_id integer, session_id text, json_ text, file_name text, date_ timestamp DEFAULT now());
CREATE TABLE IF NOT EXISTS app_ver (name text PRIMARY KEY);
CREATE TABLE IF NOT EXISTS app_notif (id serial PRIMARY KEY, app_id integer, action_type integer, ver text);

-- views
CREATE OR REPLACE VIEW transactions_v AS SELECT t.* FROM transactions t;
-- the cost centres of the ledger lines (tr_id = the line): journal and voucher lines carry cc_cus_id, a voucher's cash line p_cc_cus_id
DO $$ BEGIN
  IF EXISTS (SELECT 1 FROM pg_tables WHERE tablename = 'cc_transactions' AND schemaname = current_schema()) THEN DROP TABLE cc_transactions; END IF;
END $$;
CREATE OR REPLACE VIEW cc_transactions AS
SELECT t.id, t.id AS tr_id, t.cc_cus_id, t.p_cc_cus_id FROM transactions t WHERE t.cc_cus_id IS NOT NULL OR t.p_cc_cus_id IS NOT NULL;
CREATE OR REPLACE VIEW bill_transactions_v AS SELECT t.*, 1::numeric AS c_val FROM bill_transactions t;
CREATE OR REPLACE VIEW bill_transactions3_v AS SELECT t.*, 1::numeric AS c_val FROM bill_transactions3 t;
-- one row per account and ledger line on it (b_id = the account, f_id = its tree node,
-- d_id = the line's currency, out_ = amount in local currency)
CREATE OR REPLACE VIEW cus_tr_curr_view AS
SELECT t.id AS a_id, c.id AS b_id, c.name AS b_name, c.comp_id, t.curr_id, COALESCE(t.curr_id, 0) AS d_id,
       cu.name AS d_name, t.date_, c.acc_p_id AS f_id, f.name AS f_name, t."in", t.out,
       t.out * (CASE WHEN COALESCE(t.curr_price, 0) = 0 THEN 1 ELSE t.curr_price END) AS out_, t.t_cus_id
FROM customers c
JOIN account_tree f ON f.id = c.acc_p_id
LEFT JOIN transactions_v t ON (t.cus_id = c.id OR t.t_cus_id = c.id) AND t.comp_id = c.comp_id
LEFT JOIN currency cu ON cu.id = t.curr_id;
