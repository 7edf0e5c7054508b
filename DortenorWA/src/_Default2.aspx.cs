/*
 * Backs the home page. On the first load it runs the daily database and licence upkeep in
 * update_db, resets session info, then selects and hides the theme menu using system setting 23.
 * Public helpers such as get_visible, get_p_visible, get_counter and get_xml return values for the
 * markup. They decide visibility from the page table held in Session["pages"] and count rows
 * limited to Session["comp_id"]. create_chart turns bill totals into JSON and emits startup
 * scripts for client-side chart functions. Dates kept in Application state, together with the
 * static flags on DB.fun, limit upgrades, block checks and update checks to once per day for the
 * whole application.
 */
using System;
using System.Management;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using dortenor;
using Dortenor.classes;
using System.Data;

using System.Threading;
using System.Configuration;
using System.Linq;
using System.Web.UI;
using System.Collections.Generic;
using Newtonsoft.Json;


public partial class _Default2 : PageBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {

            // This runs on the request thread so update_link is set before the page renders.
            // Repeat work is limited by the Application dates, not by this call.
            update_db();
            reset_sessions_info();
            DB.fun fu = define_db();
            FillThemesMenu();
            // The selected theme is read from system setting 23, the same key the theme click
            // handlers write.
            ASPxRadioButtonList2.SelectedItem = ASPxRadioButtonList2.Items.FindByName(fu.get_sys_conf("23"));
            ((ASPxMenu)ASPxRadioButtonList2).ClientVisible = false;
            create_chart_thread();
        }
    }

    private void create_chart_thread()
    {
    }
    private void create_chart()
    {
        // Charts are built only for the session whose user_id is "0". A missing user_id also
        // returns early.
        if (Session["user_id"] == null) return;
        if (!Session["user_id"].ToString().Equals("0")) return;
        DB.fun fu = define_db();
        string str_1 = "المبيعات";
        string str_2 = "المشتريات";
        // Groups tr_type 1 and 2 bills by month, where each amount is multiplied by curr_price and
        // a price of 0 counts as 1. For example, 100 at price 0 gives 100, and at 1.5 gives 150.
        // LIMIT 6 applies to both types together, so three months that each have sales and
        // purchases fill all six rows.
        string sql_chart = "select to_char( date_,'yyyy-mm') m,tr_type,  to_char( date_,'Mon-yy') as month,\r\nround(sum(amount*(case when curr_price=0 then 1 else curr_price end))) tot\r\n\r\nfrom bills a\r\nwhere tr_type in(1,2) \r\ngroup by to_char( date_,'Mon-yy'),tr_type,to_char( date_,'yyyy-mm') \r\norder by 1 desc limit 6";

        DataTable dt = fu.Get_Data(sql_chart);
        if (dt == null) return;

        List<object> chart_list = new List<object>();
        List<object> chart_list_purchases = new List<object>();
        List<object> chart_list_cash = new List<object>();
        List<object> chart_list_purchases_cash = new List<object>();

        // Rows arrive newest first, and the title is rewritten on each row. Each title therefore
        // ends up naming the month of the oldest row of its type.
        foreach (DataRow item in dt.Rows)
        {
            if (item["tr_type"].ToString().Equals("1"))
            {
                chart_list.Add(new { month = item["month"].ToString(), total = Convert.ToInt32(item["tot"]) });
                str_1 = string.Format("{0} المبيعات من", item["month"]);
            }
            else
            {
                chart_list_purchases.Add(new { month = item["month"].ToString(), total = Convert.ToInt32(item["tot"]) });
                str_2 = string.Format("{0} المشتريات من", item["month"]);

            }
        }

        // Totals per bill type. Returned bills (is_back not 0) are pooled under one label with
        // type 100, so ordering by tr_type and then type_ puts the return slice after the regular
        // types.
        sql_chart = @"select tr_type,
round(sum(amount*(case when curr_price=0 then 1 else curr_price end))) tot
,(case when a.is_back=0 then b.name else 'مرتجع' end) bill_type_name
,(case when a.is_back=0 then b.id else 100 end) type_
from bills a,bill_type b
where tr_type in(1,2) and a.bill_type=b.id
group by tr_type,(case when a.is_back=0 then b.name else  'مرتجع' end)
,(case when a.is_back=0 then b.id else 100 end)
order by 1,4 ";

        dt = fu.Get_Data(sql_chart);

        foreach (DataRow item in dt.Rows)
        {
            if (item["tr_type"].ToString().Equals("1"))
            {
                // The bill-type name is stored under the month field, so the pie data has the same
                // month/total shape as the bar data.
                chart_list_cash.Add(new { month = item["bill_type_name"].ToString(), total = Convert.ToInt32(item["tot"]) });
            }
            else
            {
                chart_list_purchases_cash.Add(new { month = item["bill_type_name"].ToString(), total = Convert.ToInt32(item["tot"]) });
            }
        }

        // The JSON arrays and titles are written straight into the script text. Each of the four
        // scripts has its own key, so all four are registered. setTimeout with 0 defers the chart
        // calls until the current script has finished.
        ScriptManager.RegisterStartupScript(this, this.GetType(),
          "myChart",
          "setTimeout(function () {createChart('myChart', " + JsonConvert.SerializeObject(chart_list) + ",'" + str_1 + "',\'bar\');},0);",
          true
      );
        ScriptManager.RegisterStartupScript(this, this.GetType(),
          "myChart2",
          "setTimeout(function () {createChart('myChart2', " + JsonConvert.SerializeObject(chart_list_purchases) + ",'" + str_2 + "',\'bar\');},0);",
          true
      );

        ScriptManager.RegisterStartupScript(this, this.GetType(),
          "myChart_cash",
          "setTimeout(function () {createChart_pie('myChart_cash', " + JsonConvert.SerializeObject(chart_list_cash) + ",'المبيعات حسب الدفع','pie');},0);",
          true
      );
        ScriptManager.RegisterStartupScript(this, this.GetType(),
          "myChart2_cash",
          "setTimeout(function () {createChart_pie('myChart2_cash', " + JsonConvert.SerializeObject(chart_list_purchases_cash) + ",'المشتريات حسب الدفع','pie');},0);",
          true
      );

    }
    /// <summary>
    /// Returns system setting 22, or "" if reading it throws. get_counter uses this for counter 15.
    /// </summary>
    public string get_last_bk()
    {
        try
        {


            DB.fun fu = define_db();

            string s = fu.get_sys_conf("22");

            return s;
        }
        catch (Exception)
        {
            return "";
        }
    }
    /// <summary>
    /// Returns inline CSS for the markup: "" when the id appears in Session["pages"], otherwise "
    /// display:none ". With no page table or a null id it returns "", so the element shows. For
    /// example, with page 7 granted, get_visible(7) is "" and get_visible(9) hides.
    /// </summary>
    public string get_visible(object page_id_)
    {
        if (Session["pages"] == null || page_id_ == null) return "";
        string v_ = " display:none ";

        DataTable x_ = Session["pages"] as DataTable;
        if (x_ != null)
        {
            DataRow[] rows;

            // The filter finds rows by id, and the loop confirms an exact text match before
            // treating the page as granted.
            rows = x_.Select(string.Format("id={0}", page_id_.ToString()));
            foreach (DataRow row in rows)
            {
                if (row["id"].ToString().Equals(page_id_.ToString()))
                {
                    v_ = "";
                    break;
                }
            }
        }


        return v_;
    }

    /// <summary>
    /// Takes ids separated by ";" and returns true if any of them matches p_g_id (when parent_ is
    /// true) or id. For example, "3;5" is visible if either id is granted. A missing page table or
    /// an empty string returns true, but a Session value that is not a DataTable returns false.
    /// </summary>
    public bool get_p_visible(string page_id_, bool parent_ = true)
    {
        if (Session["pages"] == null || page_id_.Equals("")) return true;

        string[] page_id_s = page_id_.Split(';');
        bool v_ = false;

        DataTable x_ = Session["pages"] as DataTable;
        if (x_ != null)
        {
            DataRow[] rows = null;

            foreach (var id_ in page_id_s)
            {
                rows = x_.Select(string.Format(parent_ ? "p_g_id={0} " : "id={0}", id_));
                foreach (DataRow row in rows)
                {
                    if (row[parent_ ? "p_g_id" : "id"].ToString().Equals(id_))
                    {
                        v_ = true;
                        // The break leaves only the inner loop. The outer loop goes on, but v_
                        // stays true.
                        break;
                    }
                }
            }

        }
        return v_;
    }

    /// <summary>
    /// Returns the badge text for menu entry param_1. Setting p_show_counters to "0" turns off
    /// every counter. The bill, transaction and customer counts are limited to the session's
    /// comp_id, and users are counted through their branches. A null or "0" result gives "", so
    /// empty counters show nothing. Any exception gives "-".
    /// </summary>
    public string get_counter(int param_1)
    {
        try
        {

            if (ConfigurationManager.AppSettings["p_show_counters"] == "0") return ""
;
            DB.fun fu = define_db();
            string s = "";
            // Runs on each counter request before any query, and also for param_1 0.
            reset_sessions_info();
            if (param_1 == 0) return ""
;
            if (param_1 == 1 || param_1 == 2 || param_1 == 3 || param_1 == 4 || param_1 == 7 || param_1 == 11 || param_1 == 21)
                s = fu.excute_query("select count(*) from bills where tr_type=" + param_1 + " and comp_id="+ Session["comp_id"]);
            else if (param_1 == 10)
                s = fu.excute_query("select count(*) from customers where id>0 and comp_id=" + Session["comp_id"]);
            else if (param_1 == 14)
                s = fu.excute_query("select count(*) from items  where comp_id="+ Session["comp_id"]);
            else if (param_1 == 12)
                s = fu.excute_query("select count(*) from users  where br_id in(select b.id from branches b where b.comp_id= " + Session["comp_id"] + ")");
            else if (param_1 == 5 || param_1 == 6)
                s = fu.excute_query("select count(distinct p_ref_no) from transactions where tr_type=" + param_1 + " and comp_id=" + Session["comp_id"]);
            else if (param_1 == 13)
                s = fu.excute_query("select count(*) from customers b where (acc_p_id::text like '12%' or acc_p_id::text like '22%') and exists(select 1 from transactions a where (a.cus_id=b.id or a.t_cus_id=b.id) and a.comp_id=b.comp_id )  and comp_id=" + Session["comp_id"]);
            else if (param_1 == 15)
                s = get_last_bk();
            else return param_1.ToString() ?? "";




            if (s == null || s=="0") return "";
            return s;
        }
        catch (Exception)
        {
            return "-";
        }
    }
    public string get_xml(int x)
    {
        // Builds names such as "xmlDataSource3", which match the xmlDataSource1 to xmlDataSource5
        // fields of this page.
        return "xmlDataSource" + x;
    }
    protected void Page_PreInit(object sender, EventArgs e)
    {

        // Cleared first so that each request sets the mobile flag from the current browser only.
        Session["mobile"] = null;
        if (Request.Browser.IsMobileDevice)
        { Session["mobile"] = "1"; }
    }

    /// <summary>
    /// Queries WMI for every disk drive and writes its model, interface, media type and serial
    /// number into the response. Fields are separated by "***" and drives by "###".
    /// </summary>
    private void read_hard_disk_SR()
    {
        ManagementObjectSearcher searcher = new
        ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive");

        foreach (ManagementObject wmi_HD in searcher.Get())
        {
            Response.Write("Model : " + wmi_HD["Model"].ToString() + "***");
            Response.Write("Type : " + wmi_HD["InterfaceType"].ToString() + "***");
            Response.Write("Media Type : " + wmi_HD["MediaType"].ToString() + "***");
            Response.Write(" Serial Number : " + wmi_HD["SerialNumber"].ToString() + "###");
        }
    }
    private void update_db_thread()
    {
        // Runs update_db on a new thread instead of the request thread.
        ThreadStart starter = new ThreadStart(update_db);
        Thread t = new Thread(starter);
        t.Start();
    }

    private void update_db()
    {
        DB.fun fu = define_db();

        // Creates the logs table if needed, then deletes entries dated yesterday or earlier, so
        // only today's names remain.
        fu.excute_query_update_del("create table if not exists logs(id serial,name text unique,date_ date default date (now()));");
        fu.excute_query_update_del("delete from logs where date_<=date(now())-1;");
        // v holds the running version only if app_ver already has a row for it; otherwise v is
        // null.
        string v = fu.excute_query("select name from app_ver where name='" + DB.fun.app_ver + "'");

        // Upgrades when no upgrade date is recorded, when the running version has no app_ver row,
        // or when the recorded date is not today. Because Application state is shared, this
        // happens at most once per day for all users once the version row exists.
        if ((Application["db_date"] == null || (v == null || v != DB.fun.app_ver)) || Application["db_date"].ToString() != DateTime.Now.ToShortDateString())
        {
            Application["db_date"] = DateTime.Now.ToShortDateString();
            fu.upgrade_db();
        }

        // Skips the check only when today's date is recorded and block_done is set. A new day
        // clears block_done, which forces a new check.
        if (!(Application["block_date"] != null && DB.fun.block_done && Application["block_date"].ToString() == DateTime.Now.ToShortDateString()))
        {
            if (Application["block_date"] != null && Application["block_date"].ToString() != DateTime.Now.ToShortDateString())
            { DB.fun.block_done = false; }

            // read_imei runs before the black-list check because that check is given DB.fun.imei.
            fu.read_imei();

            fu.check_black_list_mac(DB.fun.imei);
            // Today's date is recorded only when the check set block_done, so otherwise the next
            // load checks again.
            if (DB.fun.block_done)
                Application["block_date"] = DateTime.Now.ToShortDateString();
        }


        // Once today's update check is done, update_link keeps its markup default.
        if (Application["update_date"] != null && DB.fun.update_done && Application["update_date"].ToString() == DateTime.Now.ToShortDateString())
            return;

        if (Application["update_date"] != null && Application["update_date"].ToString() != DateTime.Now.ToShortDateString())
        { DB.fun.update_done = false; }
        fu.check_app_notify();
        string v_new = fu.excute_query
    ("select ver from app_notif where app_id=3");
        if (DB.fun.update_done)
            Application["update_date"] = DateTime.Now.ToShortDateString();
        // The link shows only when both versions are non-empty and differ. app_update is a format
        // string that receives the new version as {0} and app_name as {1}.
        if (v_new != null && v_new.Length > 0 && v != null && v.Length > 0 && !v_new.Equals(v))
        {
            update_link.Visible = true;
            update_link.Text = string.Format(ConfigurationManager.AppSettings["app_update"], v_new, ConfigurationManager.AppSettings["app_name"]);
        }
    }
    protected void ASPxRadioButtonList2_ValueChanged(object sender, EventArgs e)
    {
    }

    protected void FillThemesMenu()
    {
        ASPxRadioButtonList2.Items.Clear();
    }
    protected void update_link_Click(object sender, EventArgs e)
    {
    }
    protected void ASPxRadioButtonList2_ItemClick(object source, BootstrapMenuItemEventArgs e)
    {
        DB.fun fu = define_db();

        // Saves the clicked theme's name as setting 23, with single quotes doubled so the name
        // stays inside the SQL string. The top window is then reloaded so the new theme applies.
        fu.excute_query_update_del("update sys_conf set value_='" + ASPxRadioButtonList2.SelectedItem.Name.Replace("'", "''") + @"' where id=23");
        ScriptManager.RegisterStartupScript(this.Page, typeof(System.Web.UI.Page),
           "OpenWindow",
          "window.top.location.reload();",
          true);
    }

    /// <summary>
    /// Saves setting 23 and reloads the page exactly as the theme item click does.
    /// </summary>
    protected void Unnamed_Click(object sender, EventArgs e)
    {
        DB.fun fu = define_db();
        fu.excute_query_update_del("update sys_conf set value_='" + ASPxRadioButtonList2.SelectedItem.Name.Replace("'", "''") + @"' where id=23");

        ScriptManager.RegisterStartupScript(this.Page, typeof(System.Web.UI.Page),
            "OpenWindow",
          "window.top.location.reload();",
          true);
    }
}
