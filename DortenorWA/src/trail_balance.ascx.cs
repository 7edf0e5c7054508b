/*
 * Fills an account totals grid from SqlDataSource1 for the session's company and the chosen date
 * range, and lets a row open that account's statement. Each request reads the session into comp_id
 * and then binds, using the dates from the two date editors. Their Load events store the editors;
 * until then, or when a date is empty, "%" is sent. The footer is a custom summary whose Start,
 * Calculate and Finalize passes share two running sums, and the subclass's total and total_text
 * turn those sums into each footer cell's value and text.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Web;
using DevExpress.Data;

// The account totals reports (trial balance, income statement): the grid reads the report's function
// for (comp_id, f_date, t_date); a row opens the account's statement; the footer sums its debits and credits.
public abstract class account_totals_report : dortenor.ControlBase
{
    protected abstract string name { get; }
    protected abstract double total(string field, double debit, double credit);
    protected abstract string total_text(string field, string value);
    /// <summary>
    /// Set by f_date_Load and t_date_Load; null until those events have run.
    /// </summary>
    private ASPxDateEdit f_date_, t_date_;
    private string comp_id = "0";
    private string user_id = "1";
    /// <summary>
    /// Running sums shared by the passes of one summary calculation; they are set back to zero at
    /// Start.
    /// </summary>
    double totalSumCredit;
    double totalSumDebit;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_comps;
    protected DevExpress.Web.ASPxGridViewExporter Exporter;
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_account_parent;

    /// <summary>
    /// The grid is bound on every request, postbacks included, so a changed date range reaches the
    /// query. The title is set only on the first load.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        get_user_info();
        if (!IsPostBack)
        {
            this.Page.Title = name;
        }
        bind_gv();
    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }
    void bind_gv()
    {
        // A missing or empty date becomes "%", which get_header leaves out of the caption.
        string f = f_date_ == null || f_date_.Text.Length == 0 ? "%" : f_date_.Text;
        string t = t_date_ == null || t_date_.Text.Length == 0 ? "%" : t_date_.Text;
        SqlDataSource1.SelectParameters["comp_id"].DefaultValue = comp_id;
        SqlDataSource1.SelectParameters["f_date"].DefaultValue = f;
        SqlDataSource1.SelectParameters["t_date"].DefaultValue = t;
        // The rounding setting is passed to the query as its round parameter.
        SqlDataSource1.SelectParameters["round"].DefaultValue = get_web_conf("round").ToString();
        // The caption holds the typed dates, so it is HTML-encoded.
        ASPxGridView1.Columns["title"].Caption = get_header("تقرير " + name, f, t);
        ASPxGridView1.DataBind();
    }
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
        string name_ = name;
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
            case "New":
                Session["daily_tr_id"] = "";
                ASPxWebControl.RedirectOnCallback("add_daily.aspx");
                break;
            case "Edit":
                open_account();
                break;
        }
    }
    // Parameter "1" (row double click) and the "Edit" item (where the toolbar has one) open the focused account's statement.
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1") open_account();
    }
    void open_account()
    {
        // With no focused row (index -1), nothing happens.
        if (ASPxGridView1.FocusedRowIndex < 0) return;
        // The statement page reads the account's id and its f1 value from the session.
        Session["cus_details_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id").ToString();
        Session["cus_details_name"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "f1").ToString();
        ASPxWebControl.RedirectOnCallback("report_customer_details.aspx");
    }
    // Footer: debits (cr_l) and credits (db_l) of the accounts shown, summed; the totals are the report's own.
    protected void ASPxGridView1_CustomSummaryCalculate(object sender, CustomSummaryEventArgs e)
    {
        if (e.SummaryProcess == CustomSummaryProcess.Start)
        {
            totalSumCredit = 0;
            totalSumDebit = 0;
        }
        // null and DBNull count as 0, so accounts without movement add nothing.
        if (e.SummaryProcess == CustomSummaryProcess.Calculate)
        {
            totalSumDebit += num(e.GetValue("cr_l"));
            totalSumCredit += num(e.GetValue("db_l"));
        }
        if (e.SummaryProcess == CustomSummaryProcess.Finalize)
        {
            // The cell's field decides the value. For example, in the trial balance with cr_l
            // values 100 and 50 and a db_l value of 120, the cr_l cell shows 150, the db_l cell
            // 120 and any other cell 30. The income statement shows 120 - 150 = -30 in every cell.
            e.TotalValue = round_number(total(((ASPxSummaryItem)e.Item).FieldName, totalSumDebit, totalSumCredit));
        }
    }
    static double num(object v)
    {
        return v == null || v is DBNull ? 0 : Convert.ToDouble(v);
    }
    protected void ASPxGridView1_SummaryDisplayText(object sender, ASPxGridViewSummaryDisplayTextEventArgs e)
    {
        if (e.IsTotalSummary)
        {
            // Only total summary cells get the subclass's text; the value is formatted first.
            e.Text = total_text(e.Item.FieldName, format_number(e.Value));
        }
    }
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "cr_l" || e.Column.FieldName == "db_l" || e.Column.FieldName == "cr_f" || e.Column.FieldName == "db_f")
        {
            e.DisplayText = format_number(e.Value);
        }
    }
    protected void f_date_Load(object sender, EventArgs e)
    {
        f_date_ = sender as ASPxDateEdit;
    }
    protected void t_date_Load(object sender, EventArgs e)
    {
        t_date_ = sender as ASPxDateEdit;
    }
}

// Code-behind of ~/userControls/trail_balance.ascx (trial balance, page 19): the grid reads
// get_trail_bal(comp_id, f_date, t_date); the footer shows the debit and credit totals.
public partial class userControls_trail_balance : account_totals_report
{
    protected override string name { get { return "ميزان المراجعة"; } }
    // total debit (cr_l), total credit (db_l), and on the name column the difference
    protected override double total(string field, double debit, double credit)
    {
        // Any field other than cr_l and db_l, such as f5, gets the debit total less the credit
        // total.
        return field == "cr_l" ? debit : field == "db_l" ? credit : debit - credit;
    }
    protected override string total_text(string field, string value)
    {
        // Only the f5 cell gets the label in front of its value; the other cells show the number
        // alone.
        return field == "f5" ? "الفرق  : " + value : value;
    }
}
