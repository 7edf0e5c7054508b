/*
 * Shows the balance sheet for the session's company up to an optional date, and lets the user
 * export it, refresh it or open an account's statement. Page_Load reads the company and user from
 * Session and rebuilds items_calc on the first request only. It then binds on every request, so
 * the date editor's current text feeds each bind. The footer sums f2 and f3 separately across the
 * summary events and rounds each total.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Data;

// Code-behind of ~/userControls/balance_sheet.ascx (balance sheet, page 21), a control absent from
// the first commit: the grid reads get_balance_sheet(comp_id, t_date), assets (tree codes 1...) in f2
// against liabilities and equity (2..., with the period result) in f3; the footer totals both sides.
public partial class userControls_balance_sheet : dortenor.ControlBase
{
    /// <summary>
    /// Set by t_date_Load when the date editor loads; while it is still null, bind_gv passes "%".
    /// </summary>
    private ASPxDateEdit t_date_;
    private string comp_id = "0";
    private string user_id = "1";
    /// <summary>
    /// Running sums of f3 (totalSumCredit) and f2 (totalSumDebit); both are reset at each summary
    /// Start.
    /// </summary>
    double totalSumCredit;
    double totalSumDebit;
    protected DevExpress.Web.ASPxGridViewExporter Exporter;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;

    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        if (!IsPostBack)
        {
            this.Page.Title = "الميزانية العمومية";
            define_db().recreate_items_calc(); // the stock value is read from it
        }
        bind_gv();
    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }
    void bind_gv()
    {
        // An empty or not-yet-loaded date passes "%" as t_date, which get_header treats as having
        // no date.
        string t = t_date_ == null || t_date_.Text.Length == 0 ? "%" : t_date_.Text;
        SqlDataSource1.SelectParameters["comp_id"].DefaultValue = comp_id;
        SqlDataSource1.SelectParameters["t_date"].DefaultValue = t;
        // The rounding setting from the web configuration is passed to the query as a parameter.
        SqlDataSource1.SelectParameters["round"].DefaultValue = get_web_conf("round").ToString();
        // f_date is always "%", so the caption can carry only the "to date" part.
        ASPxGridView1.Columns["title"].Caption = get_header("الميزانية العمومية", "%", t);
        ASPxGridView1.DataBind();
    }
    /// <summary>
    /// The from and to parts are appended only when they are neither empty nor "%"; the result is
    /// HTML-encoded because it becomes the column caption.
    /// </summary>
    private string get_header(string name_, string f_date, string t_date)
    {
        string sname = name_;
        if (f_date.Length > 0 && f_date != "%") sname += " من تاريخ " + f_date;
        if (t_date.Length > 0 && t_date != "%") sname += " إلى تاريخ " + t_date;
        return HttpUtility.HtmlEncode(sname);
    }
    private void get_user_info()
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        user_id = Session["user_id"].ToString();
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemClickEventArgs e)
    {
        string name_ = "الميزانية العمومية";
        // PDF goes through Exporter, while XLSX is exported from the grid itself.
        switch (((GridToolbarItem)e.Item).Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, Exporter, name_);
                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, name_);
                break;
            case "Refresh":
                bind_gv();
                break;
        }
    }
    // Parameter "1" (row double click) opens the focused account's statement (not the stock and
    // result rows, whose id is 0).
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1") open_account();
    }
    void open_account()
    {
        // Nothing happens when no row is focused or the row's id is "0".
        if (ASPxGridView1.FocusedRowIndex < 0 || ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString() == "0") return;
        // The account id and its name from f1 are passed to the statement page through Session.
        Session["cus_details_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString();
        Session["cus_details_name"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f1").ToString();
        ASPxWebControl.RedirectOnCallback("report_customer_details.aspx");
    }
    // Footer: the total of each side.
    protected void ASPxGridView1_CustomSummaryCalculate(object sender, CustomSummaryEventArgs e)
    {
        if (e.SummaryProcess == CustomSummaryProcess.Start)
        {
            totalSumCredit = 0;
            totalSumDebit = 0;
        }
        if (e.SummaryProcess == CustomSummaryProcess.Calculate)
        {
            totalSumDebit += num(e.GetValue("f2"));
            totalSumCredit += num(e.GetValue("f3"));
        }
        if (e.SummaryProcess == CustomSummaryProcess.Finalize)
        {
            // Each footer item picks its side by field name: f2 gets the debit total, and any
            // other field gets the credit total.
            e.TotalValue = round_number(((ASPxSummaryItem)e.Item).FieldName == "f2" ? totalSumDebit : totalSumCredit);
        }
    }
    static double num(object v)
    {
        // null and DBNull count as zero, so empty cells do not break the sums.
        return v == null || v is DBNull ? 0 : Convert.ToDouble(v);
    }
    protected void ASPxGridView1_SummaryDisplayText(object sender, ASPxGridViewSummaryDisplayTextEventArgs e)
    {
        if (e.IsTotalSummary)
        {
            // Only total summaries are reformatted.
            e.Text = format_number(e.Value);
        }
    }
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "f2" || e.Column.FieldName == "f3")
        {
            e.DisplayText = format_number(e.Value);
        }
    }
    protected void t_date_Load(object sender, EventArgs e)
    {
        // A reference to the date editor is kept so that bind_gv can read its text.
        t_date_ = sender as ASPxDateEdit;
    }
}
