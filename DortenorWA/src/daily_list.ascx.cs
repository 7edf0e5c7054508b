/*
 * Journal entry list guarded by permission 3. Its toolbar opens add_daily.aspx for a new entry or
 * the focused one, sends the focused entry to print_daily.aspx, or exports the grid. The entry is
 * identified by the focused row's p_id. That id is passed in Session["daily_tr_id"] for editing
 * and in Session["daily_p_tr_id"] for printing.
 */
using System;
using System.Web.UI.WebControls;
using DevExpress.Web;
using dortenor;

// List of journal entries (bill_id -2): new, edit, print and export; deletion runs through the
// grid's data source.
public class userControls_daily_list : ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected SqlDataSource SqlDataSource1;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        VerifyPermission(3);

        // New, Edit and Delete are shown only when the user's page rights (pageAdd, pageEdit,
        // pageDelete) allow them.
        if (!IsPostBack)
        {
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as GridToolbarItem).ClientVisible = pageAdd;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as GridToolbarItem).ClientVisible = pageEdit;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Delete") as GridToolbarItem).ClientVisible = pageDelete;

            ASPxGridView1.DataBind();
            Page.Title = "قيود اليومية";
        }
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }

    private string focused_p_id()
    {
        // Entries are keyed by p_id rather than by a row id; the value is turned into text for
        // Session.
        return ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "p_id" }).ToString();
    }

    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = "قيود اليومية";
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
                // Null clears the id left by an earlier edit, and id=0 then travels in the URL.
                Session["daily_tr_id"] = null;
                Response.Redirect("add_daily.aspx?id=0");
                break;
            case "Edit":
                Session["daily_tr_id"] = focused_p_id();
                Response.Redirect("add_daily.aspx");
                break;
            case "Print":
                Session["daily_p_tr_id"] = focused_p_id();
                // Printing does not redirect on the server; the grid returns cp_redirect and
                // cp_redirect_url for the client to follow.
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = "print_daily.aspx";
                break;
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1")
        {
            Session["daily_tr_id"] = focused_p_id();
            // Parameter "1" arrives as a grid callback, so it uses RedirectOnCallback instead of
            // Response.Redirect.
            ASPxWebControl.RedirectOnCallback("add_daily.aspx");
        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // p_amount is the only column formatted as money.
        if (e.Column.FieldName == "p_amount")
            e.DisplayText = format_number(e.Value);
    }
}
