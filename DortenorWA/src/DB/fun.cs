/*
 * Wraps PostgreSQL access through Npgsql for the site. Callers create an instance, may set db_ or
 * conn_string, and then run parameterised queries, lookups for currency, accounts, items and
 * bills, the stock-cost rebuild, grid exports and start-up checks. Each call opens its own
 * connection unless the caller passes one, and exec runs several statements in one transaction.
 * query, scalar and exec log a failure and rethrow; the try_ wrappers and the older entry points
 * turn that into null or -1. The static fields hold process-wide values that every instance
 * shares.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net.NetworkInformation;
using System.Text;
using System.Threading.Tasks;
using System.Web;
using System.Web.UI;
using DevExpress.Web;
using Npgsql;
using Stubs.LicenceServer;

namespace DB
{
    /// <summary>
    /// Data layer: every page and user control builds one with define_db*(), which sets db_ and
    /// conn_string. Errors are written with WriteErrorToFile and answered with null / -1, but
    /// query / scalar / exec throw them again.
    /// </summary>
    public class fun
    {
        // {0} = server, {1} = database name.
        public static string db_conn = ConfigurationManager.AppSettings["db_conn"]
            ?? "Server={0};Database={1};User Id=dortenor;Password=dortenor;";
        /// <summary>
        /// upgrade_db compares this with the rows in app_ver, and check_app_notify sends it to the
        /// update check.
        /// </summary>
        public static string app_ver = "1.0.0";
        /// <summary>
        /// block_done and update_done are set by check_black_list_mac and check_app_notify; as
        /// statics they are shared by all requests in the application domain.
        /// </summary>
        public static bool block_done;
        public static bool update_done;
        /// <summary>
        /// Filled by read_imei, or on demand by check_lisence while still null; one value for the
        /// whole process.
        /// </summary>
        public static string imei;

        /// <summary>
        /// db_ is the database name used by get_conn_string in place of get_db_name; conn_string,
        /// when set, is used as it stands and skips both.
        /// </summary>
        public string db_;
        public string conn_string;
        public NpgsqlConnection conn2;
        public NpgsqlCommand comm2;

        /// <summary>
        /// Serialises WriteErrorToFile so that lines from concurrent requests are not interleaved
        /// in the log file.
        /// </summary>
        private static readonly object log_lock = new object();

        #region settings

        public static int get_web_conf2(string name)
        {
            // 5 when missing or not an integer, as ControlBase.get_web_conf.
            int result;
            return int.TryParse(ConfigurationManager.AppSettings[name], out result) ? result : 5;
        }

        /// <summary>
        /// The raw app setting, or null when it is missing.
        /// </summary>
        public static string get_web_conf3(string name)
        {
            return ConfigurationManager.AppSettings[name];
        }

        public string get_web_conf(string name)
        {
            return ConfigurationManager.AppSettings[name];
        }

        // Same rules as ControlBase.get_conn_string / get_db_name; used only when a caller did
        // not set conn_string.
        public string get_conn_string()
        {
            // Session["server"] overrides the db_ip app setting, so one session can use another
            // host. With no session value, the db_ip host and the database name fill db_conn's two
            // placeholders.
            HttpContext ctx = HttpContext.Current;
            string server = ctx != null && ctx.Session != null && ctx.Session["server"] != null
                ? ctx.Session["server"].ToString() : get_web_conf3("db_ip");
            return String.Format(db_conn, server, db_ ?? get_db_name());
        }

        public string get_db_name()
        {
            // The default name is the ConnectionString entry's text, used as a database name, or
            // postgres when that entry is absent. Without an HTTP context this default is returned
            // directly.
            string db_name_ = ConfigurationManager.ConnectionStrings["ConnectionString"] == null ? "postgres"
                : ConfigurationManager.ConnectionStrings["ConnectionString"].ConnectionString;
            HttpContext ctx = HttpContext.Current;
            if (ctx == null) return db_name_;
            // The port, taken from Session["port"] or else from the request, picks the database.
            // Ports 80 and 443 keep the default name; any other port is itself the name, e.g. port
            // 8081 gives database "8081". int.Parse throws on a non-numeric session value.
            int port_ = ctx.Session != null && ctx.Session["port"] != null
                ? int.Parse(ctx.Session["port"].ToString()) : ctx.Request.Url.Port;
            return port_ == 80 || port_ == 443 ? db_name_ : port_.ToString();
        }

        /// <summary>
        /// conf_id is cast to int in SQL, so a non-numeric id fails the query and, through
        /// try_scalar, gives null.
        /// </summary>
        public string get_sys_conf(string conf_id)
        {
            return try_scalar("select value_ from sys_conf where id=@id::int", p("id", conf_id));
        }

        public string get_def_tax()
        {
            // Returns the lowest id among active default taxes, or null when there is none or the
            // query fails.
            return try_scalar("select id from tax where is_default=1 and is_active=1 order by id limit 1");
        }

        #endregion

        #region basic queries

        /// <summary>
        /// Always returns a new, open connection; the caller owns it and must close or dispose it.
        /// </summary>
        private NpgsqlConnection open()
        {
            NpgsqlConnection conn = new NpgsqlConnection(conn_string ?? get_conn_string());
            conn.Open();
            return conn;
        }

        // conn when given (opened here when it was closed), else a new one; close: whether the
        // caller closes it after.
        private NpgsqlConnection open(NpgsqlConnection conn, out bool close)
        {
            close = false;
            // Example: null gives a new connection with close true; a closed connection is
            // reopened with close true; an open one is returned unchanged with close false, so a
            // caller's open connection is never closed here.
            if (conn == null) conn = open();
            else if (conn.State != ConnectionState.Open) conn.Open();
            else return conn;
            close = true;
            return conn;
        }

        public static NpgsqlParameter p(string name, object value)
        {
            // Null becomes DBNull.Value, so the value is sent as SQL NULL.
            return new NpgsqlParameter(name, value ?? DBNull.Value);
        }

        private static NpgsqlCommand command(string sql, NpgsqlConnection conn, NpgsqlTransaction tr, NpgsqlParameter[] ps)
        {
            NpgsqlCommand cmd = new NpgsqlCommand(sql, conn, tr);
            // Each command gets clones, so exec can pass the same ps to every statement it runs.
            foreach (NpgsqlParameter x in ps) cmd.Parameters.Add(x.Clone());
            return cmd;
        }

        private static void log_sql(Exception ex, string sql)
        {
            // The SQL text becomes the message and the original error the inner exception, so the
            // log line shows both.
            WriteErrorToFile(new Exception("SQL: " + sql, ex));
        }

        // Parameterised SQL: query, scalar and exec write a failed statement to the error file and
        // throw again; the first commit's entry points (Get_Data, excute_query, ExecuteTransaction)
        // and the lookups below answer null / -1 instead (try_query, try_scalar).
        public DataTable query(string sql, params NpgsqlParameter[] ps)
        {
            return query(sql, null, ps);
        }

        private DataTable query(string sql, NpgsqlConnection conn, NpgsqlParameter[] ps)
        {
            // close starts false, so the finally block does nothing when opening fails before the
            // out value is set.
            bool close = false;
            try
            {
                conn = open(conn, out close);
                using (NpgsqlCommand cmd = command(sql, conn, null, ps))
                using (NpgsqlDataReader r = cmd.ExecuteReader())
                {
                    DataTable dt = new DataTable();
                    // DataTable.Load reads every row before the reader and command are disposed.
                    dt.Load(r);
                    return dt;
                }
            }
            catch (Exception ex)
            {
                log_sql(ex, sql);
                throw;
            }
            finally
            {
                // Only a connection opened here is closed; a connection the caller passed in
                // already open stays open.
                if (close) conn.Close();
            }
        }

        // The first column of the first row as text; null when there is none or it is null.
        public string scalar(string sql, params NpgsqlParameter[] ps)
        {
            DataTable dt = query(sql, ps);
            // Example: select count(*) gives "3"; no rows, no columns or a NULL first value give
            // null.
            if (dt.Rows.Count == 0 || dt.Columns.Count == 0 || dt.Rows[0][0] == DBNull.Value)
                return null;
            return dt.Rows[0][0].ToString();
        }

        // All statements in one transaction, each with all of ps (blank ones skipped); the sum of
        // the rows they changed.
        public int exec(string[] sqls, params NpgsqlParameter[] ps)
        {
            return exec(sqls, null, ps);
        }

        private int exec(string[] sqls, NpgsqlConnection conn, NpgsqlParameter[] ps)
        {
            bool close = false;
            // current tracks the statement in progress, so the log names the one that failed.
            string current = null;
            try
            {
                conn = open(conn, out close);
                // Disposing the transaction without Commit rolls it back, so a failure in any
                // statement undoes the earlier ones.
                using (NpgsqlTransaction tr = conn.BeginTransaction())
                {
                    int count = 0;
                    foreach (string sql in sqls)
                    {
                        current = sql;
                        // Blank entries are skipped, so callers can pass optional statements as
                        // empty strings.
                        if (string.IsNullOrWhiteSpace(sql)) continue;
                        using (NpgsqlCommand cmd = command(sql, conn, tr, ps))
                        {
                            int n = cmd.ExecuteNonQuery();
                            // ExecuteNonQuery gives -1 for statements without a row count; only
                            // positive counts are summed, e.g. an update of 2 rows plus a DDL
                            // statement returns 2.
                            if (n > 0) count += n;
                        }
                    }
                    tr.Commit();
                    return count;
                }
            }
            catch (Exception ex)
            {
                log_sql(ex, current);
                throw;
            }
            finally
            {
                if (close) conn.Close();
            }
        }

        private DataTable try_query(string sql, params NpgsqlParameter[] ps)
        {
            // Any error, already logged by query, becomes null.
            try { return query(sql, ps); }
            catch { return null; }
        }

        private string try_scalar(string sql, params NpgsqlParameter[] ps)
        {
            try { return scalar(sql, ps); }
            catch { return null; }
        }

        private double scalar_double(string sql, double default_, params NpgsqlParameter[] ps)
        {
            string s = try_scalar(sql, ps);
            double d;
            // Example: "12.5" gives 12.5; null, an error or text that does not parse gives
            // default_. The parse uses the current culture.
            return s != null && double.TryParse(s, out d) ? d : default_;
        }

        /// <summary>
        /// Runs the SQL text as given, with no parameters; returns null on error.
        /// </summary>
        public DataTable Get_Data(string sql)
        {
            return try_query(sql);
        }

        /// <summary>
        /// Runs on the caller's connection and leaves it open when it was already open; returns
        /// null on error.
        /// </summary>
        public DataTable Get_Data_b(string sql, NpgsqlConnection conn)
        {
            try { return query(sql, conn, new NpgsqlParameter[0]); }
            catch { return null; }
        }

        /// <summary>
        /// Async variant on its own connection that logs the error and returns null, where query
        /// would rethrow. ConfigureAwait(false) lets the continuation run off the request context.
        /// </summary>
        public async Task<DataTable> Get_Data_async(string sql)
        {
            try
            {
                using (NpgsqlConnection conn = new NpgsqlConnection(conn_string ?? get_conn_string()))
                {
                    await conn.OpenAsync().ConfigureAwait(false);
                    using (NpgsqlCommand cmd = new NpgsqlCommand(sql, conn))
                    using (NpgsqlDataReader r = await cmd.ExecuteReaderAsync().ConfigureAwait(false))
                    {
                        DataTable dt = new DataTable();
                        dt.Load(r);
                        return dt;
                    }
                }
            }
            catch (Exception ex)
            {
                log_sql(ex, sql);
                return null;
            }
        }

        /// <summary>
        /// Returns the first column of the first row as text, or null when there is none or on
        /// error.
        /// </summary>
        public string excute_query(string sql)
        {
            return try_scalar(sql);
        }

        /// <summary>
        /// Runs one statement outside any transaction and returns its row count, or -1 after
        /// logging an error.
        /// </summary>
        public int excute_query_update_del(string sql)
        {
            try
            {
                using (NpgsqlConnection conn = open())
                using (NpgsqlCommand cmd = new NpgsqlCommand(sql, conn))
                {
                    return cmd.ExecuteNonQuery();
                }
            }
            catch (Exception ex)
            {
                log_sql(ex, sql);
                return -1;
            }
        }

        /// <summary>
        /// Goes through ExecuteTransaction, so the single statement still runs in a transaction on
        /// the given connection; returns -1 on error.
        /// </summary>
        public int excute_query_update_del_b(string sql, NpgsqlConnection conn)
        {
            return ExecuteTransaction(new string[] { sql }, conn);
        }

        public List<ArrayList> excute_query_list(string sql)
        {
            // null marks a failed query, while an empty result gives an empty list; each row
            // becomes an ArrayList of its column values.
            DataTable dt = try_query(sql);
            if (dt == null) return null;
            List<ArrayList> rows = new List<ArrayList>();
            foreach (DataRow row in dt.Rows)
                rows.Add(new ArrayList(row.ItemArray));
            return rows;
        }

        // All statements in one transaction; the sum of affected rows, or -1 (rolled back) on error.
        public int ExecuteTransaction(string[] sqls)
        {
            return ExecuteTransaction(sqls, null);
        }

        public int ExecuteTransaction(string sql1)
        {
            return ExecuteTransaction(new string[] { sql1 });
        }

        public int ExecuteTransaction(string sql1, string sql2)
        {
            return ExecuteTransaction(new string[] { sql1, sql2 });
        }

        public int ExecuteTransaction(string sql1, string sql2, string sql3)
        {
            return ExecuteTransaction(new string[] { sql1, sql2, sql3 });
        }

        /// <summary>
        /// All the ExecuteTransaction overloads end here; exec's rethrown error, already logged,
        /// becomes -1.
        /// </summary>
        public int ExecuteTransaction(string[] sqls, NpgsqlConnection conn)
        {
            try { return exec(sqls, conn, new NpgsqlParameter[0]); }
            catch { return -1; }
        }

        public void insert_log(string text)
        {
            // logs(name unique) is created by the home page; a failed insert is not an error worth
            // a file entry.
            try
            {
                using (NpgsqlConnection conn = open())
                using (NpgsqlCommand cmd = new NpgsqlCommand(
                    "insert into logs(name) values(@name) on conflict (name) do nothing", conn))
                {
                    cmd.Parameters.Add(p("name", text));
                    cmd.ExecuteNonQuery();
                }
            }
            catch { }
        }

        public static void WriteErrorToFile(Exception ex)
        {
            // The timestamp uses the invariant culture so that every line has the same format in
            // any locale.
            string line = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                + " " + (ex == null ? "(null)" : ex.ToString()) + Environment.NewLine;
            lock (log_lock)
            {
                // Appends to App_Data/errors.log under the application root. When there is no root
                // (outside a hosted application) or that write fails, it falls back to
                // dortenor_errors.log in the temp folder, and a failure there is dropped, so
                // logging never throws.
                try
                {
                    string root = HttpRuntime.AppDomainAppPath;
                    if (root == null) throw new InvalidOperationException();
                    string dir = Path.Combine(root, "App_Data");
                    Directory.CreateDirectory(dir);
                    File.AppendAllText(Path.Combine(dir, "errors.log"), line);
                }
                catch
                {
                    try { File.AppendAllText(Path.Combine(Path.GetTempPath(), "dortenor_errors.log"), line); }
                    catch { }
                }
            }
        }

        #endregion

        #region currency, accounts, documents

        private const string rate_sql = @"(case when @curr='0' or @curr='' then 1 else COALESCE(
 (select price from currency_price where curr_id=@curr::int and price>0
  and COALESCE(nullif(@date,'')::date,current_date) between f_date and COALESCE(t_date,COALESCE(nullif(@date,'')::date,current_date))
  order by f_date desc limit 1),1) end)";

        public double get_currency_price(string curr_id, string date)
        {
            // 1 for the local currency (0) and when no rate covers the date.
            return scalar_double("select " + rate_sql, 1, p("curr", curr_id ?? "0"), p("date", date ?? ""));
        }

        /// <summary>
        /// Only opening entries (bill_id -1) of the company, matched by voucher id p_id or by the
        /// row's own id, with at most one row. cr_amount holds the amount when the customer is the
        /// source side (cus_id), db_amount when it is the target side.
        /// </summary>
        public DataTable get_open_tr(string p_id, string comp_id)
        {
            // Same fields, in the same order, as the opening-entry list hands to add_open_tr.aspx.
            return try_query(@"select a.id, b.id b_id,b.name cus_name,a.date_,
(case when a.cus_id=b.id then a.out else 0 end) cr_amount,
(case when a.t_cus_id=b.id then a.out else 0 end) db_amount,a.remarks,c.name curr_name,
(select name from customers where id=a.fund_id) fund_name,
(select aa.name from cc_customers aa where aa.id=a.cc_cus_id) cc_name
from transactions a,customers b,currency c
where (a.cus_id=b.id or a.t_cus_id=b.id) and b.id!=a.fund_id and a.curr_id=c.id and a.bill_id=-1
and a.comp_id=@comp::int and (a.p_id=@p_id::bigint or a.id=@p_id::bigint)
order by a.id limit 1", p("comp", comp_id), p("p_id", p_id));
        }

        public string get_br_id_param1(string param, string comp_id)
        {
            // "-1"/"-2": the company's special (negative id) branch of that number; "0": its first
            // real branch. Falls back to the first real branch, then to the parameter itself.
            string id = try_scalar(@"select id from branches where comp_id=@comp::int
 and (id=@param::int or id>=0) order by (id=@param::int) desc, id limit 1", p("comp", comp_id), p("param", param));
            // When no row matches or the query fails, the parameter itself is returned, e.g. "0"
            // stays "0".
            return id ?? param;
        }

        /// <summary>
        /// Exact name within the company, the lowest id among duplicates; null when absent or on
        /// error.
        /// </summary>
        public string[] get_account_id(string name, string comp_id)
        {
            DataTable dt = try_query("select id::text,name from customers where name=@name and comp_id=@comp::int order by id limit 1",
                p("name", name), p("comp", comp_id));
            return dt == null || dt.Rows.Count == 0 ? null : new string[] { dt.Rows[0][0].ToString(), dt.Rows[0][1].ToString() };
        }

        /// <summary>
        /// The balance is the amounts where the account is the target (t_cus_id) minus those where
        /// it is the source (cus_id), in curr_id only. Example: in 500 and 120 with 200 out gives
        /// 420. Returns 0 when there are no rows or on error.
        /// </summary>
        public double get_account_bal(string acc_name, string comp_id, string curr_id)
        {
            return scalar_double(@"select COALESCE(sum(case when a.t_cus_id=b.id then a.out else 0 end)
 -sum(case when a.cus_id=b.id then a.out else 0 end),0)
from transactions_v a,customers b
where b.name=@name and b.comp_id=@comp::int and a.comp_id=b.comp_id
and (a.cus_id=b.id or a.t_cus_id=b.id) and a.curr_id=@curr::int", 0,
                p("name", acc_name), p("comp", comp_id), p("curr", curr_id));
        }

        /// <summary>
        /// An empty tr_id turns the p_id filter off, so every line of that session and user counts.
        /// </summary>
        public double get_doc_account_pending(string session_id, string user_id, string tr_id, string comp_id)
        {
            // Total of the voucher lines being edited in this session.
            return scalar_double(@"select COALESCE(sum(out),0) from tr_p_temps
where session_id=@s and user_id=@u::int and (nullif(@tr,'') is null or p_id=nullif(@tr,'')::bigint)", 0,
                p("s", session_id), p("u", user_id), p("tr", tr_id ?? ""));
        }

        /// <summary>
        /// Example: highest saved id 41 and highest id being edited 43 give "44"; both empty gives
        /// "1". Not limited to a company.
        /// </summary>
        public string get_doc_tr_id2()
        {
            // Next voucher id, past both saved vouchers and vouchers being edited.
            return try_scalar(@"select greatest((select COALESCE(max(p_id),0) from transactions),
 (select COALESCE(max(p_id),0) from tr_p_temps))+1");
        }

        public int get_doc_tr_id_check2(string doc_ref_no, int type, string tr_id, string comp_id)
        {
            // Count of saved vouchers of this type that already hold the voucher id tr_id.
            string s = try_scalar(@"select count(*) from transactions where bill_id=-3 and p_id<>0 and tr_type=@type
 and comp_id=@comp::int and p_id::text=@tr", p("type", type), p("comp", comp_id), p("tr", tr_id ?? ""));
            // count(*) parsed as an int; 0 when the query fails.
            return s == null ? 0 : int.Parse(s);
        }

        public int get_doc_tr_id_check3(string doc_ref_no, int type, string tr_id, string fund_name, string comp_id)
        {
            // Count of other vouchers of this type and fund that already use the number doc_ref_no.
            string s = try_scalar(@"select count(*) from transactions a where a.bill_id=-3 and a.p_id<>0 and a.tr_type=@type
 and a.comp_id=@comp::int and a.p_ref_no::text=@no and a.p_id::text<>@tr
 and a.cash_id=(select id from customers where name=@fund and comp_id=@comp::int limit 1)",
                p("type", type), p("comp", comp_id), p("no", doc_ref_no ?? ""), p("tr", tr_id ?? ""), p("fund", fund_name));
            return s == null ? 0 : int.Parse(s);
        }

        public int get_bill_tr_id_check2(string doc_ref_no, int cash_type, string comp_id)
        {
            // Count of bills of the session's bill kind already numbered doc_ref_no.
            HttpContext ctx = HttpContext.Current;
            // Without a session tr_type the parameter is NULL, and the type condition matches
            // every bill kind.
            string tr_type = ctx != null && ctx.Session != null && ctx.Session["tr_type"] != null
                ? ctx.Session["tr_type"].ToString() : null;
            string s = try_scalar(@"select count(*) from bills where comp_id=@comp::int and bill_no2::text=@no
 and (@type::int is null or tr_type=@type::int)", p("comp", comp_id), p("no", doc_ref_no ?? ""), p("type", tr_type));
            return s == null ? 0 : int.Parse(s);
        }

        /// <summary>
        /// Example: p_id -2 gives every line of the session; p_id 57 gives only the lines of
        /// voucher 57.
        /// </summary>
        public DataTable get_tr_currency_list(string p_id, string user_id, string session_id)
        {
            // Foreign currencies on the lines being edited (p_id below zero is a document kind
            // code, not a voucher id, and does not filter).
            return try_query(@"select distinct c.id,c.name from tr_p_temps a,currency c
where (c.id=a.curr_id or c.id=a.p_curr_id) and c.id<>0 and a.session_id=@s and a.user_id=@u::int
and (@p::bigint<0 or a.p_id=@p::bigint) order by c.id", p("s", session_id), p("u", user_id), p("p", p_id));
        }

        #endregion

        #region items and stock

        // Unit given by name (as the screens do) or by id.
        private const string unit_sql = @"COALESCE((select ui.u_val from unit_item ui,units u where ui.unit_id=u.id
 and ui.item_id=@item::int and (u.name=@unit or u.id::text=@unit) order by (u.name=@unit) desc limit 1),1)";

        public string[] get_item_id(string item_name, string comp_id)
        {
            // By name, item barcode or unit barcode: id, name and the unit name that matched
            // (the base unit unless a unit barcode matched).
            DataTable dt = try_query(@"select a.id::text,a.name,COALESCE(
 (select u.name from unit_item ui,units u where ui.unit_id=u.id and ui.item_id=a.id and ui.barcode=@name limit 1),
 (select u.name from units u where u.id=a.unit_id),'') unit_name
from items a where a.comp_id=@comp::int and a.is_active=1
and (a.name=@name or a.barcode=@name or exists(select 1 from unit_item ui where ui.item_id=a.id and ui.barcode=@name))
order by (a.name=@name) desc,a.id limit 1", p("name", item_name), p("comp", comp_id));
            // The order by puts an exact name match before barcode matches, with ties going to the
            // lowest id; null when nothing matches or on error.
            if (dt == null || dt.Rows.Count == 0) return null;
            return new string[] { dt.Rows[0][0].ToString(), dt.Rows[0][1].ToString(), dt.Rows[0][2].ToString() };
        }

        /// <summary>
        /// Unlike get_item_id, this matches the exact name only and takes the newest (highest) id.
        /// </summary>
        public string[] get_item_id2(string item_name, string comp_id)
        {
            DataTable dt = try_query("select id::text,name from items where name=@name and comp_id=@comp::int order by id desc limit 1",
                p("name", item_name), p("comp", comp_id));
            return dt == null || dt.Rows.Count == 0 ? null : new string[] { dt.Rows[0][0].ToString(), dt.Rows[0][1].ToString() };
        }

        /// <summary>
        /// u_val is the number of base units in unit_id for this item, or 1 when the item has no
        /// such unit. Example: a box of 12 gives 12.
        /// </summary>
        public double get_item_u_val(string item_id, string unit_id, string comp_id)
        {
            return scalar_double("select " + unit_sql, 1, p("item", item_id), p("unit", unit_id));
        }

        public double get_item_price(string item_id, string curr_id, int tr_type, bool is_back, string b_tr_id,
            int tr_type2, string unit_id)
        {
            // Price for one unit_id, in curr_id: a return takes the line price of the returned
            // bill; purchase kinds the last purchase price; others the current sale price.
            // Stored prices are per base unit.
            bool purchase = tr_type2 == 2 || tr_type2 == 21;
            // Purchase kinds prefer cost_price and the others sls_u_price, each falling back to
            // the other when zero.
            string col = purchase ? "COALESCE(nullif(t.cost_price,0),t.sls_u_price,0)" : "COALESCE(nullif(t.sls_u_price,0),t.cost_price,0)";
            string sql;
            // A return with a real bill id (not null, empty or "0") takes the first line for this
            // item on that bill.
            if (is_back && b_tr_id != null && b_tr_id != "0" && b_tr_id.Length > 0)
                sql = "select " + col + " from bill_transactions t where t.bill_id=@b::int and t.item_id=@item::int order by t.id limit 1";
            else if (purchase)
                sql = "select " + col + @" from bill_transactions t,bills b where t.bill_id=b.id and b.tr_type=@type
 and b.is_back=0 and t.item_id=@item::int and b.curr_id=@curr::int order by b.date_ desc,b.id desc limit 1";
            else
                sql = @"select sls_u_price from item_price where item_id=@item::int and curr_id=@curr::int
 order by date_ desc,id desc limit 1";
            // An empty curr_id becomes 0, the local currency; no price found gives 0.
            double base_price = scalar_double(sql, 0, p("b", b_tr_id), p("item", item_id), p("type", tr_type2),
                p("curr", string.IsNullOrEmpty(curr_id) ? "0" : curr_id));
            // Example: a base price of 2.50 per piece and a box of 12 give 30.
            return base_price * get_item_u_val(item_id, unit_id, null);
        }

        // Average cost per base unit in local currency, from items_cost_calc.
        public double get_item_cost(string item_id)
        {
            // The latest row by rowid, across all branches and dates; 0 when there is none.
            return scalar_double("select n_u from items_cost_calc where item_id=@item::int order by rowid desc limit 1",
                0, p("item", item_id));
        }

        public double get_item_cost(string item_id, string date, string comp_id)
        {
            // The latest row on or before date (today when empty), ordered by newest date and then
            // rowid.
            return scalar_double(@"select n_u from items_cost_calc where item_id=@item::int
 and date_<=COALESCE(nullif(@date,'')::date,current_date) order by date_ desc,rowid desc limit 1",
                0, p("item", item_id), p("date", date ?? ""));
        }

        public double get_item_cost2(string item_id, string unit_id, string curr_id, string date, string br_id, string tr_id)
        {
            // Cost of one unit_id in curr_id at the branch (any branch when it has none), not
            // counting the bill tr_id itself.
            double cost = scalar_double(@"select n_u from items_cost_calc where item_id=@item::int
 and date_<=COALESCE(nullif(@date,'')::date,current_date) and bill_id is distinct from nullif(@tr,'')::int
 order by (br_id::text=@br) desc,date_ desc,rowid desc limit 1",
                0, p("item", item_id), p("date", date ?? ""), p("tr", tr_id ?? ""), p("br", br_id ?? ""));
            // Example: a cost of 4 per piece, a box of 12 and a rate of 3.75 give 4×12/3.75 = 12.8
            // in that currency. A missing rate counts as 1, as in get_currency_price.
            return cost * get_item_u_val(item_id, unit_id, null) / get_currency_price(curr_id, date);
        }

        public double get_item_cost_adj(string item_id, string date, string comp_id, string unit_id, string curr_id)
        {
            // The same formula without the branch and bill filters: the dated cost × unit size ÷
            // rate.
            return get_item_cost(item_id, date, comp_id) * get_item_u_val(item_id, unit_id, comp_id)
                / get_currency_price(curr_id, date);
        }

        public DataTable update_item_qty_balance(int tr_id, int item_no, int br_id, int tr_type, bool is_back,
            bool show_all, string user_id, string session_id, bool flag)
        {
            // flag (expiry-date tracking) keeps one row per date; otherwise one row per item and
            // branch. Columns: br_id, item_name (the item id), item_qty, item_date.
            string sql = flag
                ? "select br_id,item_name,item_qty,item_date from get_item_qty_e_date(@tr,@item,@br,@type,@back,@all,@u::int,@s)"
                : @"select br_id,item_name,sum(item_qty) item_qty,null::date item_date
 from get_item_qty_e_date(@tr,@item,@br,@type,@back,@all,@u::int,@s) group by br_id,item_name";
            // Returns null on error; the quantities come from the database function
            // get_item_qty_e_date.
            return try_query(sql, p("tr", tr_id), p("item", item_no), p("br", br_id), p("type", tr_type),
                p("back", is_back), p("all", show_all), p("u", user_id), p("s", session_id));
        }

        public Task<DataTable> update_item_qty_balance_Async(int tr_id, int item_no, int br_id, int tr_type, bool is_back,
            bool show_all, string user_id, string session_id, bool flag)
        {
            // Runs the synchronous query on a thread-pool thread, where HttpContext.Current is not
            // set. Without conn_string, the connection is therefore built from db_ip and the
            // default database name, not from the session.
            return Task.Run(() => update_item_qty_balance(tr_id, item_no, br_id, tr_type, is_back, show_all, user_id, session_id, flag));
        }

        public void recreate_items_calc()
        {
            // Rebuilds items_cost_calc from the saved bills: one row per line and branch, with the
            // running quantity (n_q), moving average cost (n_u) and value (n_t) per item and
            // branch. Quantities are in base units, prices per base unit in local currency.
            // A transfer (3) gives an out row at br_id and an in row at to_br_id. name is the bill's party
            // (customer, else param2, else the document type): report 8 matches it with the customer.
            const string lines = @"select b.id bill_id,b.tr_type,COALESCE(b.is_back,0) is_back,COALESCE(b.adj_id,0) adj_id,
 b.date_,b.br_id,b.to_br_id,COALESCE((select c.name from customers c where c.id=b.cus_id and c.comp_id=b.comp_id),nullif(b.param2,''),tt.name,'') doc_name,b.bill_no2,t.item_id,t.e_date,
 (COALESCE(t.qty,0)*COALESCE(t.u_val,1))::numeric q,
 (case when b.curr_price=0 or b.curr_price is null then 1 else b.curr_price end) rate,
 COALESCE(nullif(t.cost_price,0),t.sls_u_price,0) pc,COALESCE(nullif(t.sls_u_price,0),t.cost_price,0) ps,
 COALESCE(t.d_val,0) d_val,COALESCE(t.u_cost2,0) u_cost2
from bills b join bill_transactions t on t.bill_id=b.id left join tran_type tt on tt.id=b.tr_type
where b.tr_type in (0,1,2,3,4,11,21) and t.item_id is not null
order by b.date_,b.id,t.id";
            const string ins = @"insert into items_cost_calc(item_id,br_id,bill_id,tr_type,is_back,adj_id,date_,name,bill_no2,
 i_q,i_u,o_q,o_u,r_u,n_q,n_u,n_t,e_date) values(@item,@br,@bill,@type,@back,@adj,@date,@name,@no,
 @iq,@iu,@oq,@ou,@ru,@nq,@nu,@nt,@edate)";
            try
            {
                using (NpgsqlConnection conn = open())
                using (NpgsqlTransaction tr = conn.BeginTransaction())
                {
                    // The exclusive lock keeps other writers off items_cost_calc until commit, so
                    // the delete and the reinsert become visible as one change.
                    new NpgsqlCommand("lock table items_cost_calc in exclusive mode", conn, tr).ExecuteNonQuery();
                    // All lines are loaded into memory first, because the same connection then
                    // runs the inserts and its reader must be closed before the next command.
                    DataTable dt = new DataTable();
                    using (NpgsqlCommand cmd = new NpgsqlCommand(lines, conn, tr))
                    using (NpgsqlDataReader r = cmd.ExecuteReader())
                        dt.Load(r);
                    new NpgsqlCommand("delete from items_cost_calc", conn, tr).ExecuteNonQuery();

                    // state maps "item|branch" to {running qty, average cost}. Rows arrive ordered
                    // by date, bill and line, so the averages build up in document order.
                    Dictionary<string, decimal[]> state = new Dictionary<string, decimal[]>(); // item|br -> {qty, avg cost}
                    using (NpgsqlCommand cmd = new NpgsqlCommand(ins, conn, tr))
                    {
                        foreach (DataRow row in dt.Rows)
                        {
                            int type = Convert.ToInt32(row["tr_type"]);
                            int back = Convert.ToInt32(row["is_back"]);
                            int adj = Convert.ToInt32(row["adj_id"]);
                            decimal q = Convert.ToDecimal(row["q"]);
                            decimal rate = Convert.ToDecimal(row["rate"]);
                            // extra is the per-unit share of u_cost2 minus d_val, added to the
                            // purchase cost. Example: q 10, u_cost2 30 and d_val 10 give 2 per
                            // unit.
                            decimal extra = q == 0 ? 0 : (Convert.ToDecimal(row["u_cost2"]) - Convert.ToDecimal(row["d_val"])) / q;
                            // Prices are per base unit in the bill's currency; rate (1 when zero
                            // or null) converts them to the local currency.
                            decimal pc = Convert.ToDecimal(row["pc"]) * rate;
                            decimal ps = Convert.ToDecimal(row["ps"]) * rate;
                            // A transfer leaves br_id at its current average and, when to_br_id is
                            // set, enters to_br_id at that same cost.
                            if (type == 3)
                            {
                                decimal cost = avg(state, row, row["br_id"]);
                                add_calc_row(cmd, state, row, row["br_id"], 0, 0, q, cost, 0);
                                if (row["to_br_id"] != DBNull.Value)
                                    add_calc_row(cmd, state, row, row["to_br_id"], q, cost, 0, 0, 0);
                                continue;
                            }
                            // Stock comes in for non-return purchases (2, 21), sale returns (1
                            // with is_back 1), type 0, and type 4 with adj_id 2 or 4; every other
                            // line goes out.
                            bool in_ = (type == 2 || type == 21) && back == 0 || type == 1 && back == 1 || type == 0
                                || type == 4 && (adj == 2 || adj == 4);
                            decimal cur = avg(state, row, row["br_id"]);
                            if (in_)
                            {
                                // Unit value in: a sale return uses ps, type 4 uses pc or the
                                // current average when pc is zero, and purchases use pc plus extra
                                // converted. For a sale return cost_in and ru are the current
                                // average, so the return does not move the average by its sale
                                // price.
                                decimal iu = type == 1 ? ps : (type == 4 ? (pc > 0 ? pc : cur) : pc + extra * rate);
                                decimal cost_in = type == 1 ? cur : iu;
                                add_calc_row(cmd, state, row, row["br_id"], q, iu, 0, 0, type == 1 ? cur : 0, cost_in);
                            }
                            else
                            {
                                // Unit value out: sales (1) and type 11 use ps, purchase returns
                                // (2) use pc, and other kinds use the current average. Outgoing
                                // quantities never change the average.
                                decimal ou = type == 1 || type == 11 ? ps : (type == 2 ? pc : cur);
                                add_calc_row(cmd, state, row, row["br_id"], 0, 0, q, ou, 0);
                            }
                        }
                    }
                    tr.Commit();
                }
            }
            catch (Exception ex)
            {
                // Errors are only logged; the uncommitted transaction is rolled back on dispose,
                // so the previous items_cost_calc rows remain.
                log_sql(ex, "recreate_items_calc");
            }
        }

        /// <summary>
        /// Gives 0 for an item and branch not seen yet.
        /// </summary>
        private static decimal avg(Dictionary<string, decimal[]> state, DataRow row, object br)
        {
            decimal[] s;
            return state.TryGetValue(row["item_id"] + "|" + br, out s) ? s[1] : 0;
        }

        private static void add_calc_row(NpgsqlCommand cmd, Dictionary<string, decimal[]> state, DataRow row, object br,
            decimal iq, decimal iu, decimal oq, decimal ou, decimal ru, decimal? cost_in = null)
        {
            string key = row["item_id"] + "|" + br;
            decimal[] s;
            // A new key starts at zero quantity and zero cost.
            if (!state.TryGetValue(key, out s)) { s = new decimal[2]; state[key] = s; }
            if (iq > 0)
            {
                decimal c = cost_in ?? iu;
                decimal nq = s[0] + iq;
                // Weighted average: (old qty × old avg + in qty × cost) / new qty; with no
                // positive stock the incoming cost replaces it. Example: 10 at 4 plus 5 at 7 gives
                // 75/15 = 5.
                s[1] = s[0] > 0 && nq != 0 ? (s[0] * s[1] + iq * c) / nq : c;
                s[0] = nq;
            }
            // The quantity may go negative; a later receipt then sets the average to its own cost,
            // because s[0] > 0 fails.
            s[0] -= oq;
            // The same command is reused for every row, so its parameters are cleared first.
            cmd.Parameters.Clear();
            cmd.Parameters.Add(p("item", row["item_id"]));
            cmd.Parameters.Add(p("br", br));
            cmd.Parameters.Add(p("bill", row["bill_id"]));
            cmd.Parameters.Add(p("type", row["tr_type"]));
            cmd.Parameters.Add(p("back", row["is_back"]));
            cmd.Parameters.Add(p("adj", row["adj_id"]));
            cmd.Parameters.Add(p("date", row["date_"]));
            cmd.Parameters.Add(p("name", row["doc_name"]));
            cmd.Parameters.Add(p("no", row["bill_no2"]));
            cmd.Parameters.Add(p("iq", iq));
            // Unit values are rounded to 6 decimals, while the running state keeps full precision;
            // nt is the unrounded product rounded once.
            cmd.Parameters.Add(p("iu", Math.Round(iu, 6)));
            cmd.Parameters.Add(p("oq", oq));
            cmd.Parameters.Add(p("ou", Math.Round(ou, 6)));
            cmd.Parameters.Add(p("ru", Math.Round(ru, 6)));
            cmd.Parameters.Add(p("nq", s[0]));
            cmd.Parameters.Add(p("nu", Math.Round(s[1], 6)));
            cmd.Parameters.Add(p("nt", Math.Round(s[0] * s[1], 6)));
            cmd.Parameters.Add(p("edate", row["e_date"]));
            cmd.ExecuteNonQuery();
        }

        #endregion

        #region bills and printing

        /// <summary>
        /// Shared bill-header select: names default to empty and amounts to 0, the customer name
        /// falls back to param2, and tax_per is the highest tax rate on any line. tot_amount
        /// repeats amount.
        /// </summary>
        private const string bill_hdr_sql = @"select b.id,b.tr_type,b.comp_id,b.bill_no2,b.date_,COALESCE(b.time_,'') time_,
 COALESCE(b.is_back,0) is_back,COALESCE(b.remarks,'') remarks,
 COALESCE(b.amount,0) amount,COALESCE(b.d_amount,0) d_amount,COALESCE(b.tax_amount,0) tax_amount,COALESCE(b.cost2,0) cost2,
 COALESCE(b.amount,0) tot_amount,
 COALESCE(c.name,'') comp_name,COALESCE(c.tax_no,'') tax_no,
 COALESCE(cu.name,b.param2,'') cus_name,COALESCE(cu.vat_no,'') cus_vat_no,
 COALESCE((select max(x.per) from bill_transactions t,tax x where t.bill_id=b.id and x.id=t.tax_id),0) tax_per,
 COALESCE(tt.name,'') tr_name
from bills b left join companies c on c.id=b.comp_id left join customers cu on cu.id=b.cus_id
 left join tran_type tt on tt.id=b.tr_type";

        public DataTable get_bill_info_qr(string comp_id, string tr_id, string tr_type)
        {
            // The id, company and type must all match, so a bill under another company or type
            // gives no row.
            return try_query(bill_hdr_sql + " where b.id=@id::int and b.comp_id=@comp::int and b.tr_type=@type::int",
                p("id", tr_id), p("comp", comp_id), p("type", tr_type));
        }

        public DataTable get_bill_info2(string tr_id)
        {
            // Thermal print header: f5 = return flag, f7 = document kind, total = net.
            return try_query(@"select h.*,h.is_back f5,h.tr_name f7,h.tot_amount total from (" + bill_hdr_sql
                + " where b.id=@id::int) h", p("id", tr_id));
        }

        public DataTable get_bill_info(string tr_id)
        {
            // Thermal print lines: f2 no, f3 date, f4 customer, f5 item, f6 line total, f7 qty,
            // f11 bill remarks, f13 line remark ("." = none), f14 unit price, f15 unit.
            return try_query(@"select b.id f1,b.bill_no2::text f2,b.date_::text f3,COALESCE(cu.name,b.param2,'') f4,
 i.name f5,round(COALESCE(t.qty,0)*COALESCE(t.u_val,1)*COALESCE(nullif(t.sls_u_price,0),t.cost_price,0),3) f6,
 COALESCE(t.qty,0) f7,COALESCE(b.remarks,'') f11,COALESCE(nullif(t.remark,''),'.') f13,
 round(COALESCE(t.u_val,1)*COALESCE(nullif(t.sls_u_price,0),t.cost_price,0),3) f14,
 COALESCE(' '||u.name,'') f15
from bills b join bill_transactions t on t.bill_id=b.id join items i on i.id=t.item_id
 left join customers cu on cu.id=b.cus_id left join units u on u.id=t.unit_id
where b.id=@id::int order by t.id", p("id", tr_id));
        }

        /// <summary>
        /// The line price is per unit_id (u_val × base price), and the line total is qty × that
        /// price; the last two invoice_item arguments are always 0.
        /// </summary>
        public invoice_item[] get_bill_info_items(string comp_id, string tr_id, string tr_type)
        {
            DataTable dt = try_query(@"select t.item_id::text id,i.name,COALESCE(u.name,'') unit_name,COALESCE(t.qty,0) qty,
 COALESCE(t.u_val,1)*COALESCE(nullif(t.sls_u_price,0),t.cost_price,0) price
from bills b join bill_transactions t on t.bill_id=b.id join items i on i.id=t.item_id left join units u on u.id=t.unit_id
where b.id=@id::int and b.comp_id=@comp::int and b.tr_type=@type::int order by t.id",
                p("id", tr_id), p("comp", comp_id), p("type", tr_type));
            // An empty array rather than null on error, so callers can loop without a check.
            if (dt == null) return new invoice_item[0];
            return dt.Rows.Cast<DataRow>().Select(r => new invoice_item(r["id"].ToString(), r["name"].ToString(),
                r["unit_name"].ToString(), Convert.ToDecimal(r["qty"]), Convert.ToDecimal(r["price"]),
                Convert.ToDecimal(r["qty"]) * Convert.ToDecimal(r["price"]), 0, 0)).ToArray();
        }

        /// <summary>
        /// The company row for print headers; null on error.
        /// </summary>
        public DataTable header_info(string comp_id)
        {
            return try_query("select id,name,address,gsm,tax_no,logo,param1,param2 from companies where id=@comp::int", p("comp", comp_id));
        }

        public string get_thermal_remarks()
        {
            // An empty string instead of null when setting 8 is missing.
            return get_sys_conf("8") ?? "";
        }

        public byte[] generate_qr(string comp_id, string tr_id, string tr_type)
        {
            // E-invoice QR payload: TLV (tag byte, length byte, UTF-8 value) of seller name, VAT
            // number, time stamp, invoice total with VAT, VAT total.
            DataTable dt = get_bill_info_qr(comp_id, tr_id, tr_type);
            // An unknown bill or a failed query gives an empty payload.
            if (dt == null || dt.Rows.Count == 0) return new byte[0];
            DataRow r = dt.Rows[0];
            // A missing date uses the current time; a time_ that parses replaces the time of day,
            // e.g. time_ "14:05:00" gives that day at 14:05:00.
            DateTime date = r["date_"] == DBNull.Value ? DateTime.Now : Convert.ToDateTime(r["date_"]);
            TimeSpan time;
            if (TimeSpan.TryParse(r["time_"].ToString(), CultureInfo.InvariantCulture, out time)) date = date.Date + time;
            string[] values = {
                r["comp_name"].ToString(), r["tax_no"].ToString(),
                date.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture),
                Convert.ToDecimal(r["tot_amount"]).ToString("0.00", CultureInfo.InvariantCulture),
                Convert.ToDecimal(r["tax_amount"]).ToString("0.00", CultureInfo.InvariantCulture) };
            List<byte> tlv = new List<byte>();
            for (int i = 0; i < values.Length; i++)
            {
                byte[] v = Encoding.UTF8.GetBytes(values[i]);
                // Values are cut to 255 bytes so their length fits the single length byte.
                if (v.Length > 255) v = v.Take(255).ToArray();
                // Tags run from 1 to 5 in the order of values. Example: seller "ABC" gives the
                // bytes 1, 3, 'A', 'B', 'C'.
                tlv.Add((byte)(i + 1));
                tlv.Add((byte)v.Length);
                tlv.AddRange(v);
            }
            return tlv.ToArray();
        }

        // The grid's export goes through an ASPxGridViewExporter: the one the control already has
        // for that grid, or a new one placed beside the grid.
        private static ASPxGridViewExporter exporter_for(Control owner, ASPxGridView grid)
        {
            // The search starts at owner, or else at the grid's naming container; a new exporter
            // is made only when none there targets this grid.
            ASPxGridViewExporter found = find_exporter(owner ?? grid.NamingContainer, grid.ID);
            if (found != null) return found;
            ASPxGridViewExporter exporter = new ASPxGridViewExporter();
            exporter.ID = grid.ID + "_exporter";
            exporter.GridViewID = grid.ID;
            Control container = grid.Parent ?? grid.NamingContainer;
            if (container != null) container.Controls.Add(exporter);
            return exporter;
        }

        /// <summary>
        /// Depth-first search of the control tree for an exporter whose GridViewID equals grid_id;
        /// the first one found wins.
        /// </summary>
        private static ASPxGridViewExporter find_exporter(Control c, string grid_id)
        {
            if (c == null) return null;
            ASPxGridViewExporter e = c as ASPxGridViewExporter;
            if (e != null && e.GridViewID == grid_id) return e;
            foreach (Control child in c.Controls)
            {
                e = find_exporter(child, grid_id);
                if (e != null) return e;
            }
            return null;
        }

        public void export_pdf(Control owner, ASPxGridView grid, string title)
        {
            exporter_for(owner, grid).WritePdfToResponse(title);
        }

        public void export_pdf(Control owner, ASPxGridViewExporter exporter, string title)
        {
            exporter.WritePdfToResponse(title);
        }

        /// <summary>
        /// With no owner, the exporter search starts at the grid's naming container.
        /// </summary>
        public void export_xls(ASPxGridView grid, string file_name)
        {
            exporter_for(null, grid).WriteXlsToResponse(file_name);
        }

        public void export_xlsx(ASPxGridView grid, string file_name)
        {
            exporter_for(null, grid).WriteXlsxToResponse(file_name);
        }

        #endregion

        #region upgrade, licence

        public void upgrade_db()
        {
            // Brings the database to app_ver: when its app_ver row is missing, applies the shipped
            // database/*.sql scripts in name order (each in its own transaction) and records the
            // row once all of them succeeded.
            if (try_scalar("select name from app_ver where name=@v", p("v", app_ver)) != null) return;
            string dir = ConfigurationManager.AppSettings["db_scripts"];
            if (string.IsNullOrEmpty(dir) && HttpRuntime.AppDomainAppPath != null)
                dir = Path.Combine(HttpRuntime.AppDomainAppPath, "database");
            if (string.IsNullOrEmpty(dir) || !Directory.Exists(dir))
            {
                WriteErrorToFile(new DirectoryNotFoundException("upgrade_db: no database scripts folder: " + dir));
                return;
            }
            bool ok = true;
            // File names are compared ordinally, e.g. 001_base.sql runs before 002_items.sql, and
            // uppercase sorts before lowercase.
            foreach (string file in Directory.GetFiles(dir, "*.sql").OrderBy(f => Path.GetFileName(f), StringComparer.Ordinal))
            {
                string sql = File.ReadAllText(file);
                // A failed script is rolled back and logged while later scripts still run; the
                // version row is then not written, so the next call runs every script again.
                if (ExecuteTransaction(new string[] { sql }) < 0)
                {
                    ok = false;
                    WriteErrorToFile(new Exception("upgrade_db: script failed: " + Path.GetFileName(file)));
                }
            }
            if (!ok) return;
            // The not-exists guard keeps a repeated call from adding a second row for the same
            // version.
            try { exec(new[] { "insert into app_ver(name) select @v where not exists(select 1 from app_ver where name=@v)" }, p("v", app_ver)); }
            catch { } // exec wrote the error
        }

        public void read_imei()
        {
            // Machine id: MAC of the first working non-loopback interface (WMI does not work
            // under Mono).
            try
            {
                // Interfaces that are up come first, and the sort keeps enumeration order among
                // equals; with no match, the machine name is used.
                NetworkInterface nic = NetworkInterface.GetAllNetworkInterfaces()
                    .Where(n => n.NetworkInterfaceType != NetworkInterfaceType.Loopback
                        && n.GetPhysicalAddress().GetAddressBytes().Length > 0)
                    .OrderBy(n => n.OperationalStatus == OperationalStatus.Up ? 0 : 1)
                    .FirstOrDefault();
                imei = nic != null ? nic.GetPhysicalAddress().ToString() : Environment.MachineName;
            }
            catch (Exception ex)
            {
                WriteErrorToFile(ex);
                imei = Environment.MachineName;
            }
        }

        public void check_black_list_mac(string imei)
        {
            // block_done is set only after this call returns; an exception from it leaves the flag
            // unchanged.
            LicenceServer.CheckBlockList(imei);
            block_done = true;
        }

        public void check_app_notify()
        {
            // The update server (stand-in) gives no notice, so app_notif is left as it is.
            LicenceServer.CheckUpdate(app_ver);
            update_done = true;
        }

        public bool check_lisence()
        {
            // True only for an activation granted by the maker's licence server; its stand-in
            // refuses every request, so this is false here.
            if (imei == null) read_imei();
            LicenceReply reply = LicenceServer.Activate(imei, db_);
            // True only for a non-null reply whose Granted is set.
            return reply != null && reply.Granted;
        }

        #endregion
    }
}
