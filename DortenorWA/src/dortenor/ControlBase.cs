/*
 * Base class for user controls that points their SqlDataSource controls at a per-request
 * PostgreSQL connection, checks page privileges, and offers shared helpers for lookups, number
 * formatting and DevExpress Bootstrap grid and form setup. The server and database name come from
 * the session's server and port values, falling back to web.config and the request URL port. Every
 * define_db variant builds on these, so helper queries reach the same database the data sources
 * use. VerifyPermission fills the four page flags that derived controls read after calling it, and
 * session keys such as user_id, comp_id, tr_type and port are state shared across the methods.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.Owin;
using DevExpress.Web;
using System.Text.RegularExpressions;
using DevExpress.Web.Internal;
using DevExpress.Web.Bootstrap;
using System.Net.Sockets;
using System.Net.NetworkInformation;
using DevExpress.Data;
using DevExpress.Xpo.DB.Helpers;
using Npgsql;

namespace dortenor
{
    public class ControlBase : System.Web.UI.UserControl
    {
        /// <summary>
        /// Set to true by the VerifyPermission methods when the user's role holds privilege id 1;
        /// pageAdd, pageEdit and pageDelete follow with ids 2, 3 and 4.
        /// </summary>
        protected bool pageView;
        protected bool pageAdd;
        protected bool pageEdit;
        protected bool pageDelete;
        /// <summary>
        /// Filled by get_params with the id and value_ columns of sys_conf; stays null until
        /// get_params runs.
        /// </summary>
        public DataTable dt_param;
        public ControlBase()
        {

        }
        protected void Page_Init(Object sender, EventArgs e)
        {

            // Runs at init so every SqlDataSource already has its connection string before any
            // data binding reads it.
            set_sql_datasource_conn();
     
        }

        /// <summary>
        /// Walks each top-level child together with all leaf controls under it. FindAllControls
        /// returns only leaves, so the child itself is concatenated in case it is a SqlDataSource
        /// with no children. Any SqlDataSource that has children of its own is not reached.
        /// </summary>
        public void set_sql_datasource_conn()
        {
            

            foreach (System.Web.UI.Control uc in this.Controls)
            {
                foreach (System.Web.UI.Control uc_ in FindAllControls(uc).Concat(new[] { uc }))
                {
                    if (uc_ is System.Web.UI.WebControls.SqlDataSource)
                    {
                        ((System.Web.UI.WebControls.SqlDataSource)uc_).ConnectionString = get_conn_string();
                        // The connection string is assigned before Prepare is called on the same
                        // data source.
                        SqlDataSourceMono.Prepare((System.Web.UI.WebControls.SqlDataSource)uc_);
                    }
                }
            }
        }

        /// <summary>
        /// Logs the executed command text, with single quotes turned into '*' so the text can sit
        /// inside a quoted log string. The prefix depends on ExceptionHandled as it stands when
        /// this handler runs.
        /// </summary>
        protected void SqlDataSource1_Selected(object sender, SqlDataSourceStatusEventArgs e)
        {
          
            if (e.ExceptionHandled)
            {
                DB.fun db_ = define_db();
                db_.insert_log("sqldatasource_error=" + e.Command.CommandText.Replace("'", "*"));
            }
            else
            {
                DB.fun db_ = define_db();
                db_.insert_log("datasource_sql=" + e.Command.CommandText.Replace("'", "*"));
            }

        }

        
        /// <summary>
        /// Returns the first leaf control, in depth-first order across all top-level children,
        /// whose ID equals control_id, or null when none matches. Controls that have children are
        /// never returned, because FindAllControls yields only leaves.
        /// </summary>
        public Control get_uc_control(string uc_id, string control_id)
        {

            foreach (System.Web.UI.Control uc in this.Controls)
            {
                
                foreach (System.Web.UI.Control uc_ in FindAllControls(uc))
                {
                    if (uc_.ID != null && uc_.ID.Equals(control_id))
                    {
                        return uc_;
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Recursive depth-first collection of leaf controls. A control with children is replaced
        /// by its descendants and is not added itself, and the container is never in the result.
        /// Example: for a panel holding a label and a div with a textbox, the result is [label,
        /// textbox].
        /// </summary>
        public List<Control> FindAllControls(Control container)
        {
            List<Control> allControls = new List<Control>();
            if (container.HasControls())
            {
                foreach (Control control in container.Controls)
                {
                    if (control.HasControls())
                    {
                        allControls.AddRange(FindAllControls(control));
                    }
                    else
                    {
                        allControls.Add(control);
                    }
                }
            }

            return allControls;
        }

        /// <summary>
        /// Overload for callers that already hold the data sources; it builds the connection string
        /// once and assigns it to each entry.
        /// </summary>
        public void set_sql_datasource_conn(System.Web.UI.WebControls.SqlDataSource[] sql_src)
        {

            string conn_str = get_conn_string();
            foreach (System.Web.UI.WebControls.SqlDataSource sql_src_ in sql_src)
            {
                sql_src_.ConnectionString = conn_str;
            }
        }

        /// <summary>
        /// Port 80 or 443 keeps "Dsn=postgres"; any other port, taken from Session["port"] or else
        /// the request URL, becomes the DSN name, so port 8081 gives "Dsn=8081". int.Parse throws
        /// if the session value is not an integer.
        /// </summary>
        public string get_conn_string_datasource()
        {
            string conn_str = "Dsn=postgres";
            int port_ = Session["port"] != null ? int.Parse(Session["port"].ToString()) : Request.Url.Port;
            switch (port_)
            {
                case 80:
                    break;
                case 443:
                    break;
                default:
                    conn_str = "Dsn=" + port_.ToString();
                    break;
            }
            return conn_str;
        }
        

        /// <summary>
        /// DB.fun.db_conn is used as a format string whose {0} gets the server and {1} the database
        /// name from get_db_name. The server is Session["server"] when set, otherwise the db_ip
        /// value from DB.fun.get_web_conf3.
        /// </summary>
        public string get_conn_string()
        {
           
            string conn_str = DB.fun.db_conn;
            string ip_ = Session["server"] != null ? Session["server"].ToString() : DB.fun.get_web_conf3("db_ip");
            string db_name_ = get_db_name();
             conn_str = String.Format(conn_str, ip_,db_name_); 
           
            return conn_str;

            // if edit this funtion  edit also   DB.fun.get_conn_string
        }

      
      
        /// <summary>
        /// Defaults to the value stored under the "ConnectionString" entry of web.config. Any port
        /// other than 80 or 443 replaces it with the port number, so a site reached on port 5001
        /// uses database "5001". The port comes from Session["port"] when present, else the current
        /// request URL.
        /// </summary>
        public string get_db_name()
        {

            HttpSessionState session_ = Session;
            string db_name_ = System.Configuration.ConfigurationManager.ConnectionStrings["ConnectionString"].ConnectionString;

            int port_ = session_ != null && session_["port"] != null ? int.Parse(session_["port"].ToString()) : System.Web.HttpContext.Current.Request.Url.Port;
           
            switch (port_)
            {
                case 80:
                    break;
                case 443:
                    break;
                default:
                    db_name_ = port_.ToString();
                    break;
            }

            return db_name_;
           
             // if edit this funtion  edit also   DB.fun.get_db_name
        }

        /// <summary>
        /// Static form of get_db_name for code without a control instance; it reads the session
        /// through HttpContext.Current and follows the same port rule.
        /// </summary>
        public static string get_db_name2()
        {

            HttpSessionState session_ = HttpContext.Current.Session;
            string db_name_ = System.Configuration.ConfigurationManager.ConnectionStrings["ConnectionString"].ConnectionString;

            int port_ = session_ != null && session_["port"] != null ? int.Parse(session_["port"].ToString()) : System.Web.HttpContext.Current.Request.Url.Port;
           
            switch (port_)
            {
                case 80:
                    break;
                case 443:
                    break;
                default:
                    db_name_ = port_.ToString();
                    break;
            }

            return db_name_;
           
             // if edit this funtion  edit also   DB.fun.get_db_name
        }


        /// <summary>
        /// Sets a 1440-minute session timeout, then looks up the privileges of the signed-in user's
        /// role on page_id. With no user_id in the session it returns and leaves the flags as they
        /// were. Flags are only ever raised to true here, so calling it for several pages
        /// accumulates rights.
        /// </summary>
        public void VerifyPermission(int page_id)
        {

            Session.Timeout = 1440;
            if (Session["user_id"] == null)
            {
                return;
            }

            string user_id = Session["user_id"].ToString();

            // An empty user id clears all four flags, and the query still runs afterwards with an
            // empty id.
            if (user_id == null || user_id.Length == 0)
            {
                pageView = false;
                pageAdd = false;
                pageEdit = false;
                pageDelete = false;
            }

            // Joins the user's role through role_privilege and page_privilege to the privileges
            // defined for the page; each row is one privilege id. sql_quote doubles single quotes
            // in the user id, and page_id is an int, so it is inserted as is.
            string sql_ = string.Format(@"select c.id,c.name
        from page_group a, pages b, privileges c, page_privilege d, users f, role_privilege e
        where a.id = b.p_g_id and d.priv_id = c.id and d.page_id = b.id
        and e.page_priv_id = d.id and  e.role_id = f.role_id
        and f.id = '{0}'
        and b.id = {1}", sql_quote(user_id), page_id);

            DB.fun db_ = define_db();

            DataTable dt_rows = db_.Get_Data(sql_);
            if (dt_rows == null)
            {
                return;
            }

            // Privilege ids map as 1 view, 2 add, 3 edit, 4 delete; any other id is ignored, and a
            // non-numeric id makes int.Parse throw.
            foreach (DataRow row in dt_rows.Rows)
            {
                if (int.Parse(row["id"].ToString()) == 1)
                {

                    pageView = true;

                }
                else if (int.Parse(row["id"].ToString()) == 2)
                {

                    pageAdd = true;

                }
                else if (int.Parse(row["id"].ToString()) == 3)
                {

                    pageEdit = true;

                }
                else if (int.Parse(row["id"].ToString()) == 4)
                {

                    pageDelete = true;

                }

            }


        }

        /// <summary>
        /// Same check as VerifyPermission(int), but the query runs through Get_Data_b on the
        /// connection the caller passes in.
        /// </summary>
        public void VerifyPermission(int page_id,NpgsqlConnection conn)
        {

            Session.Timeout = 1440;
            if (Session["user_id"] == null)
            {
                return;
            }

            string user_id = Session["user_id"].ToString();

            if (user_id == null || user_id.Length == 0)
            {
                pageView = false;
                pageAdd = false;
                pageEdit = false;
                pageDelete = false;
            }

            string sql_ = string.Format(@"select c.id,c.name
        from page_group a, pages b, privileges c, page_privilege d, users f, role_privilege e
        where a.id = b.p_g_id and d.priv_id = c.id and d.page_id = b.id
        and e.page_priv_id = d.id and  e.role_id = f.role_id
        and f.id = '{0}'
        and b.id = {1}", sql_quote(user_id), page_id);

            DB.fun db_ = define_db();

            DataTable dt_rows = db_.Get_Data_b(sql_,conn);
            if (dt_rows == null)
            {
                return;
            }

            foreach (DataRow row in dt_rows.Rows)
            {
                if (int.Parse(row["id"].ToString()) == 1)
                {

                    pageView = true;

                }
                else if (int.Parse(row["id"].ToString()) == 2)
                {

                    pageAdd = true;

                }
                else if (int.Parse(row["id"].ToString()) == 3)
                {

                    pageEdit = true;

                }
                else if (int.Parse(row["id"].ToString()) == 4)
                {

                    pageDelete = true;

                }

            }


        }

        /// <summary>
        /// Same check as VerifyPermission(int), reading rows as ArrayLists where index 0 is c.id.
        /// It then records the user id on the connection through save_user_id.
        /// </summary>
        public void VerifyPermission_(int page_id)
        {

            Session.Timeout = 1440;
            if (Session["user_id"] == null)
            {
                return;
            }

            string user_id = Session["user_id"].ToString();

            if (user_id == null || user_id.Length == 0)
            {
                pageView = false;
                pageAdd = false;
                pageEdit = false;
                pageDelete = false;
            }

            string sql_ = string.Format(@"select c.id,c.name
        from page_group a, pages b, privileges c, page_privilege d, users f, role_privilege e
        where a.id = b.p_g_id and d.priv_id = c.id and d.page_id = b.id
        and e.page_priv_id = d.id and  e.role_id = f.role_id
        and f.id = '{0}'
        and b.id = {1}", sql_quote(user_id), page_id);

            DB.fun db_ = define_db();

            List<ArrayList> dt_rows = db_.excute_query_list(sql_);
            if (dt_rows == null)
            {
                return;
            }

            foreach (ArrayList row in dt_rows)
            {
                if (int.Parse(row[0].ToString()) == 1)
                {

                    pageView = true;

                }
                else if (int.Parse(row[0].ToString()) == 2)
                {

                    pageAdd = true;

                }
                else if (int.Parse(row[0].ToString()) == 3)
                {

                    pageEdit = true;

                }
                else if (int.Parse(row[0].ToString()) == 4)
                {

                    pageDelete = true;

                }

            }

            save_user_id(db_);
           
        }

        /// <summary>
        /// Creates a DB.fun bound to this request's database name and connection string; the other
        /// helpers call it for each query.
        /// </summary>
        public DB.fun define_db()  // post to include this function in every web pages
        {
            DB.fun db_ = new DB.fun();

            string db_name_ = get_db_name();

            db_.db_ = db_name_;
            db_.conn_string = get_conn_string();
            return db_;
        }

        

        /// <summary>
        /// Issues SET audit.user_id so the database session used by excute_query carries the
        /// signed-in user id, quoted with sql_quote. Does nothing when there is no user_id in the
        /// session.
        /// </summary>
        public void save_user_id(DB.fun f)
        {
            if (Session["user_id"] == null)
            {
                return;
            }
            String user_id = Session["user_id"].ToString();
            f.excute_query("SET audit.user_id = '"+ sql_quote(user_id) + "';");
        }

        /// <summary>
        /// Like define_db, but also creates an NpgsqlConnection and an NpgsqlCommand tied to it.
        /// The connection is not opened here.
        /// </summary>
        public DB.fun define_db3()  // post to include this function in every web pages
        {
            DB.fun db_ = new DB.fun();
            string db_name_ = get_db_name();
            db_.db_ = db_name_;
            db_.conn_string = get_conn_string();
            db_.conn2 = new NpgsqlConnection(db_.conn_string);
            db_.comm2 = new NpgsqlCommand();
            db_.comm2.Connection = db_.conn2;
            return db_;
        }
        

        /// <summary>
        /// Static variant built from HttpContext.Current. Ports 80 and 443 put "postgres" into the
        /// {1} slot of the connection format, and other ports put the port number there. db_ is
        /// always the port string, so port 443 gives a connection to "postgres" with db_ set to
        /// "443".
        /// </summary>
        public static DB.fun  define_db2()  // post to include this function in every web pages
        {
            DB.fun db_ = new DB.fun();
            string conn_str = DB.fun.db_conn;
            HttpSessionState session_ = HttpContext.Current.Session;
            int port_ = session_ != null && session_["port"] != null ? int.Parse(session_["port"].ToString()) : HttpContext.Current.Request.Url.Port;
            string server = session_ != null && session_["server"] != null ? session_["server"].ToString() : DB.fun.get_web_conf3("db_ip");
            switch (port_)
            {
                case 80:
                    conn_str = String.Format(conn_str,server, "postgres");
                    break;
                case 443:
                    conn_str = String.Format(conn_str,server, "postgres");
                    break;
                default:
                    conn_str = String.Format(conn_str,server, port_);
                    break;
            }

            string db_name_ = port_.ToString();
            db_.db_ = db_name_;
            db_.conn_string = conn_str;
            return db_;
        }

        /// <summary>
        /// Doubles single quotes so a value can sit inside a '...' SQL literal, so O'Neil becomes
        /// O''Neil; null stays null.
        /// </summary>
        private static string sql_quote(string value_)
        {
            return value_ == null ? null : value_.Replace("'", "''");
        }

        /// <summary>
        /// Turns a possibly dotted name into quoted, lower-cased PostgreSQL identifiers, doubling
        /// any embedded double quote. Example: Public.Items becomes "public"."items". A null name
        /// throws on Split.
        /// </summary>
        private static string sql_ident(string name_)
        {
            string[] parts_ = name_.Split('.');
            for (int i = 0; i < parts_.Length; i++)
            {
                parts_[i] = "\"" + parts_[i].ToLowerInvariant().Replace("\"", "\"\"") + "\"";
            }
            return string.Join(".", parts_);
        }

        /// <summary>
        /// Returns -1 for a null or empty name without querying; otherwise it returns the number of
        /// customers with that exact name in the company.
        /// </summary>
        public int check_cus_exist(string cus_name, string comp_id)
        {
            if (cus_name == null || cus_name.Length == 0)
            {
                return -1;
            }
            DB.fun db_ = define_db();
            string sql_ = string.Format("select count(*) from customers where name='{0}' and comp_id='{1}'",
                sql_quote(cus_name), sql_quote(comp_id));
            int count_ = int.Parse(db_.excute_query(sql_));

            return count_;
        }

        public string get_cus_id(string cus_name, string comp_id)
        {

            DB.fun db_ = define_db();
            string sql_ = string.Format("select id from customers where name='{0}' and comp_id='{1}'",
             sql_quote(cus_name), sql_quote(comp_id));
            string id_ = db_.excute_query(sql_);
            return id_;
        }

        /// <summary>
        /// Maps a stored value to its display text through the items of the named combo box column.
        /// A missing column or value leads to an InvalidCastException or a NullReferenceException.
        /// </summary>
        public string get_text_by_value(string col_name_,object value_,BootstrapGridView ASPxGridView1)
        {
            BootstrapGridViewComboBoxColumn comboBoxColumn = (BootstrapGridViewComboBoxColumn)ASPxGridView1.Columns[col_name_];
            string text_ = comboBoxColumn.PropertiesComboBox.Items.FindByValue(value_).Text;
            return text_;
        }

        public int check_item_exist(string item_name, string comp_id)
        {

            DB.fun db_ = define_db();
            string sql_ = string.Format("select count(*) from items where name='{0}' and comp_id='{1}'",
                sql_quote(item_name), sql_quote(comp_id));
            int count_ = int.Parse(db_.excute_query(sql_));

            return count_;
        }

        /// <summary>
        /// Creates an empty temporary table with the columns of org_table; the where 1=2 copies the
        /// structure but no rows.
        /// </summary>
        public void create_temp_table(string temp_table, string org_table)
        {
            DB.fun db_ = define_db();
            string sql_ = string.Format("create temp table {0} as select * from {1} where 1=2",
        sql_ident(temp_table), sql_ident(org_table));

            db_.excute_query_update_del(sql_);
        }


        public string get_sys_conf(string conf_id)
        {

            DB.fun db_ = define_db();
            string sql_ = string.Format("select value_ from sys_conf where id='{0}' ",
                sql_quote(conf_id));
            string value_ = db_.excute_query(sql_);

            return value_;

        }

        /// <summary>
        /// Returns "-1" when DB.fun.get_def_tax gives null, so callers always get a string.
        /// </summary>
        public string get_def_tax()
        {

            DB.fun db_ = define_db();

            string value_ = db_.get_def_tax();
            value_ = value_ == null ? "-1" : value_;

            return value_;

        }

        /// <summary>
        /// Caches the whole sys_conf table in Session["sys_conf"].
        /// </summary>
        public void get_sys_conf()
        {
            DB.fun db_ = define_db();
            Session["sys_conf"] = db_.Get_Data("select * from sys_conf");
        }

        /// <summary>
        /// Treats null or empty as a number. Otherwise it accepts digits with any count of leading
        /// minus signs, so "-12" and "--5" pass while "1.5" and "+3" do not.
        /// </summary>
        public bool is_number(string str)
        {
            if (str == null || str.Length == 0)
            {
                return true;
            }
            return Regex.IsMatch(str, @"^[-]*\d+$");
        }


        /// <summary>
        /// If any of comp_id, br_id, user_id or session_id is missing from the session, the user is
        /// signed out of OWIN cookie auth and sent to the login page with the current URL as the
        /// return address. The one-argument Response.Redirect ends the current request.
        /// </summary>
        public void reset_sessions_info()
        {
            
            if (Session["comp_id"] == null || Session["br_id"] == null 
                || Session["user_id"] == null || Session["session_id"] == null)
            {

                Request.GetOwinContext().Authentication.SignOut();
                Response.Redirect("/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }
        }

        /// <summary>
        /// RedirectOnCallback is used so the redirect also works when the request is a DevExpress
        /// callback rather than a full postback.
        /// </summary>
        public void redirect_login()
        {
            
            ASPxWebControl.RedirectOnCallback("/Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));

        }

        /// <summary>
        /// Formats with the currency pattern at the configured "round" precision, strips the
        /// culture's currency symbol, then trims trailing zeros. Example: with round = 2 and the
        /// culture output "$1,234.50", the result is "1,234.5". A null value gives an empty string.
        /// </summary>
        public string format_number(object Value)
        {
            if (Value == null)
            {
                return string.Empty;
            }
            int count = this.get_web_conf("round");
            string result = string.Format("{0:c" + count.ToString() + "}", Value).Replace(
                System.Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol, "");


            return TrimEnd(result);

        }

        /// <summary>
        /// Math.Round without a MidpointRounding argument rounds halves to even, so 0.125 with 2
        /// digits gives 0.12.
        /// </summary>
        public double round_number(double value_)
        {
            int count = this.get_web_conf("round");
            return Math.Round(value_, count);

        }

        /// <summary>
        /// Only strings with a dot after the first character are changed. The first regex replaces
        /// the run of trailing zeros with a space. After trimming, the second turns a final dot
        /// into a space, and that space is not trimmed again. Example: "12.500" gives "12.5", while
        /// "12.000" gives "12 ".
        /// </summary>
        public string TrimEnd(string inp_)
        {
            string input = inp_;
            if (input.IndexOf(".") > 0)
            {
                input = Regex.Replace(input.Trim(), @"0+?$", " ");
                input = Regex.Replace(input.Trim(), @"[.]$", " ");
            }
            return input;

        }
       public string get_currency_price(string curr_id_, string date_)
        {
            DB.fun db_ = define_db();
            string value_ =db_.get_currency_price(curr_id_,date_).ToString();
           
            return value_;
        }

        /// <summary>
        /// Counts rates for the currency whose range covers the date. A null t_date is treated as
        /// open-ended by substituting the date itself, and only prices above 0 count.
        /// </summary>
        public int check_curr_price_exist(string curr_id, string date_)
        { // if no rate for date return 0 else return count of rows

            
            DB.fun db_ = define_db();
            string sql_ = string.Format(@"select count(*) from currency_price where curr_id='{0}'
 and date('{1}') between f_date and COALESCE(t_date,'{2}') and price>0 ", sql_quote(curr_id),sql_quote(date_),sql_quote(date_));
            int count_ = int.Parse(db_.excute_query(sql_));

            return count_;
        }

        /// <summary>
        /// Selects the curr_id of a temp transaction line, for this bill, user, session and type,
        /// whose non-zero currency has no positive rate on the date. When excute_query returns null
        /// it gives -1. Otherwise the query is run a second time and its value is parsed as an int.
        /// </summary>
        public int check_curr_price_exist_trs(string date_,string user_id,
            string comp_id, string tr_type, string bill_id, string session_id)
        { // bill of journal entery
            // if no rate for date return 0 else return count of rows
            // if -1 mean all curr ok

           
            DB.fun db_ = define_db();
            string sql_ = string.Format(@"select a.curr_id 
from tr_p_temps a,customers b,currency c,companies d 
where (a.cus_id=b.id or a.t_cus_id=b.id)
and b.comp_id=d.id
and a.bill_id='{0}'
and a.curr_id=c.id
and c.id!=0 
and a.user_id='{1}' and a.session_id='{2}' and a.tr_type='{3}'
and d.id='{4}'
and not exists(select 1 from currency_price f where f.curr_id=c.id 
 and date('{5}') between f_date and COALESCE(t_date,'{5}') and price>0 ) ",
 sql_quote(bill_id),sql_quote(user_id),sql_quote(session_id),sql_quote(tr_type),sql_quote(comp_id),sql_quote(date_));

            int count_ = -1;
           string res_= db_.excute_query(sql_);
            if (res_ != null)
            {
                count_ = int.Parse(db_.excute_query(sql_));
            }
            
            return count_;
        }

        /// <summary>
        /// Mirror of check_curr_price_exist_trs with exists in place of not exists: it selects a
        /// currency that does have a rate on the date and returns -1 when nothing comes back.
        /// </summary>
        public int check_curr_price_exist_trs2(string date_, string user_id,
          string comp_id, string tr_type, string bill_id, string session_id)
        { // // if exsit row h missing rate return index of row  if -1 all ok

            DB.fun db_ = define_db();
            string sql_ = string.Format(@"select a.curr_id 
from tr_p_temps a,customers b,currency c,companies d 
where (a.cus_id=b.id or a.t_cus_id=b.id)
and b.comp_id=d.id
and a.bill_id='{0}'
and a.curr_id=c.id
and c.id!=0 
and a.user_id='{1}' and a.session_id='{2}' and a.tr_type='{3}'
and d.id='{4}'
and  exists(select 1 from currency_price f where f.curr_id=c.id 
 and date('{5}') between f_date and COALESCE(t_date,'{5}') and price>0 ) ",
 sql_quote(bill_id), sql_quote(user_id), sql_quote(session_id), sql_quote(tr_type), sql_quote(comp_id), sql_quote(date_));

            int count_ = -1;
            string res_ = db_.excute_query(sql_);
            if (res_ != null)
            {
                count_ = int.Parse(db_.excute_query(sql_));
            }
            return count_;
        }






        
        public string get_item_id(string cus_name, string comp_id)
        {

            DB.fun db_ = define_db();
            string sql_ = string.Format("select id from items where name='{0}' and comp_id='{1}'",
             sql_quote(cus_name), sql_quote(comp_id));
            string id_ = db_.excute_query(sql_);
            return id_;
        }

        /// <summary>
        /// Reads bill_id and bill_tr_type of the focused grid row and picks the edit page, storing
        /// the ids it needs in the session. Types 1 and 2 go to add_bill, 11 and 21 to add_adj2,
        /// and 4 to add_adj. Negative bill ids mark documents (-3), dailies (-2) and opening
        /// entries (-1). Returns an empty string when no case applies.
        /// </summary>
        public string get_tr_url(BootstrapGridView ASPxGridView1)  // trs not sales or buy or adj
        {

            string url_ = "";
            int bill_id_ = int.Parse(ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "bill_id").ToString());
            int tr_type_ = int.Parse(ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "bill_tr_type").ToString());
            
            if (bill_id_ > 0 && (tr_type_ == 1 || tr_type_ == 2))
            {
                Session["tr_type"] = tr_type_;
                Session["bill_tr_id"] = bill_id_;
                url_ = "add_bill.aspx?t=" + Session["tr_type"]?.ToString();
            }
            else if (bill_id_ > 0 && (tr_type_ == 11 || tr_type_ == 21))
            {
                Session["tr_type"] = tr_type_;
                Session["adj2_tr_id"] = bill_id_;
                url_ = "add_adj2.aspx?t=" + Session["tr_type"]?.ToString();
            }

            else if (bill_id_ > 0 && tr_type_ == 4)
            {
                Session["tr_type"] = tr_type_;
                Session["adj_tr_id"] = bill_id_;
                url_ = "add_adj.aspx?t=" + Session["tr_type"]?.ToString();
            }
            else if (bill_id_ == -3)
            {
                Session["tr_type"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "bill_tr_type").ToString();
                Session["doc_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "org_p_id").ToString();
                url_ = "add_doc.aspx?t=" + Session["tr_type"]?.ToString();
            }

            else if (bill_id_ == -2) // daily yawmia
            {
              
                Session["daily_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "org_p_id").ToString();
                // tr_type is not set in this branch, so the query string carries whatever
                // Session["tr_type"] held before.
                url_ = "add_daily.aspx?t=" + Session["tr_type"]?.ToString();
            }
            else if (bill_id_ == -1)
            {

                DB.fun db_ = define_db();
                // Fetches the opening transaction for the row's p_id in the current company and
                // stores the first row's values in Session["tr_row"]; no rows leaves url_ empty.
                DataTable dt_ = db_.get_open_tr(ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "p_id").ToString(), Session["comp_id"].ToString());
                if (dt_.Rows.Count > 0)
                {
                    Session["tr_row"] = dt_.Rows[0].ItemArray;
                    url_ = "add_open_tr.aspx";

                }
            }
            return url_;
        }

    

        /// <summary>
        /// Reads an integer app setting, returning 5 when the key is missing or not an integer,
        /// because int.Parse throws in both cases and the exception is swallowed.
        /// </summary>
        public int get_web_conf(string param_name)
        {

            int result = 5;
            try
            {
                result = int.Parse(System.Configuration.ConfigurationManager.AppSettings[param_name]);
            }catch
            {

            }
            
            return result;
        }

        /// <summary>
        /// Loads sys_conf and copies the values of ids 7, 13, 15, 16, 17, 18 and 25 into
        /// Session["param_&lt;id&gt;"]; ids not present leave their session key untouched.
        /// </summary>
        public void get_params() // fill only first time in session
        {

            DB.fun db_ = define_db();
            dt_param = db_.Get_Data("select id,value_ from sys_conf");
            if (dt_param != null)
            {
                DataRow[] row_ = dt_param.Select("id = 7");
                if (row_.Length > 0)
                {
                    Session["param_7"] = row_[0]["value_"].ToString();
                }

                row_ = dt_param.Select("id = 13");
                if (row_.Length > 0)
                {
                    Session["param_13"] = row_[0]["value_"].ToString();
                }

                row_ = dt_param.Select("id = 15");
                if (row_.Length > 0)
                {
                    Session["param_15"] = row_[0]["value_"].ToString();
                }

                row_ = dt_param.Select("id = 16");
                if (row_.Length > 0)
                {
                    Session["param_16"] = row_[0]["value_"].ToString();
                }

                row_ = dt_param.Select("id = 17");
                if (row_.Length > 0)
                {
                    Session["param_17"] = row_[0]["value_"].ToString();
                }

                row_ = dt_param.Select("id = 18");
                if (row_.Length > 0)
                {
                    Session["param_18"] = row_[0]["value_"].ToString();
                }

                row_ = dt_param.Select("id = 25");
                if (row_.Length > 0)
                {
                    Session["param_25"] = row_[0]["value_"].ToString();
                }

            }
        }

        /// <summary>
        /// Hides the combo box's first button, then shows it and returns true only for an existing
        /// bill whose current non-zero currency matches the stored bills.curr_id and has a rate on
        /// the date. New bills, empty or zero currency, or a changed currency return false with the
        /// button hidden.
        /// </summary>
        public bool hide_curr_price_bill(bool new_,BootstrapComboBox curr, BootstrapDateEdit date_, string tr_id_)
        {
            curr.Buttons[0].ClientVisible = false;

            if (new_ || curr.Value == null || curr.Value.ToString().Equals("0")) {return false;}

            DB.fun db_ = define_db();
            string curr_id_ = db_.excute_query("select curr_id from bills where id='" + sql_quote(tr_id_) + "'");

            // Compares as strings, so the value must match the text excute_query returns for
            // curr_id.
            if (!curr.Value.ToString().Equals(curr_id_)) {return false;} //== because no value maybe too can edit

           


            if (!curr.Value.ToString().Equals("0") && check_curr_price_exist(curr.Value.ToString(), date_.Text.ToString()) != 0)
            {
                curr.Buttons[0].ClientVisible = true;
                return true;
            }

            return false;

        }

        /// <summary>
        /// Checks that the session's transaction type fits the requested family: 11 accepts 11 or
        /// 21, 3 accepts only 3, and 1 accepts 1 or 2. Any other tr_type or a missing session value
        /// returns false.
        /// </summary>
        public bool allow_edit_bill(int tr_type)
        {
            if (Session["tr_type"] == null)
            {
                return false;
            }
            if (tr_type == 11)
            {
                return Session["tr_type"].ToString().Equals("11") || Session["tr_type"].ToString().Equals("21");
            }
            else if (tr_type == 3)
            {
                return Session["tr_type"].ToString().Equals("3");
            }
            else if (tr_type == 1)
            {
                return Session["tr_type"].ToString().Equals("1") || Session["tr_type"].ToString().Equals("2");
            }


            return false;
        }


        /// <summary>
        /// Does nothing when flag_ is true. Otherwise, for session type 31 it disables the whole
        /// layout and grid and stops. For other types it makes data columns read-only and hides
        /// command columns. It then locks editors inside the "form_title" group and hides
        /// "discount_group".
        /// </summary>
        public void read_only_gv_formLayout(BootstrapFormLayout ASPxFormLayout1, BootstrapGridView ASPxGridView1, bool flag_)
        {
            
            if (!flag_)
            {
                if (Session["tr_type"] != null && Session["tr_type"].ToString().Equals("31")) // الة مسجلة في تيم مينغ
                {
                    ASPxFormLayout1.Enabled = flag_;
                    ASPxGridView1.Enabled = flag_;
                    ASPxGridView1.SettingsDataSecurity.AllowDelete = flag_;
                    ASPxGridView1.SettingsDataSecurity.AllowInsert = flag_;
                    ASPxGridView1.SettingsDataSecurity.AllowEdit = flag_;

                    return;
                }

                foreach (BootstrapGridViewDataColumn column in ASPxGridView1.Columns.OfType<BootstrapGridViewDataColumn>())
                {

                    column.ReadOnly = true;
                }

                foreach (BootstrapGridViewCommandColumn column in ASPxGridView1.Columns.OfType<BootstrapGridViewCommandColumn>())
                {

                    column.Visible = false;
                }

                // read only form

                BootstrapLayoutGroup ItemGroup = ASPxFormLayout1.FindItemOrGroupByName("form_title") as BootstrapLayoutGroup;

                if (ItemGroup != null)
                {
                    
                    // Only layout items directly in the group and controls directly in each item
                    // are visited, so nested groups keep editable fields.
                    foreach (BootstrapLayoutItem item in ItemGroup.Items.OfType<BootstrapLayoutItem>())
                    {

                        foreach (System.Web.UI.Control field in item.Controls)
                        {

                            // Each editor type is locked in its own way: text boxes and spin edits
                            // become ReadOnly, while combo boxes, check boxes and date edits are
                            // disabled.
                            BootstrapTextBox text_field = field as BootstrapTextBox;
                            if (text_field != null)
                            {
                                text_field.ReadOnly = true;
                            }
                            else
                            {
                                BootstrapComboBox combo_ = field as BootstrapComboBox;
                                if (combo_ != null)
                                {
                                    combo_.Enabled = false;
                                }
                                else
                                {
                                    BootstrapCheckBox check_ = field as BootstrapCheckBox;
                                    if (check_ != null)
                                    {
                                        check_.Enabled = false;
                                    }
                                    else
                                    {
                                        BootstrapDateEdit date_ = field as BootstrapDateEdit;
                                        if (date_ != null)
                                        {
                                            date_.Enabled = false;
                                        }
                                        else
                                        {
                                            BootstrapSpinEdit i_ = field as BootstrapSpinEdit;
                                            if (i_ != null)
                                            {
                                                i_.ReadOnly = true;
                                            }

                                        }

                                    }
                                }
                            }



                        }
                    }


                }

                // end read only form

                LayoutItemBase displayGroup = ASPxFormLayout1.FindItemOrGroupByName("discount_group");
                if (displayGroup != null)
                {
                    displayGroup.Visible = false;

                }


            }
        }

        /// <summary>
        /// Looks up the bill_title label and btn_info_click button anywhere in the control tree; if
        /// either is missing, the null from the as cast makes this throw NullReferenceException.
        /// </summary>
        public void set_uc_header_title(string title_)
        {
            (get_uc_control("header_bill_global", "bill_title") as ASPxLabel).Text = title_;
            (get_uc_control("header_bill_global", "btn_info_click") as BootstrapButton).ClientVisible = false;
        }

        /// <summary>
        /// Replaces the combo box's display fields with acc_no, name and gsm and their Arabic
        /// captions, so those columns show in the dropdown.
        /// </summary>
        public void set_fields(BootstrapComboBox cmb)
        {
           
            cmb.Fields.Clear();
            cmb.Fields.Add("acc_no", "رقم الحساب");
            cmb.Fields.Add("name", "الإسم");
            cmb.Fields.Add("gsm", "التلفون");
        }
       
    }
}
