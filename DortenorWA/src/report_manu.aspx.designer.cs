public partial class pages_report_manu
{
    protected global::System.Web.UI.UserControl uc_test;
}
