/*
 * Lists item balances in a grid. The grid's SQL parameters are refilled from the session company
 * and two date editors on every load, after the cost table is rebuilt on the first load. The date
 * editors are captured by their own Load handlers into f_date_ and t_date_. Choosing a row,
 * through the Edit toolbar button or a callback with parameter "1", stores the focused row's id
 * and br_id in Session and then sends the browser to the details page.
 */
using System;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;

// Item balances per store between two dates (get_items_det): in, out, opening and available
// quantities with their value (from items_cost_calc, rebuilt on opening). A row opens the item's movements (report_items_details.aspx).
public partial class userControls_items_balance_list : dortenor.ControlBase
{
    private ASPxDateEdit f_date_, t_date_;
    protected BootstrapGridView ASPxGridView1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_account_parent;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_comps;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        // Checked on every request, before any binding happens.
        VerifyPermission(2);
        if (!IsPostBack)
        {
            Page.Title = "أرصدة الأصناف";
            define_db().recreate_items_calc();
        }
        bind_gv();
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
    }

    void bind_gv()
    {
        SqlDataSource1.SelectParameters["comp_id"].DefaultValue = Convert.ToString(Session["comp_id"]);
        // An editor that has not been captured yet counts as empty, the same as a blank date.
        string f = f_date_ == null ? "" : f_date_.Text, t = t_date_ == null ? "" : t_date_.Text;
        // An empty date becomes "%" in the query parameter, and the title gets no part for it. For
        // example, only a from date f gives the parameters f and "%" and the title with " من تاريخ
        // f" appended.
        SqlDataSource1.SelectParameters["f_date"].DefaultValue = f.Length == 0 ? "%" : f;
        SqlDataSource1.SelectParameters["t_date"].DefaultValue = t.Length == 0 ? "%" : t;
        string title = "أرصدة الأصناف";
        if (f.Length > 0) title += " من تاريخ " + f;
        if (t.Length > 0) title += " إلى تاريخ " + t;
        // The caption is set only when the grid has a column named title.
        if (ASPxGridView1.Columns["title"] != null) ASPxGridView1.Columns["title"].Caption = title;
        ASPxGridView1.DataBind();
    }

    // The item and store of the focused row, read by items_balance_details.
    void open_details()
    {
        // The ?. operator stores null in Session when the row yields no value, instead of
        // throwing.
        Session["item_details_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "id")?.ToString();
        Session["item_details_br_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, "br_id")?.ToString();
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, BootstrapGridViewToolbarItemClickEventArgs e)
    {
        string name_ = "أرصدة الأصناف";
        switch (((GridToolbarItem)e.Item).Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, name_);
                return;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, name_);
                break;
            case "Refresh":
                bind_gv();
                break;
            case "Edit":
                open_details();
                // This is a postback path, so a normal Response.Redirect works here.
                Response.Redirect("report_items_details.aspx");
                break;
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1")
        {
            open_details();
            // Inside a callback Response.Redirect cannot be used, so the client is told to
            // navigate through RedirectOnCallback.
            ASPxWebControl.RedirectOnCallback("report_items_details.aspx");
        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // Only two-character names are formatted. For example, f2 or f9 are formatted, while f1
        // and f10 are not, because f10 is three characters long.
        if (e.Column.FieldName.Length == 2 && e.Column.FieldName[0] == 'f' && e.Column.FieldName != "f1")
            e.DisplayText = format_number(e.Value);
    }

    protected void ASPxGridView1_SummaryDisplayText(object sender, ASPxGridViewSummaryDisplayTextEventArgs e)
    {
        e.Text = format_number(e.Value);
    }

    protected void f_date__Load(object sender, EventArgs e)
    {
        // Stays null until this editor loads, and bind_gv treats null as no date.
        f_date_ = sender as ASPxDateEdit;
    }

    protected void t_date_Load(object sender, EventArgs e)
    {
        t_date_ = sender as ASPxDateEdit;
    }
}
