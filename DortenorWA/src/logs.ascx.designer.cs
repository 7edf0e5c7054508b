public partial class userControls_logs
{
    protected global::DevExpress.Web.Bootstrap.BootstrapGridView grid;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
}
