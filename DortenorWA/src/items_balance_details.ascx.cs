/*
 * Shows one item's movements in one store in a grid. On the first request that is neither a
 * postback nor a callback, it rebuilds the cost table before binding. The toolbar exports the grid
 * to PDF or XLSX. The two display handlers pass numeric columns and every summary through
 * format_number.
 */
using System;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;

// Movements of one item in one store (items_cost_calc, rebuilt by recreate_items_calc): the item
// and store come from items_balance_list (Session item_details_id / item_details_br_id).
public partial class userControls_items_balance_details : dortenor.ControlBase
{
    protected BootstrapGridView ASPxGridView1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_account_parent;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_comps;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        // The permission check runs on every request, callbacks included, not only on the first
        // load.
        VerifyPermission(18);
        if (!IsPostBack && !Page.IsCallback)
        {
            // The rebuild runs only on the first plain request, so later grid callbacks reuse the
            // table built then.
            define_db().recreate_items_calc();
            Page.Title = "حركة صنف";
        }
        ASPxGridView1.DataBind();
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", false);
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, BootstrapGridViewToolbarItemClickEventArgs e)
    {
        string name_ = "حركة صنف";
        switch (((GridToolbarItem)e.Item).Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, name_);
                return;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, name_);
                break;
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // Formats only names that are f followed by a digit, minus five listed ones. For example,
        // f4 and f10 are formatted, while f7, f12 and a name like "from" are not.
        if (e.Column.FieldName.Length >= 2 && e.Column.FieldName[0] == 'f' && char.IsDigit(e.Column.FieldName[1])
            && e.Column.FieldName != "f1" && e.Column.FieldName != "f2" && e.Column.FieldName != "f3" && e.Column.FieldName != "f7" && e.Column.FieldName != "f12")
            e.DisplayText = format_number(e.Value);
    }

    protected void ASPxGridView1_SummaryDisplayText(object sender, ASPxGridViewSummaryDisplayTextEventArgs e)
    {
        // Every summary is formatted, whichever column it belongs to.
        e.Text = format_number(e.Value);
    }
}
