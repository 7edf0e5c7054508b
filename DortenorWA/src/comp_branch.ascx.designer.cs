public partial class userControls_comp_branch
{
    protected global::DevExpress.Web.Bootstrap.BootstrapGridView grid_comp;

    protected global::DevExpress.Web.Bootstrap.BootstrapGridView grid_br;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_comp;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_comp_list;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_br;
}
