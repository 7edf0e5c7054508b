/*
 * Lists opening balance records in a DevExpress grid and requires permission 4, which is checked
 * on every request. The first load sets toolbar button visibility from the add, edit and delete
 * flags, binds the grid and sets the page title. New and Edit store a record id in session, plus
 * the focused row's values for Edit, and then redirect to add_open_tr.aspx. Exports use a fixed
 * heading.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Web;
using DevExpress.Web.Data;
using DevExpress.Web.Bootstrap;
using dortenor;

public class userControls_opening_list : ControlBase
{
    protected BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected SqlDataSource SqlDataSource1;

    protected void Page_Load(object sender, EventArgs e)
    {
        this.reset_sessions_info();
        // Because this check runs before the IsPostBack branch, postbacks and callbacks are
        // checked too, not just the first load.
        VerifyPermission(4);

        if (!IsPostBack)
        {
            this.reset_sessions_info();
            VerifyPermission(4);

            (this.ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as GridToolbarItem).ClientVisible = pageAdd;
            (this.ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as GridToolbarItem).ClientVisible = pageEdit;
            (this.ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Delete") as GridToolbarItem).ClientVisible = pageDelete;

            this.ASPxGridView1.DataBind();
            this.Page.Title = "رصيد إفتتاحي";
        }
    }
    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, String.Empty, false);
    }
    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        // The export heading here is a fixed string, unlike offer_list, which takes it from the
        // first column's caption.
        string p_head_name = "رصيد افتتاحي";

        switch (e.Item.Name)
        {
            case "ExportToPDF":
                DB.fun ex_pdf = new DB.fun();
                ex_pdf.export_pdf(this, ASPxGridView1, p_head_name);
                break;
            case "ExportToXLS":
                new DB.fun().export_xls(this.ASPxGridView1, p_head_name);

                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(this.ASPxGridView1, p_head_name);
                break;
            case "New":
                // New clears both the id and the stored row, so no values from an earlier Edit
                // remain in session.
                Session["opening_tr_id"] = "";
                Session["tr_row"] =null;
                Response.Redirect("add_open_tr.aspx");
                break;
            case "Edit":
                Session["opening_tr_id"] = this.ASPxGridView1.GetRowValues(this.ASPxGridView1.FocusedRowIndex, "id").ToString();
                // The array follows the order of this key list, so tr_row[0] holds id and
                // tr_row[4] holds cr_amount. Whatever reads tr_row depends on this order.
                string[] keys = new string[] { "id","b_id","cus_name","date_","cr_amount","db_amount","remarks","curr_name","fund_name","cc_name"};
                Session["tr_row"] = (this.ASPxGridView1.GetRowValues(this.ASPxGridView1.FocusedRowIndex, keys) as object[]);
                Response.Redirect("add_open_tr.aspx");
                break;
            case "Print":
                // Print only records the focused row id; it does not redirect.
                Session["opening_tr_id"] = this.ASPxGridView1.GetRowValues(this.ASPxGridView1.FocusedRowIndex, "id").ToString();
                break;

        }
    }
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters.Length > 0)
        {
            // Parameter "1" repeats the Edit path with RedirectOnCallback, which a callback needs
            // in place of Response.Redirect.
            if (e.Parameters == "1")
            {
                Session["opening_tr_id"] = this.ASPxGridView1.GetRowValues(this.ASPxGridView1.FocusedRowIndex, "id").ToString();
                string[] keys = new string[] { "id", "b_id", "cus_name", "date_", "cr_amount", "db_amount", "remarks", "curr_name", "fund_name", "cc_name" };
                Session["tr_row"] = (this.ASPxGridView1.GetRowValues(this.ASPxGridView1.FocusedRowIndex, keys) as object[]);
                ASPxWebControl.RedirectOnCallback("add_open_tr.aspx");
            }
        }
    }
    protected void ASPxGridView1_CustomColumnDisplayText(object sender, DevExpress.Web.ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // Both amount columns go through format_number; all other columns keep the grid's own
        // text.
        if (e.Column.FieldName == "cr_amount" || e.Column.FieldName == "db_amount" )
            e.DisplayText = this.format_number(e.Value);

    }

}
