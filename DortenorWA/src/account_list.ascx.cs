/*
 * Lists account movements in a Bootstrap grid filtered by company and a date range. Each load
 * refreshes the session user info and permission 31, which set toolbar visibility on first load.
 * bind_gv then pushes the date editors' text into SqlDataSource1, captions the title column and
 * rebinds. Toolbar clicks export, refresh, redirect, or store the focused row's id and name in
 * session for the customer details report.
 */
using System;
using System.Data.SqlClient;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Web.Data;
using dortenor;
using DevExpress.Web.Bootstrap;
using DevExpress.Data;
using System.Linq;

public partial class userControls_account_list : dortenor.ControlBase
{
    /// <summary>
    /// Filled by f_date__Load and t_date_Load; bind_gv reads their Text.
    /// </summary>
    private ASPxDateEdit f_date_ , t_date_;
    /// <summary>
    /// These defaults are replaced from session by get_user_info on every load.
    /// </summary>
    private string comp_id = "0";
    private string user_id = "1";
    private string br_id = "0";
    protected DevExpress.Web.ASPxGridViewExporter Exporter;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_account_parent;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_comps;

    protected void Page_Load(object sender, EventArgs e)
    {
        // Runs on postbacks too, so the ids and the pageAdd and pageEdit flags follow the current
        // session.
        get_user_info();
        VerifyPermission(31);
        if (!IsPostBack)
        {
            get_user_info();
            VerifyPermission(31);
            ((GridToolbarItem)(ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New"))).ClientVisible = pageAdd;
            ((GridToolbarItem)(ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Import"))).ClientVisible = pageAdd;
            ((GridToolbarItem)(ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit"))).ClientVisible = pageEdit;
            
            // The company filter is set from session only on first load.
            SqlDataSource1.SelectParameters["comp_id"].DefaultValue=Session["comp_id"].ToString();
            this.ASPxGridView1.DataBind();
            this.Page.Title = "حركة الحسابات";
        }
        // Runs after the first-load block on every request, so the date filters also apply on
        // postbacks.
        bind_gv();
    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
    }
    void bind_gv() {
        // An empty editor is passed as "%"; a chosen date is passed as its text.
        SqlDataSource1.SelectParameters["f_date"].DefaultValue = f_date_.Text.Length == 0 ? "%" : f_date_.Text;
        SqlDataSource1.SelectParameters["t_date"].DefaultValue = t_date_.Text.Length == 0 ? "%" : t_date_.Text;
        
        // get_header skips empty and "%" dates, so with only a from-date the caption gets just the
        // from phrase.
        ASPxGridView1.Columns["title"].Caption = get_header("تقرير حركة الحسابات  : ", f_date_.Text, t_date_.Text);
        SqlDataSource1.DataBind();
        // Pager goes to the top on mobile browsers and to the bottom otherwise.
        if (Request.Browser.IsMobileDevice)
        {
            ASPxGridView1.SettingsPager.Position = System.Web.UI.WebControls.PagerPosition.Top;
        }
        else
        {
            ASPxGridView1.SettingsPager.Position = System.Web.UI.WebControls.PagerPosition.Bottom;
        }
        ASPxGridView1.DataBind();

    }
    /// <summary>
    /// Appends the from and to phrases only for dates that are non-empty and not "%"; with both
    /// empty the name is returned unchanged.
    /// </summary>
    private string get_header(string name_, string f_date_, string t_date_)
    {
        string sname = name_;
        if (f_date_.Length > 0 && f_date_ != "%") sname += " من تاريخ " + f_date_;
        if (t_date_.Length > 0 && t_date_ != "%") sname += " إلى تاريخ " + t_date_;
        return sname;
    }

    /// <summary>
    /// reset_sessions_info runs before the reads; ToString on a missing session key throws
    /// NullReferenceException.
    /// </summary>
    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
        br_id = Session["br_id"].ToString();
      
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemClickEventArgs e)
    {

        string name_ = "حركة الحسابات";
        // Dispatches on the toolbar item's Name; the PDF case returns at once while the others
        // break.
        string tmp_ = ((GridToolbarItem)e.Item).Name;
        switch (tmp_)
        {
            case "ExportToPDF":
                DB.fun con_ = new DB.fun();
                con_.export_pdf(this, ASPxGridView1, name_);
                return;
            case "ExportToXLS":
                con_ = new DB.fun();
                con_.export_xls(ASPxGridView1, name_);
                break;
            case "ExportToXLSX":
                con_ = new DB.fun();
                con_.export_xlsx(ASPxGridView1, name_);
                break;
            case "Refresh":
                bind_gv();
                break;
              
            case "Import":
                Response.Redirect("excel_import_account.aspx");

                break;
            case "New":
                Session["daily_tr_id"] = "";
                // Clears the stored daily_tr_id before opening add_daily.aspx.
                Response.Redirect("add_daily.aspx");
                break;
            case "Edit":
                // Passes the focused row's id and name through session to the customer details
                // report.
                Session["cus_details_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString();
                Session["cus_details_name"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "name").ToString();
                Response.Redirect("report_customer_details.aspx");
                break;

            default:
                break;
        }


    }
    /// <summary>
    /// A callback parameter of "1" does what Edit does, using RedirectOnCallback because a plain
    /// redirect can't complete during a grid callback.
    /// </summary>
    protected void ASPxGridView1_CustomCallback(object sender, DevExpress.Web.ASPxGridViewCustomCallbackEventArgs e)
    {

        if (e.Parameters.Length > 0)
        {
            if (e.Parameters == "1")
            {
                Session["cus_details_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString();
                Session["cus_details_name"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "name").ToString();
                ASPxWebControl.RedirectOnCallback("report_customer_details.aspx");
            }
        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // These six amount columns display through format_number; all other columns keep their
        // default text.
        if (e.Column.FieldName == "cr_" || e.Column.FieldName == "db_" || e.Column.FieldName == "balance" || e.Column.FieldName == "cr1" || e.Column.FieldName == "db1" || e.Column.FieldName == "net_bal")
        {
           e.DisplayText = format_number(e.Value);
        }
    }

    /// <summary>
    /// Parses the id and id_no keys and the session company as longs and cancels if any parse
    /// fails, so only numbers are formatted into the statement. The delete also needs id&gt;0, a
    /// matching company, and no reference from transactions.cus_id, transactions.t_cus_id or
    /// bills.cus_id.
    /// </summary>
    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        DB.fun con_ = define_db();
        long key_id_, key_id_no_, key_comp_id_;
        if (!long.TryParse(Convert.ToString(e.Keys["id"]), out key_id_)
            || !long.TryParse(Convert.ToString(e.Keys["id_no"]), out key_id_no_)
            || !long.TryParse(Convert.ToString(Session["comp_id"]), out key_comp_id_))
        {
            e.Cancel = true;
            return;
        }
        string ssql = string.Format(@"delete from customers where id>0 and id={0} and id_no={1}  
and comp_id={2} and id not in (select cus_id from transactions)
                and id not in (select t_cus_id from transactions) 
                and id not in (select cus_id from bills)
", key_id_, key_id_no_, key_comp_id_);
        int cnt = con_.ExecuteTransaction(new string[] { ssql });
        // When the statement removed a row, the grid's own delete is cancelled; when it removed
        // none, the grid's delete goes ahead.
        if(cnt>0) e.Cancel = true;
    }
    protected void f_date__Load(object sender, EventArgs e)
    {
        f_date_ = sender as ASPxDateEdit;
    }

    protected void t_date_Load(object sender, EventArgs e)
    {
        t_date_ = sender as ASPxDateEdit;
    }
}
