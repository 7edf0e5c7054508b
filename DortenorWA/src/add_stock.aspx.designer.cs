public partial class pages_add_stock
{
    protected global::System.Web.UI.UserControl uc_test;
}
