-- Stock balances for the stock editors (transfer, adjustment, issue, stocktake): the callers ask
-- get_item_qty_e_date for every item of a branch with p_item_id = 0 (update_item_qty_balance(.., 0, ..)),
-- so 0 means all items of the branch's company. Otherwise as in 02_functions.sql.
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
