-- Reports: the balance sheet of ~/userControls/balance_sheet.ascx. Idempotent.
-- Balance sheet up to a date ('%' = all): per account of the tree's assets (codes 1...) its net debit
-- balance in f2, per account of liabilities and equity (codes 2...) its net credit balance in f3; the
-- stock value at the date (get_items_cost_total) as an asset row, and the result of the revenue and
-- expense accounts (codes 3..., 4...) plus that stock value as an equity row, so that both sides
-- total the same. id 0 marks those two computed rows; f5 is the tree node name.
CREATE OR REPLACE FUNCTION get_balance_sheet(p_comp_id integer, p_t_date text)
RETURNS TABLE (id integer, f1 text, f2 numeric, f3 numeric, f5 text)
LANGUAGE sql STABLE AS $$
  WITH l AS (SELECT c.id, c.name, c.acc_p_id, l.a_l
               FROM ledger_amounts(p_comp_id) l
               JOIN customers c ON c.id = l.cus_id AND c.comp_id = p_comp_id
              WHERE date_bound(p_t_date) IS NULL OR l.date_ <= date_bound(p_t_date)),
  s AS (SELECT get_items_cost_total(p_t_date, p_comp_id) AS v)
  SELECT r.id, r.f1, r.f2, r.f3, r.f5 FROM (
    SELECT l.id, l.name AS f1, CASE WHEN left(l.acc_p_id::text, 1) = '1' THEN sum(l.a_l) ELSE 0 END AS f2,
           CASE WHEN left(l.acc_p_id::text, 1) = '2' THEN -sum(l.a_l) ELSE 0 END AS f3, f.name AS f5,
           l.acc_p_id::text AS ord
      FROM l LEFT JOIN account_tree f ON f.id = l.acc_p_id
     WHERE left(l.acc_p_id::text, 1) IN ('1', '2')
     GROUP BY l.id, l.name, l.acc_p_id, f.name
    HAVING sum(l.a_l) <> 0
    UNION ALL
    SELECT 0, 'البضاعة', s.v, 0, (SELECT name FROM account_tree WHERE id = 12), '12' FROM s WHERE s.v <> 0
    UNION ALL
    SELECT 0, 'صافي الربح أو الخسارة', 0,
           s.v - COALESCE((SELECT sum(l.a_l) FROM l WHERE left(l.acc_p_id::text, 1) IN ('3', '4')), 0),
           (SELECT name FROM account_tree WHERE id = 23), '23'
      FROM s
     WHERE s.v <> 0 OR EXISTS (SELECT 1 FROM l WHERE left(l.acc_p_id::text, 1) IN ('3', '4'))) r
  ORDER BY r.ord, r.id $$;
