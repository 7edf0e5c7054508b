-- Triggers the application relies on (PostgreSQL 15): a new rate closes its currency's earlier open
-- one; tr_p_temps re-reads exchange rates from currency_price; an update of bills.cost2/d_amount
-- spreads them over the bill's lines.
-- Re-applied by DB.fun.upgrade_db(): CREATE OR REPLACE FUNCTION / DROP TRIGGER IF EXISTS.
SET client_min_messages = warning;

-- rate of a currency at a date (0 for the local currency or when none is set)
CREATE OR REPLACE FUNCTION curr_rate(p_curr_id integer, p_date date) RETURNS numeric LANGUAGE sql STABLE AS $$
  SELECT CASE WHEN COALESCE(p_curr_id, 0) = 0 THEN 0 ELSE
    COALESCE((SELECT price FROM currency_price WHERE curr_id = p_curr_id AND price > 0
               AND COALESCE(p_date, current_date) BETWEEN f_date AND COALESCE(t_date, COALESCE(p_date, current_date))
             ORDER BY f_date DESC, id DESC LIMIT 1), 0) END $$;

-- a new rate closes its currency's earlier open-ended rate (t_date null) the day before its own f_date
CREATE OR REPLACE FUNCTION currency_price_close() RETURNS trigger LANGUAGE plpgsql AS $$
BEGIN
  UPDATE currency_price SET t_date = NEW.f_date - 1
   WHERE curr_id = NEW.curr_id AND t_date IS NULL AND f_date < NEW.f_date AND id <> NEW.id;
  RETURN NULL;
END $$;
DROP TRIGGER IF EXISTS currency_price_close ON currency_price;
CREATE TRIGGER currency_price_close AFTER INSERT ON currency_price FOR EACH ROW EXECUTE FUNCTION currency_price_close();

-- voucher lines: rates follow currency_price unless edited by hand (curr_mod = 1)
CREATE OR REPLACE FUNCTION tr_p_temps_rate() RETURNS trigger LANGUAGE plpgsql AS $$
BEGIN
  IF COALESCE(NEW.curr_mod, 0) = 0 THEN
    NEW.curr_price := curr_rate(NEW.curr_id, NEW.date_);
    NEW.p_curr_price := curr_rate(NEW.p_curr_id, NEW.date_);
  END IF;
  RETURN NEW;
END $$;
DROP TRIGGER IF EXISTS tr_p_temps_rate ON tr_p_temps;
CREATE TRIGGER tr_p_temps_rate BEFORE INSERT OR UPDATE ON tr_p_temps FOR EACH ROW EXECUTE FUNCTION tr_p_temps_rate();

-- bills: extra cost (u_cost2) and bill discount (d_amount) shared by line amount
CREATE OR REPLACE FUNCTION bills_spread() RETURNS trigger LANGUAGE plpgsql AS $$
DECLARE v_total numeric;
BEGIN
  SELECT sum(COALESCE(qty_pr, qty, 0) * COALESCE(NULLIF(u_val, 0), 1) * (COALESCE(cost_price, 0) + COALESCE(sls_u_price, 0)))
    INTO v_total FROM bill_transactions WHERE bill_id = NEW.id;
  UPDATE bill_transactions l SET
    u_cost2 = CASE WHEN COALESCE(v_total, 0) = 0 THEN 0
                   ELSE COALESCE(NEW.cost2, 0) * COALESCE(l.qty_pr, l.qty, 0) * COALESCE(NULLIF(l.u_val, 0), 1)
                        * (COALESCE(l.cost_price, 0) + COALESCE(l.sls_u_price, 0)) / v_total END,
    d_amount = CASE WHEN COALESCE(v_total, 0) = 0 THEN 0
                    ELSE COALESCE(NEW.d_amount, 0) * COALESCE(l.qty_pr, l.qty, 0) * COALESCE(NULLIF(l.u_val, 0), 1)
                         * (COALESCE(l.cost_price, 0) + COALESCE(l.sls_u_price, 0)) / v_total END
   WHERE l.bill_id = NEW.id;
  RETURN NULL;
END $$;
DROP TRIGGER IF EXISTS bills_spread ON bills;
CREATE TRIGGER bills_spread AFTER UPDATE OF cost2, d_amount ON bills FOR EACH ROW EXECUTE FUNCTION bills_spread();
