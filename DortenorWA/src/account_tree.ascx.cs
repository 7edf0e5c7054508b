/*
 * Every grid change is cancelled in the grid and made through account_tree_sql for the company in
 * the combo box, after which the grid leaves edit mode and rebinds. The pageAdd, pageEdit and
 * pageDelete flags of ControlBase hide toolbar buttons on the first load and are checked again in
 * each write handler. Toolbar clicks export the grid or redirect to the Excel import page.
 */
using System;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using DevExpress.Web.Data;

// Code-behind of ~/userControls/account_tree.ascx (the chart of accounts as one list, page
// add_account_tree.aspx); generated class: 002/account_tree.ascx.designer.vb. Rows: tree nodes
// (acc_type 0, key = node id) and accounts (acc_type 1, key = customers.id_no).
public partial class userControls_account_tree : dortenor.ControlBase
{
    protected BootstrapComboBox ASPxComboBox1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_comps;
    protected BootstrapGridView ASPxGridView1;
    protected ASPxGridViewExporter Exporter;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_account_parent;
    string comp_id = "0";


    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        // Session["comp_id"] must be set, because ToString on a missing entry throws.
        comp_id = Session["comp_id"].ToString();
        VerifyPermission(1);
        if (!IsPostBack)
        {
            // Set only on the first load, so after that company() follows the user's choice.
            ASPxComboBox1.Value = comp_id;
            var items = ASPxGridView1.Toolbars.FindByName("toolbar").Items;
            ((GridToolbarItem)items.FindByName("New")).ClientVisible = pageAdd;
            ((GridToolbarItem)items.FindByName("Import")).ClientVisible = pageAdd;
            ((GridToolbarItem)items.FindByName("Edit")).ClientVisible = pageEdit;
            ((GridToolbarItem)items.FindByName("Delete")).ClientVisible = pageDelete;
            Page.Title = "دليل الحسابات";
        }
    }

    string company()
    {
        // An empty combo box falls back to the session company read in Page_Load.
        return ASPxComboBox1.Value == null ? comp_id : ASPxComboBox1.Value.ToString();
    }

    protected void ASPxGridView1_RowInserting(object sender, ASPxDataInsertingEventArgs e)
    {
        // Cancelling keeps the grid's data source from writing the row; without pageAdd nothing is
        // written and the edit form stays open.
        e.Cancel = true;
        if (!pageAdd) return;
        string err = account_tree_sql.add(define_db(), false, company(), e.NewValues["acc_type"], e.NewValues["acc_name"], e.NewValues["parent_id"],
            e.NewValues["phone"], e.NewValues["email"], e.NewValues["address"], e.NewValues["vat_no"]);
        // A non-empty message from add is thrown, ending the callback before the edit form is
        // closed.
        if (err.Length > 0) throw new Exception(err);
        ASPxGridView1.CancelEdit();
        ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        e.Cancel = true;
        if (!pageEdit) return;
        // The type comes from the old values because its editor is read-only for an existing row;
        // the row's key is the first grid key.
        account_tree_sql.update(define_db(), false, company(), e.OldValues["acc_type"], e.Keys[0], e.NewValues["acc_name"], e.NewValues["parent_id"],
            e.NewValues["phone"], e.NewValues["email"], e.NewValues["address"], e.NewValues["vat_no"]);
        ASPxGridView1.CancelEdit();
        ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_RowDeleting(object sender, ASPxDataDeletingEventArgs e)
    {
        e.Cancel = true;
        // A delete refused for lack of pageDelete, or by delete returning false, sets cpError for
        // the client; the grid rebinds either way.
        if (!pageDelete || !account_tree_sql.delete(define_db(), false, company(), e.Values["acc_type"], e.Keys[0]))
            ASPxGridView1.JSProperties["cpError"] = true;
        ASPxGridView1.DataBind();
    }

    // The account type is chosen for a new row only.
    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName == "acc_type" && !ASPxGridView1.IsNewRowEditing)
            e.Editor.ReadOnly = true;
    }

    protected void ASPxGridView1_DetailRowGetButtonVisibility(object sender, ASPxGridViewDetailRowButtonEventArgs e)
    {
        // Account rows (acc_type "1") get no detail button; tree-node rows keep it.
        if (Convert.ToString(ASPxGridView1.GetRowValues(e.VisibleIndex, "acc_type")) == "1")
            e.ButtonState = GridViewDetailRowButtonState.Hidden;
    }

    // -1: the company changed.
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_FocusedRowChanged(object sender, EventArgs e)
    {
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, BootstrapGridViewToolbarItemClickEventArgs e)
    {
        string name_ = "دليل الحسابات";
        switch (((GridToolbarItem)e.Item).Name)
        {
            case "ExportToPDF":
                new DB.fun().export_pdf(this, ASPxGridView1, name_);
                break;
            case "ExportToXLSX":
                new DB.fun().export_xlsx(ASPxGridView1, name_);
                break;
            case "Import":
                ASPxWebControl.RedirectOnCallback("excel_import_account.aspx");
                break;
        }
    }
}
