-- Importing accounts from Excel (excel_import_account): the rows a user uploaded into excel_log
-- (f1 name, f2 phone, f3 address, f4 debit opening balance, f5 credit opening balance, f6 parent
-- account (tree id or name, empty = 123 customers), f7 currency name, empty = local) are checked; the
-- errors go into excel_log.error and their count is returned as text. With no error the accounts are
-- created with their generated numbers, and each opening balance becomes an opening entry (bill_id -1)
-- against the first capital account (under 211, made when there is none); '0' is returned.
CREATE OR REPLACE FUNCTION validate_excel_account(p_comp_id integer, p_user_id integer) RETURNS text
LANGUAGE plpgsql AS $$
DECLARE v_err integer; r record; v_parent bigint; v_id integer; v_cap integer; v_curr integer; v_amt numeric; v_pid bigint;
BEGIN
  UPDATE excel_log e SET error = CASE
      WHEN COALESCE(trim(e.f1), '') = '' THEN 'name'
      WHEN EXISTS (SELECT 1 FROM customers c WHERE c.name = trim(e.f1) AND c.comp_id = p_comp_id) THEN 'exists'
      WHEN (SELECT count(*) FROM excel_log x WHERE x.user_id = p_user_id AND trim(x.f1) = trim(e.f1)) > 1 THEN 'duplicate'
      WHEN COALESCE(trim(e.f4), '') !~ '^([0-9]+(\.[0-9]+)?)?$' THEN 'debit'
      WHEN COALESCE(trim(e.f5), '') !~ '^([0-9]+(\.[0-9]+)?)?$' THEN 'credit'
      WHEN COALESCE(trim(e.f6), '') <> '' AND NOT EXISTS (SELECT 1 FROM account_tree t WHERE t.name = trim(e.f6) OR t.id::text = trim(e.f6)) THEN 'parent'
      WHEN COALESCE(trim(e.f7), '') <> '' AND NOT EXISTS (SELECT 1 FROM currency c WHERE c.name = trim(e.f7)) THEN 'currency'
      ELSE NULL END
   WHERE e.user_id = p_user_id;
  SELECT count(*) INTO v_err FROM excel_log WHERE user_id = p_user_id AND error IS NOT NULL;
  IF v_err > 0 THEN RETURN v_err::text; END IF;
  FOR r IN SELECT * FROM excel_log WHERE user_id = p_user_id ORDER BY id LOOP
    v_parent := COALESCE((SELECT t.id FROM account_tree t WHERE t.id::text = trim(r.f6) OR t.name = trim(r.f6) ORDER BY (t.id::text = trim(r.f6)) DESC LIMIT 1), 123);
    INSERT INTO customers(name, acc_p_id, acc_no, comp_id, gsm, address)
    VALUES (trim(r.f1), v_parent, get_acc_no(v_parent, p_comp_id), p_comp_id, trim(r.f2), trim(r.f3))
    RETURNING id INTO v_id;
    v_amt := COALESCE(NULLIF(trim(r.f4), '')::numeric, 0) - COALESCE(NULLIF(trim(r.f5), '')::numeric, 0);
    IF v_amt <> 0 THEN
      SELECT min(id) INTO v_cap FROM customers WHERE acc_p_id = 211 AND comp_id = p_comp_id;
      IF v_cap IS NULL THEN
        INSERT INTO customers(name, acc_p_id, acc_no, comp_id) VALUES ('رأس المال', 211, get_acc_no(211, p_comp_id), p_comp_id)
        RETURNING id INTO v_cap;
      END IF;
      v_curr := COALESCE((SELECT min(id) FROM currency WHERE name = trim(r.f7)), 0);
      v_pid := greatest((SELECT COALESCE(max(p_id), 0) FROM transactions), (SELECT COALESCE(max(p_id), 0) FROM tr_p_temps)) + 1;
      INSERT INTO transactions(p_id, p_date, date_, cus_id, t_cus_id, fund_id, out, "in", curr_id, p_curr_id, bill_id, tr_type,
                               remarks, p_remarks, curr_price, p_curr_price, curr_mod, user_id, r_user_id, comp_id)
      VALUES (v_pid, current_date, current_date, CASE WHEN v_amt > 0 THEN v_id ELSE v_cap END, CASE WHEN v_amt > 0 THEN v_cap ELSE v_id END,
              v_cap, abs(v_amt), 1, v_curr, v_curr, -1, 0, 'excel', 'excel', 0, 0, 0, p_user_id, p_user_id, p_comp_id);
    END IF;
  END LOOP;
  DELETE FROM excel_log WHERE user_id = p_user_id;
  RETURN '0';
END $$;
