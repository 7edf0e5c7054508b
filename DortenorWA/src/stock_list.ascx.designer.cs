public partial class userControls_stock_list
{
    protected global::DevExpress.Web.Bootstrap.BootstrapCallbackPanel ASPxCallbackPanel1;
    protected global::DevExpress.Web.ASPxGridViewExporter Exporter;
    protected global::DevExpress.Web.ASPxLabel comp_title;
    protected global::DevExpress.Web.Bootstrap.BootstrapComboBox ASPxComboBox1;
    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_comps;
    protected global::DevExpress.Web.Bootstrap.BootstrapGridView ASPxGridView1;
    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_branch;
    protected global::System.Web.UI.WebControls.SqlDataSource SqlDataSource_p_br_id;
}
