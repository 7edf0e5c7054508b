/*
 * Lists receipt or payment vouchers in a DevExpress grid and sends toolbar actions to the add,
 * print and export pages. Page_Load signs out users with an incomplete session and reads page 2
 * rights into the pageAdd, pageEdit and pageDelete flags, which decide which toolbar buttons are
 * shown. The query string value t picks the title, and the edit paths pass the focused row's p_id
 * and tr_type to add_doc.aspx through Session.
 */
using System;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Data;
using DevExpress.Export;
using DevExpress.Web;
using dortenor;

public class userControls_docs_list : ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected SqlDataSource SqlDataSource1;

    protected void Page_Load(object sender, EventArgs e)
    {
        // The session check and the permission read run on every request, callbacks included, and
        // the first-load block runs them again before the toolbar is set.
        reset_sessions_info();
        VerifyPermission(2);

        if (!IsPostBack)
        {
            reset_sessions_info();
            VerifyPermission(2);

            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as GridToolbarItem).ClientVisible = pageAdd;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as GridToolbarItem).ClientVisible = pageEdit;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Delete") as GridToolbarItem).ClientVisible = pageDelete;

            ASPxGridView1.DataBind();
            ASPxGridView1.Columns[0].Caption = get_title();
            Page.Title = "سندات قبض/صرف";
        }
    }

    public string get_title()
    {

        // Only t equal to "5" gives the receipt title. A missing t or any other value gives the
        // payment title.
        return Request.QueryString["t"] == "5" ? "سندات القبض" : "سندات الصرف";
    }

    protected void Page_Init(object sender, EventArgs e)
    {
        GridViewFeaturesHelper.SetupGlobalGridViewBehavior(ASPxGridView1, "", true);

    }
    private void ApplyGroup(int layoutIndex)
    {
        ASPxGridView1.BeginUpdate();
        try
        {
            ASPxGridView1.ClearSort();

            // Only layout 0 groups rows, by cash_name. BeginUpdate and EndUpdate batch the sort
            // and group changes into one refresh before every group is expanded.
            if (layoutIndex == 0)
            {
                ASPxGridView1.GroupBy(ASPxGridView1.Columns["cash_name"]);
            }



        }
        finally
        {
            ASPxGridView1.EndUpdate();

        }

        ASPxGridView1.ExpandAll();
    }

    protected void Grid_ToolbarItemClick(object source, ASPxGridToolbarItemClickEventArgs e)
    {

        string title = "السندات";
        title = get_title();
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                DB.fun db = new DB.fun();
                db.export_pdf(this,ASPxGridView1, title);
                break;
            case "ExportToXLS":
                DB.fun d1 = new DB.fun();
                    d1.export_xls(ASPxGridView1, title);

               break;
           case "ExportToXLSX":
                    new DB.fun().export_xlsx(ASPxGridView1, title);
                break;
            case "New":
                // Clearing doc_tr_id makes add_doc.aspx open an empty voucher of the list's own
                // type t.
                Session["doc_tr_id"] = null;
                Response.Redirect("add_doc.aspx?t=" + Request.QueryString["t"]);
                break;
            case "Edit":
                // The url takes the row's own tr_type, not the list's t, so add_doc.aspx opens
                // with the saved voucher's type.
                Session["doc_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "p_id" }).ToString();
                Session["tr_type"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "tr_type" }).ToString();
                Response.Redirect("add_doc.aspx?t="+Session["tr_type"].ToString());
                break;
            case "Print":
                    Session["doc_p_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "p_id" }).ToString();
                    // Navigation is left to client script, which reads cp_redirect and
                    // cp_redirect_url from the grid's JS properties. The voucher id travels in
                    // doc_p_tr_id.
                    ASPxGridView1.JSProperties["cp_redirect"] = true;
                    ASPxGridView1.JSProperties["cp_redirect_url"] = "print_doc.aspx";
              

                break;
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        // Parameter "1" repeats the Edit step for a client callback, where RedirectOnCallback is
        // needed instead of Response.Redirect.
        if (e.Parameters.Length > 0&&e.Parameters=="1")
        {
            Session["doc_tr_id"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "p_id" }).ToString();
            Session["tr_type"] = ASPxGridView1.GetRowValues(ASPxGridView1.FocusedRowIndex, new string[] { "tr_type" }).ToString();
            
            ASPxWebControl.RedirectOnCallback("add_doc.aspx?t="+ Session["tr_type"].ToString());

        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, ASPxGridViewColumnDisplayTextEventArgs e)
    {
        // Only p_amount is reformatted. It uses the decimals from the "round" app setting, or 5
        // when that is unset, and drops the currency symbol.
        if (e.Column.FieldName == "p_amount" )
            e.DisplayText = format_number(e.Value);

    }
}
