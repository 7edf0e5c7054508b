using System;

// Deletion of a stock document from its list (transfers, adjustments, issues/receipts in bills and
// bill_transactions; stocktakes in bills2 and bill_transactions2): the lines, then the document of
// the company, of one of the given types, that the user may change (check_user). The rows deleted,
// -1 on an error.
public static class stock_docs
{
    public static int delete_doc(DB.fun db, string bills, string lines, object id, int[] tr_types, object comp_id, object user_id)
    {
        int id_, comp_, user_;
        if (!int.TryParse(Convert.ToString(id), out id_) || !int.TryParse(Convert.ToString(comp_id), out comp_)
            || !int.TryParse(Convert.ToString(user_id), out user_)) return 0;
        string mine = " where id=@id and comp_id=@comp_id and tr_type=any(@tr_types) and check_user(r_user_id,@user_id)";
        try
        {
            return db.exec(new[] { "delete from " + lines + " where bill_id=@id and exists(select 1 from " + bills + mine + ")", "delete from " + bills + mine },
                DB.fun.p("id", id_), DB.fun.p("comp_id", comp_), DB.fun.p("tr_types", tr_types), DB.fun.p("user_id", user_));
        }
        catch
        {
            return -1; // exec wrote the error
        }
    }
}

// The lists of stock documents (transfers, adjustments, stocktakes): new, edit, delete, print,
// export; each list names its page, session key, pages, types and tables.
public abstract class stock_doc_list : dortenor.ControlBase
{
    protected DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected DevExpress.Web.ASPxGridViewExporter Exporter;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;

    protected abstract int page_id { get; }
    protected abstract string title { get; }        // the page title
    protected abstract string list_title { get; }   // the exports' title
    protected abstract string session_key { get; }  // the document the editor opens
    protected abstract string edit_page { get; }
    protected abstract string print_page { get; }
    protected abstract int tr_type { get; }         // the type the print page reads
    protected abstract string amount_field { get; }
    protected abstract string bills { get; }
    protected abstract string lines { get; }
    protected abstract int[] tr_types { get; }
    protected virtual bool can_delete { get { return true; } }
    protected virtual void toolbar_item(string name) { }

    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        VerifyPermission(page_id);
        if (!IsPostBack)
        {
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("New") as DevExpress.Web.GridToolbarItem).ClientVisible = pageAdd;
            (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Edit") as DevExpress.Web.GridToolbarItem).ClientVisible = pageEdit;
            if (can_delete)
                (ASPxGridView1.Toolbars.FindByName("toolbar").Items.FindByName("Delete") as DevExpress.Web.GridToolbarItem).ClientVisible = pageDelete;
            ASPxGridView1.DataBind();
            Page.Title = title;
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

    protected void Grid_ToolbarItemClick(object source, DevExpress.Web.ASPxGridToolbarItemClickEventArgs e)
    {
        switch (e.Item.Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, list_title);
                break;
            case "ExportToXLS":
                new DB.fun().export_xls(ASPxGridView1, list_title);
                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, list_title);
                break;
            case "New":
                Session[session_key] = "";
                Response.Redirect(edit_page + "?id=0");
                break;
            case "Edit":
                Session[session_key] = focused_id();
                Response.Redirect(edit_page);
                break;
            case "Print":
                Session[session_key] = focused_id();
                Session["tr_type"] = tr_type;
                ASPxGridView1.JSProperties["cp_redirect"] = true;
                ASPxGridView1.JSProperties["cp_redirect_url"] = print_page;
                break;
            default:
                toolbar_item(e.Item.Name);
                break;
        }
    }

    protected void ASPxGridView1_CustomCallback(object sender, DevExpress.Web.ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters == "1")
        {
            Session[session_key] = focused_id();
            DevExpress.Web.ASPxWebControl.RedirectOnCallback(edit_page);
        }
    }

    protected void ASPxGridView1_CustomColumnDisplayText(object sender, DevExpress.Web.ASPxGridViewColumnDisplayTextEventArgs e)
    {
        if (e.Column.FieldName == amount_field)
            e.DisplayText = format_number(e.Value);
    }

    protected void ASPxGridView1_RowDeleting(object sender, DevExpress.Web.Data.ASPxDataDeletingEventArgs e)
    {
        stock_docs.delete_doc(define_db(), bills, lines, e.Keys["id"], tr_types, Session["comp_id"], Session["user_id"]);
        e.Cancel = true;
    }
}
