/*
 * The abstract base does all the work; the derived control only supplies the flag passed to every
 * account_tree_sql call and the page id given to VerifyPermission. A virtual-mode tree loads each
 * node's children when it is expanded. The chosen node's id is stored in the session, and the
 * grid's DataBinding puts it into both select parameters of SqlDataSource1. Writes go through
 * account_tree_sql, and the cpParentValue returned after a change lets the client refresh the
 * tree.
 */
using System;
using System.Data;
using DevExpress.Web;
using DevExpress.Web.Bootstrap;
using DevExpress.Web.Data;

// Code-behind of ~/userControls/account_tree2.ascx (chart of accounts as a tree beside a grid of the
// chosen node's children, page account_tree2.aspx); generated class: 002/account_tree2.ascx.designer.vb.
// account_tree_view holds what it shares with the cost-centre tree (account_tree2_cc).
public partial class userControls_account_tree2 : account_tree_view
{
    protected override bool cc { get { return false; } }
    protected override int page_id { get { return 1; } }
}

/// <summary>
/// A subclass supplies both abstract properties; since parent_key depends on cc, subclasses with
/// different cc values keep separate current nodes in one session.
/// </summary>
public abstract class account_tree_view : dortenor.ControlBase
{
    protected BootstrapComboBox ASPxComboBox1;
    protected BootstrapGridView ASPxGridView1;
    protected BootstrapComboBox ASPxComboBox2;
    protected ASPxTreeView treeView;
    protected BootstrapCallbackPanel ASPxCallbackPanel1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_comps;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
    protected System.Web.UI.WebControls.SqlDataSource SqlDataSource_account_parent;
    protected string comp_id = "0";

    protected abstract bool cc { get; }
    protected abstract int page_id { get; }
    // The node whose children the grid lists (kept per session: callbacks do not carry view state back).
    string parent_key { get { return cc ? "acc_tree_cc_parent" : "acc_tree_parent"; } }
    string parent { get { return Convert.ToString(Session[parent_key]); } set { Session[parent_key] = value; } }


    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
        comp_id = Session["comp_id"].ToString();
        VerifyPermission(page_id);
        if (!IsPostBack)
        {
            ASPxComboBox1.Value = comp_id;
            parent = "";
            var items = ASPxGridView1.Toolbars.FindByName("toolbar").Items;
            // Each button is looked up first, so a toolbar without a New or Delete item is left as
            // it is.
            if (items.FindByName("New") != null) ((GridToolbarItem)items.FindByName("New")).ClientVisible = pageAdd;
            if (items.FindByName("Delete") != null) ((GridToolbarItem)items.FindByName("Delete")).ClientVisible = pageDelete;
        }
    }

    string company()
    {
        return ASPxComboBox1.Value == null ? comp_id : ASPxComboBox1.Value.ToString();
    }

    protected void ASPxGridView1_DataBinding(object sender, EventArgs e)
    {
        // Example: parent "" binds both parameters to "0"; after a callback chooses node 12, both
        // become "12".
        string p = parent.Length == 0 ? "0" : parent;
        SqlDataSource1.SelectParameters["acc_p_id"].DefaultValue = p;
        SqlDataSource1.SelectParameters["parent_id"].DefaultValue = p;
    }

    protected void ASPxGridView1_InitNewRow(object sender, ASPxDataInitNewRowEventArgs e)
    {
        // A new row starts as an account under the node shown; at the root, parent_id is left
        // empty.
        if (parent.Length > 0) e.NewValues["parent_id"] = parent;
        e.NewValues["acc_type"] = 1;
    }

    protected void ASPxGridView1_RowInserting(object sender, ASPxDataInsertingEventArgs e)
    {
        e.Cancel = true;
        if (!pageAdd) return;
        // An empty parent_id falls back to the node shown, or to null at the root, and that same
        // value goes back as cpParentValue.
        object p = e.NewValues["parent_id"] ?? (parent.Length > 0 ? parent : null);
        string err = account_tree_sql.add(define_db(), cc, company(), e.NewValues["acc_type"], e.NewValues["acc_name"], p,
            e.NewValues["phone"], e.NewValues["email"], e.NewValues["address"], e.NewValues["vat_no"]);
        if (err.Length > 0) throw new Exception(err);
        ASPxGridView1.CancelEdit();
        // The client refreshes the tree when cpParentValue comes back.
        ASPxGridView1.JSProperties["cpParentValue"] = Convert.ToString(p);
        ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_RowUpdating(object sender, ASPxDataUpdatingEventArgs e)
    {
        e.Cancel = true;
        if (!pageEdit) return;
        // The type and id are read from the row's keys, so the grid's key fields must include
        // acc_type and acc_id.
        account_tree_sql.update(define_db(), cc, company(), e.Keys["acc_type"], e.Keys["acc_id"], e.NewValues["acc_name"], e.NewValues["parent_id"],
            e.NewValues["phone"], e.NewValues["email"], e.NewValues["address"], e.NewValues["vat_no"]);
        ASPxGridView1.CancelEdit();
        ASPxGridView1.JSProperties["cpParentValue"] = parent;
        ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_RowDeleting(object sender, ASPxDataDeletingEventArgs e)
    {
        e.Cancel = true;
        // cpParentValue is set only when the delete succeeds, so the client refreshes the tree
        // only after a real change; the grid rebinds either way.
        if (pageDelete && account_tree_sql.delete(define_db(), cc, company(), e.Keys["acc_type"], e.Keys["acc_id"]))
            ASPxGridView1.JSProperties["cpParentValue"] = parent;
        ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_CellEditorInitialize(object sender, ASPxGridViewEditorEventArgs e)
    {
        if (e.Column.FieldName == "acc_type" && !ASPxGridView1.IsNewRowEditing)
            e.Editor.ReadOnly = true;
    }

    protected void ASPxGridView1_CommandButtonInitialize(object sender, ASPxGridViewCommandButtonEventArgs e)
    {
        if (e.ButtonType == ColumnCommandButtonType.Edit) e.Visible = pageEdit;
    }

    protected void ASPxGridView1_DetailRowGetButtonVisibility(object sender, ASPxGridViewDetailRowButtonEventArgs e)
    {
        e.ButtonState = GridViewDetailRowButtonState.Hidden;
    }

    // A node's or an account's name (tree click, search box): list that node's children; empty: rebind.
    protected void ASPxGridView1_CustomCallback(object sender, ASPxGridViewCustomCallbackEventArgs e)
    {
        if (e.Parameters != null && e.Parameters.Length > 0)
        {
            string id = account_tree_sql.node_id(define_db(), cc, company(), e.Parameters);
            // A name that node_id cannot resolve leaves parent as it was, so the grid lists the
            // same node again.
            if (id != null) parent = id;
        }
        ASPxGridView1.DataBind();
    }

    protected void ASPxGridView1_ToolbarItemClick(object source, BootstrapGridViewToolbarItemClickEventArgs e)
    {
        if (((GridToolbarItem)e.Item).Name != "Print") return;
        DataTable dt = account_tree_sql.chart(define_db(), cc, company());
        dt.TableName = "inp_table";  // table_print takes an unnamed table for no input
        // The table and title reach print_table.aspx through the session; the callback only
        // returns cp_redirect and cp_redirect_url for the page's script to follow.
        Session["inp_table"] = dt;
        Session["inp_title"] = cc ? "مراكز التكلفة" : "دليل الحسابات";
        ASPxGridView1.JSProperties["cp_redirect"] = true;
        ASPxGridView1.JSProperties["cp_redirect_url"] = "print_table.aspx";
    }

    protected void ASPxComboBox_OnItemsRequestedByFilterCondition_SQL(object source, ListEditItemsRequestedByFilterConditionEventArgs e)
    {
        var cmb = (ASPxComboBox)source;
        // BeginIndex and EndIndex are the combo box's requested range, so search returns one slice
        // of matches for the typed filter.
        cmb.DataSource = account_tree_sql.search(define_db(), cc, company(), e.Filter, e.BeginIndex, e.EndIndex);
        cmb.DataBind();
    }

    protected void ASPxComboBox_OnItemRequestedByValue_SQL(object source, ListEditItemRequestedByValueEventArgs e)
    {
        if (e.Value == null) return;
        var cmb = (ASPxComboBox)source;
        // A value already chosen is looked up with the same search, using it as the filter and 0,
        // 0 as the range, so the box can show its item.
        cmb.DataSource = account_tree_sql.search(define_db(), cc, company(), e.Value.ToString(), 0, 0);
        cmb.DataBind();
    }

    protected void treeView_VirtualModeCreateChildren(object source, TreeViewVirtualModeCreateChildrenEventArgs e)
    {
        // Each node's name is its id, which comes back as e.NodeName when the node is expanded; a
        // row without children becomes a leaf with no expand button.
        foreach (DataRow r in account_tree_sql.children(define_db(), cc, company(), e.NodeName).Rows)
            e.Children.Add(new TreeViewVirtualNode(r["id"].ToString(), r["name"].ToString()) { IsLeaf = !(bool)r["has_children"] });
    }

    // -1: refresh the tree after a change (it is rebuilt from the data on render).
    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
    }
}
