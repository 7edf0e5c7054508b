/*
 * Base class for web form pages that connects them to a database chosen per request and checks the
 * signed-in user's page privileges. Session["port"], or else the request port, picks the database
 * name, and Session["server"] or the configured db_ip picks the host. define_db packs both into a
 * new fun object for queries. Pages built with a page id run VerifyPermission during OnInit.
 * Page_Init points nested SqlDataSource controls at the same connection string.
 */
using System;
using System.Data;
using System.Web;
using DB;
using System.Web.UI.WebControls;
using System.Web.SessionState;
using System.Configuration;
using System.Collections.Generic;

namespace dortenor {
/// <summary>
/// هذا الصفحة يجب أن ترث من جميع صفحات الفورم
/// </summary>
public class PageBase : System.Web.UI.Page {
    /// <summary>
    /// These flags start false and are only set true by VerifyPermission, for privilege ids 1 to 4
    /// granted to the user on this page.
    /// </summary>
    protected bool pageView;
    protected bool pageAdd;
    protected bool pageEdit;
    protected bool pageDelete;

    private void Page_PreInit(object sender, EventArgs e) {
    }

    public PageBase() {
        Theme = "MyDefault";
    }

    private int? page_id_;

    public PageBase(int page_id) : this() {
        page_id_ = page_id;
    }

    protected override void OnInit(EventArgs e) {
        base.OnInit(e);
        // Pages created through the parameterless constructor skip the permission check, leaving
        // all four flags false.
        if (page_id_.HasValue) {
            VerifyPermission(page_id_.Value);
        }
    }

    protected virtual void Page_Init(object sender, EventArgs e) {
        set_sql_datasource_conn();
    }

    public void set_sql_datasource_conn() {
        // FindAllControls returns only descendants of each top-level control, so a SqlDataSource
        // must be nested inside one, such as the form, to be reached.
        foreach (System.Web.UI.Control item1 in Controls) {
            foreach (System.Web.UI.Control item2 in FindAllControls(item1)) {
                if (item2 is System.Web.UI.WebControls.SqlDataSource) {
                    (item2 as SqlDataSource).ConnectionString = get_conn_string();
                    SqlDataSourceMono.Prepare(item2 as SqlDataSource);
                }
            }
        }
    }

    protected void SqlDataSource1_Selected(object sender, SqlDataSourceStatusEventArgs e) {
        // Handled errors and normal selects are logged under different prefixes. Single quotes in
        // the SQL are replaced with * before logging.
        if (e.ExceptionHandled) {
            fun fn1 = define_db();
            fn1.insert_log("sqldatasource_error=" + e.Command.CommandText.Replace("'","*"));
            return;
        }

        fun fn = define_db();
        fn.insert_log("datasource_sql=" + e.Command.CommandText.Replace("'", "*"));
    }

    public List<System.Web.UI.Control> FindAllControls(System.Web.UI.Control container) {
        var allControls = new List<System.Web.UI.Control>();
        foreach (System.Web.UI.Control child in container.Controls) {
            // Controls with children are not added themselves; only their leaf descendants are.
            if (child.HasControls()) {
                allControls.AddRange(FindAllControls(child));
            }
            else {
                allControls.Add(child);
            }
        }
        return allControls;
    }

    //جلب نص الاتصال للسيرفر 
    public string get_conn_string_datasource() {
        string port = "Dsn=postgres";
        // A session port overrides the request port; int.Parse throws if the stored value is not a
        // number.
        int port_no = Session["port"] != null ? int.Parse(Session["port"].ToString()) : Request.Url.Port;
        // Ports 80 and 443 keep Dsn=postgres; any other port, for example 5001, gives Dsn=5001.
        switch (port_no) {
            case 80:
                break;
            case 443:
                break;
            default:
                port =
                 "Dsn=" + port_no.ToString();
                break;
        }
        return port;
    }

    //جلب نص الاتصال للسيرفر 
    public string get_conn_string() {
        string conn_string = fun.db_conn;
        string server = Session["server"] != null ? Session["server"].ToString() : fun.get_web_conf3("db_ip");
        string db_name = get_db_name();
        // fun.db_conn is a format string taking the server as {0} and the database name as {1}.
        conn_string = string.Format(conn_string, server, db_name);
        return conn_string;
    }

    // جلب اسم قاعدة البيانات من رقم المنفذ
    public string get_db_name() {
        string db_name = ConfigurationManager.ConnectionStrings["ConnectionString"].ConnectionString;
        int port_no = Session["port"] != null ? int.Parse(Session["port"].ToString()) : Request.Url.Port;
        // Ports 80 and 443 use the configured ConnectionString value as the database name; any
        // other port, for example 8085, uses "8085".
        switch (port_no) {
            case 80:
                break;
            case 443:
                break;
            default:
                db_name = port_no.ToString();
                break;
        }

        return db_name;
    }

    //هذا الفنكشن يجلب قائمة الصلاحيات للصفحة الحالية ويقوم بإختبارها
    public void VerifyPermission(int page_id) {
        // Timeout is in minutes, so sessions last 24 hours.
        Session.Timeout = 1440;
        if (Session["user_id"] == null) { return; }
        string user_id = Session["user_id"].ToString();

        // An empty user id clears all four flags, and TryParse below then fails and returns.
        if (user_id == null || user_id.Length == 0) {
            pageView = false;
            pageAdd = false;
            pageEdit = false;
            pageDelete = false;
        }

        long user_no;
        if (!long.TryParse(user_id, out user_no)) { return; }

        // One row comes back for each privilege the user's role holds on this page, and c.id is
        // read as the privilege number.
        string sql = string.Format(
        @"select c.id,c.name
        from page_group a, pages b, privileges c, page_privilege d, users f, role_privilege e
        where a.id = b.p_g_id and d.priv_id = c.id and d.page_id = b.id
        and e.page_priv_id = d.id and  e.role_id = f.role_id
        and f.id = {0}
        and b.id = {1}", user_no, page_id);

        fun fn = define_db();
        DataTable dt = fn.Get_Data(sql);
        if (dt == null) { return; }

        foreach (DataRow r in dt.Rows) {
            if (int.Parse(r["id"].ToString()) == 1) {
                pageView = true;
            }
            else if (int.Parse(r["id"].ToString()) == 2) {
                pageAdd = true;
            }
            else if (int.Parse(r["id"].ToString()) == 3) {
                pageEdit = true;
            }
            else if (int.Parse(r["id"].ToString()) == 4) {
                pageDelete = true;
            }
        }

        // Stores the user id in the audit.user_id database setting through the same fun object
        // used for the query.
        save_user_id(fn);
    }

    public void save_user_id(fun f) {
        if (Session["user_id"] == null) { return; }
        string user_id = Session["user_id"].ToString();
        // Single quotes are doubled so the id stays inside the quoted literal.
        f.excute_query("SET audit.user_id = '" + user_id.Replace("'", "''") + "';");
    }

    // تحديد فنكشن الإتصال بقاعدة البيانات وتعبئتها بالقيم مثل رقم المنفذ والسيرفر وقاعدة البيانات
    public fun define_db() {
        fun fn1 = new fun();
        string db_name_ = get_db_name();

        fn1.db_ = db_name_;
        fn1.conn_string = get_conn_string();

        return fn1;
    }

    //التأكد من رقم الشركة والفرع والمستخدم وغيرها
    //اذا لم تكن موجودة يرجع الى صفحة تسجيل الدخول
    public void reset_sessions_info() {
        if (Session["comp_id"] == null ||
            Session["br_id"] == null ||
            Session["user_id"] == null ||
            Session["session_id"] == null) {
            // The current absolute URL is URL-encoded and passed as the url query value.
            Response.Redirect("/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            return;
        }
    }

    //هذا الفنكشن يجلب جميع صلاحيات الصفحات
    //ثم يقوم بتصفيتها من الصلاحيات المحددة لهذا المستخدم
    //الناتج يكون عكسي يعني هيعرض الصلاحيات التي ليس لديه خيار الإستخدام
    public DataTable get_priv_list2() {
        // Returns null when there is no numeric user id; otherwise each row is a pair of page id
        // and privilege id (c_id).
        if (Session["user_id"] == null) { return null; }
        string user_id = Session["user_id"].ToString();

        long user_no;
        if (!long.TryParse(user_id, out user_no)) { return null; }

        string sql22 = string.Format(
        @"select distinct
		b.id,c.id c_id
		from pages b, privileges c, page_privilege d
		where  d.priv_id = c.id and d.page_id = b.id
		except
select distinct b.id,c.id c_id 
        from page_group a, pages b, privileges c, page_privilege d, users f, role_privilege e
        where a.id = b.p_g_id and d.priv_id = c.id and d.page_id = b.id
        and e.page_priv_id = d.id and  e.role_id = f.role_id
        and f.id = {0}

        ", user_no);

        fun fn_ = define_db();
        DataTable dt_ = fn_.Get_Data(sql22);
        return dt_;
    }

    public void re_login() {
        Session.Abandon();
        // Signs out of the ApplicationCookie authentication type before redirecting to the login
        // page one level up.
        Request.GetOwinContext().Authentication.
            SignOut("ApplicationCookie");
        Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
    }
}
}
