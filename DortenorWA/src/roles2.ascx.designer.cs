public partial class userControls_roles2
{
    protected global::DevExpress.Web.Bootstrap.BootstrapCallbackPanel ASPxCallbackPanel1;

    protected global::DevExpress.Web.Bootstrap.BootstrapGridView BootstrapGridView1;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_roles2;

    protected global::DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_roles;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource1;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_priv;
}
