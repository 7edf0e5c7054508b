// Code-behind of ~/userControls/account_tree2_cc.ascx (the cost-centre tree, page account_tree2_cc.aspx);
// generated class: 002/account_tree2_cc.ascx.designer.vb. Same screen as account_tree2 over
// cc_account_tree / cc_customers (see account_tree_view in account_tree2.ascx.cs).
public partial class userControls_account_tree2_cc : account_tree_view
{
    protected override bool cc { get { return true; } }
    protected override int page_id { get { return 27; } }
}
