public partial class userControls_currency
{
    protected global::DortenorWA.userControls.header_bill_global header_bill_global;

    protected global::DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;

    protected global::DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView2;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_curr;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource2;

    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource1;
}
