public partial class userControls_users
{
    protected global::DevExpress.Web.Bootstrap.BootstrapGridView grid;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_roles;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_comp;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource1;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_branches;
}
