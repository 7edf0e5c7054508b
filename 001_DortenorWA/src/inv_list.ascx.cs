using System;
using System.Web.UI.WebControls;
using DevExpress.Web;
using dortenor;

// List of stocktakes (bills2 tr_type 7): new, edit, delete, print, export, and on to stock matching.
public class userControls_inv_list : ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected SqlDataSource SqlDataSource1;

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        VerifyPermission(8);
        if (!IsPostBack)
        {
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as GridToolbarItem).ClientVisible = pageAdd;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as GridToolbarItem).ClientVisible = pageEdit;
            ASPxGridView1.DataBind();
            Page.Title = "جرد مخزني";
        }
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);
    }

    private string focused_id()
    {
        return ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "id" }).ToString();
    }

    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {
        string title = "الجرد المخزني";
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
                Session["inv_tr_id"] = "";
                Response.Redirect("add_inv.aspx?id=0");
                break;
            case "Edit":
                Session["inv_tr_id"] = focused_id();
                Response.Redirect("add_inv.aspx");
                break;
            case "Print":
                Session["inv_tr_id"] = focused_id();
                Session["tr_type"] = 7;
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = "print_inv.aspx";
                break;
            case "Post":
                Response.Redirect("add_inv_check.aspx");
                break;
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1")
        {
            Session["inv_tr_id"] = focused_id();
            ASPxWebControl.RedirectOnCallback("add_inv.aspx");
        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == "amount")
            e.DisplayText = format_number(e.Value);
    }

    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        stock_docs.delete_doc(define_db(), "bills2", "bill_transactions2", e.Keys["id"], new[] { 7 }, Session["comp_id"], Session["user_id"]);
        e.Cancel = true;
    }
}
