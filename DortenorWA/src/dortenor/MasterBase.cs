/*
 * Base master page that points data access at a database chosen per request. At Page_Init it gives
 * each SqlDataSource it finds among nested controls the connection string from get_conn_string.
 * The server comes from the session key server or the db_ip config entry. The database name comes
 * from the port, with a session port overriding the request's. define_db builds a DB.fun on the
 * same settings for direct queries such as the privilege lookups.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Web.UI;
using System.Text.RegularExpressions;
using System.Globalization;
using DevExpress.Xpo;
using DevExpress.Xpo.DB;
using System.Web.UI.WebControls;
using DortenorWA;

namespace dortenor
{
    public class MasterBase : MasterPage
    {

        protected void Page_Init(object sender, EventArgs e)
        {
            set_sql_datasource_conn();
        }

        // find sql datasources and set conn_string  (all cotrols in master page or user control)
        public void set_sql_datasource_conn()
        {
            // FindAllControls returns only leaf descendants of its argument, so a top-level
            // control, or any control with children, is never itself checked.
            foreach (System.Web.UI.Control control_obj_ in this.Controls)
            {
                foreach (System.Web.UI.Control ctrl in FindAllControls(control_obj_))
                {
                    if (ctrl is SqlDataSource)
                    {
                        ((SqlDataSource)ctrl).ConnectionString = get_conn_string();
                        SqlDataSourceMono.Prepare((SqlDataSource)ctrl);
                    }
                }
            }
        }
        protected void SqlDataSource1_Selected(object sender, SqlDataSourceStatusEventArgs e)
        {
            
            // The command text is logged with single quotes turned into '*', prefixed
            // sqldatasource_error= when the event reports a handled exception and datasource_sql=
            // otherwise.
            if (e.ExceptionHandled)
            {
                DB.fun __DB__ = define_db();
                __DB__.insert_log("sqldatasource_error=" + e.Command.CommandText.Replace("'", "*"));
            }
            else
            {
                DB.fun __DB__ = define_db();
                __DB__.insert_log("datasource_sql=" + e.Command.CommandText.Replace("'", "*"));
            }
        }
        List<Control> FindAllControls(Control container)
        {
            List<Control> controlList = new List<Control>();
            foreach (Control c in container.Controls)
            {
                if (c.HasControls())
                    controlList.AddRange(FindAllControls(c));
                else
                    controlList.Add(c);
            }
            return controlList;
        }
        // find sql datasources and set conn_string  					(specific conn_string)
        public void set_sql_datasource_conn(SqlDataSource[] sql_src)
        {
            string conn_string = get_conn_string();
            foreach (SqlDataSource sql_ in sql_src)
            {
                sql_.ConnectionString = conn_string;
            }
        }
        // return connection string
        public string get_conn_string()
        {
            // db_conn is a format string whose {0} receives the server address and {1} the
            // database name.
            string __conn_string = DB.fun.db_conn;
            string sIP = Session["server"] != null ? Session["server"].ToString() : DB.fun.get_web_conf3("db_ip");
            string database = get_db_name();
            __conn_string = string.Format(__conn_string, sIP, database);
            return __conn_string;
        }

        public string get_db_name()
        {
            string db_name = ConfigurationManager.ConnectionStrings["ConnectionString"].ConnectionString;
            // Ports 80 and 443 keep the configured ConnectionString value; any other port, e.g.
            // 8081, becomes the database name "8081". A non-numeric session port makes int.Parse
            // throw.
            int port = Session["port"] != null ? int.Parse(Session["port"].ToString()) : this.Request.Url.Port;
            switch (port)
            {
                case 80:
                    break;
                case 443:
                    break;
                default:
                    db_name = port.ToString();
                    break;
            }
            return db_name;
        }

        public string get_conn_string_datasource()
        {
            string db_name = "Dsn=postgres";
            // Same port rule as get_db_name, giving a DSN: port 8081 yields Dsn=8081, while ports
            // 80 and 443 keep the default.
            int port = Session["port"] != null ? int.Parse(Session["port"].ToString()) : this.Request.Url.Port;
            switch (port)
            {
                case 80:
                    break;
                case 443:
                    break;
                default:
                    db_name = "Dsn=" + port.ToString();
                    break;
            }
            return db_name;
        }

        public DB.fun define_db()
        {
            DB.fun __DB__ = new DB.fun();
            string database = get_db_name();
            __DB__.db_ = database;

            __DB__.conn_string = get_conn_string();
            return __DB__;
        }
        public bool is_number(string str)
        {
            // Digits after any number of leading minus signs: -42 and --42 match, while 4.2, +4
            // and empty do not; null throws.
            return Regex.IsMatch(str, @"^[-]*\d+$");

        }
        public string format_number(object Value)

        {
            string ret = "";
            // Two decimals are shown only when the value's text has a dot but not .000: in en-US,
            // 1234.5m prints 1,234.50 and 12.000m prints 12. Null gives an empty string.
            if (Value != null && Value.ToString().Contains(".") && !(Value.ToString().Contains(".000")))
            {
                ret = String.Format("{0:c2}", Value).Replace(NumberFormatInfo.CurrentInfo.CurrencySymbol, "");
            }
            else
            {
                ret = String.Format("{0:n0}", Value);
            }

            return ret;

        }
        public DataTable get_priv_list()
        {
            // Returns null without querying when no user is in the session.
            if (Session["user_id"] == null)
                return null;
            string user_id = Session["user_id"].ToString();
            // All page/privilege pairs minus those the user's role grants, each mapped to a code,
            // so the result lists codes the user lacks; unmapped pairs share code 100. EXCEPT
            // compares codes, so granting any one pair behind a code removes it: any privilege
            // other than 2 on page 15 removes code 3. Only pages with a matching page_group count
            // as granted.
            string sql = $@"select distinct
		(case when b.id=15 and c.id=2 then 1 
				 when b.id=16 and c.id=2 then 2
				when b.id=15 and c.id!=2 then 3 
				 when b.id=16 and c.id!=2 then 4
				when b.id=26 and c.id=1 then 5
				 when b.id=2 and c.id=1 then 6
				 when b.id=1 and c.id=1 then 7
				 when b.id=17 and c.id=1 then 8
				 when b.id=18 and c.id=1 then 9
				 when b.id=19 and c.id=1 then 10
				 when b.id=23  then 11
				
				 else 100 end
				) id
		from pages b, privileges c, page_privilege d
		where  d.priv_id = c.id and d.page_id = b.id
		except
select distinct (case when b.id=15 and c.id=2 then 1 
				 when b.id=16 and c.id=2 then 2
				when b.id=15 and c.id!=2 then 3 
				 when b.id=16 and c.id!=2 then 4
				when b.id=26 and c.id=1 then 5
				 when b.id=2 and c.id=1 then 6
				 when b.id=1 and c.id=1 then 7
				 when b.id=17 and c.id=1 then 8
				 when b.id=18 and c.id=1 then 9
				 when b.id=19 and c.id=1 then 10
				 when b.id=23  then 11
				
				 else 100 end
				) id
        from page_group a, pages b, privileges c, page_privilege d, users f, role_privilege e
        where a.id = b.p_g_id and d.priv_id = c.id and d.page_id = b.id
        and e.page_priv_id = d.id and  e.role_id = f.role_id
        and f.id = {user_id}

        ";

            DB.fun __DB__ = define_db();
            DataTable dt = __DB__.Get_Data($@"{sql}");
            return dt;
        }


        public DataTable get_priv_list2()
        {
            if (Session["user_id"] == null)
                return null;
            string user_id = Session["user_id"].ToString();
            // Same difference on raw pairs: each row is a page id and privilege id (c_id) that the
            // user's role does not grant.
            string sql = $@"select distinct
		b.id,c.id c_id
		from pages b, privileges c, page_privilege d
		where  d.priv_id = c.id and d.page_id = b.id
		except
select distinct b.id,c.id c_id 
        from page_group a, pages b, privileges c, page_privilege d, users f, role_privilege e
        where a.id = b.p_g_id and d.priv_id = c.id and d.page_id = b.id
        and e.page_priv_id = d.id and  e.role_id = f.role_id
        and f.id = {user_id}

        ";
            
            DB.fun __DB__ = define_db();
            DataTable dt = __DB__.Get_Data($@"{sql}");
            return dt;
        }
    }
}
