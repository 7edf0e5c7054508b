/*
 * Lists stock issue or stock receipt documents, chosen by the query-string value t (11 selects
 * issues, any other value receipts), and dispatches the grid's toolbar and callbacks. Page_Load
 * checks the page permission and shows New, Edit and Delete only as pageAdd, pageEdit and
 * pageDelete allow, then binds the grid on the first request. Edit and Print hand the focused
 * row's id and tr_type to add_adj2.aspx or print_bill.aspx through Session, and delete is routed
 * to stock_docs.delete_doc. A custom footer summary is accumulated in the total field across the
 * summary events.
 */
using System;
using System.Web.UI.WebControls;
using DevExpress.Data;
using DevExpress.Web;
using dortenor;

// List of stock issues (t=11) and stock receipts (t=21) (bills tr_type 11/21/211): new, edit,
// delete, print, export; the cost total is summed over the listed rows.
public class userControls_adj2_list : ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected SqlDataSource SqlDataSource1;

    /// <summary>
    /// Running sum of the custom summary; it is reset at the Start step, so every summary pass
    /// begins at zero.
    /// </summary>
    decimal total;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        check_permissions();
        if (!IsPostBack)
        {
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as GridToolbarItem).ClientVisible = pageAdd;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as GridToolbarItem).ClientVisible = pageEdit;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Delete") as GridToolbarItem).ClientVisible = pageDelete;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as DevExpress.Web.MenuItem).Text = get_title(true);
            ASPxGridView1.DataBind();
            Page.Title = get_title(false);
        }
    }

    /// <summary>
    /// Any t other than "11", a missing one included, gives the receipt title; with add set, the
    /// "add" prefix is put in front for the New button's text.
    /// </summary>
    string get_title(bool add)
    {
        string t = Request.QueryString["t"] == "11" ? "صرف مخزني" : "توريد مخزني";
        return add ? "إضافة " + t : t;
    }

    void check_permissions()
    {
        // Issues need permission 29 and everything else needs 28.
        if (Request.QueryString["t"] == "11") VerifyPermission(29); else VerifyPermission(28);
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }

    private string focused(string field)
    {
        return ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { field }).ToString();
    }

    /// <summary>
    /// The editor finds the document through adj2_tr_id and tr_type in Session; New clears
    /// adj2_tr_id instead.
    /// </summary>
    void open_doc()
    {
        Session["adj2_tr_id"] = focused("id");
        Session["tr_type"] = focused("tr_type");
    }

    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = get_title(false);
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, title);
                break;
            case "ExportToXLS":
                new DB.fun().export_xls(ASPxGridView1, title);
                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, title);
                break;
            case "New":
                Session["adj2_tr_id"] = "";
                // New passes id=0 and an empty session id for a blank document, while Edit carries
                // no id in the URL, so the editor depends on the Session values that open_doc set.
                Response.Redirect("add_adj2.aspx?t=" + Request.QueryString["t"] + "&id=0");
                break;
            case "Edit":
                open_doc();
                Response.Redirect("add_adj2.aspx?t=" + Request.QueryString["t"]);
                break;
            case "Print":
                Session["p_tr_id"] = focused("id");
                Session["tr_type"] = focused("tr_type");
                // Print does not redirect on the server; it sets cp_redirect and cp_redirect_url
                // for the client script to act on.
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = "print_bill.aspx";
                break;
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        // Parameter "1" opens the focused document the way Edit does, but it uses
        // RedirectOnCallback because it runs inside a grid callback.
        if (e.Parameters == "1")
        {
            open_doc();
            ASPxWebControl.RedirectOnCallback("add_adj2.aspx?t=" + Request.QueryString["t"]);
        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // The four money columns are shown through format_number.
        if (e.Column.FieldName == "amount" || e.Column.FieldName == "d_amount" || e.Column.FieldName == "tax_amount" || e.Column.FieldName == "cost2")
            e.DisplayText = format_number(e.Value);
    }

    protected void ASPxGridView1_CustomSummaryCalculate(object sender, CustomSummaryEventArgs e)
    {
        if (e.SummaryProcess == CustomSummaryProcess.Start)
            total = 0;
        else if (e.SummaryProcess == CustomSummaryProcess.Calculate)
        {
            decimal v;
            // Values that do not parse as decimal, null cells included, add nothing to the total.
            if (decimal.TryParse(Convert.ToString(e.FieldValue), out v)) total += v;
        }
        else if (e.SummaryProcess == CustomSummaryProcess.Finalize)
            e.TotalValue = format_number(total);
    }

    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        // Deletion goes through delete_doc on bills and bill_transactions, limited to types 11, 21
        // and 211 and to the session's company and user; e.Cancel then stops the grid from running
        // its own delete.
        stock_docs.delete_doc(define_db(), "bills", "bill_transactions", e.Keys["id"], new[] { 11, 21, 211 }, Session["comp_id"], Session["user_id"]);
        e.Cancel = true;
    }
}
