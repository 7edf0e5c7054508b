public partial class _Default2
{
    protected global::System.Web.UI.WebControls.XmlDataSource xmlDataSource1;
    protected global::System.Web.UI.WebControls.XmlDataSource xmlDataSource2;
    protected global::System.Web.UI.WebControls.XmlDataSource xmlDataSource3;
    protected global::System.Web.UI.WebControls.XmlDataSource xmlDataSource4;
    protected global::System.Web.UI.WebControls.XmlDataSource xmlDataSource5;
    protected global::DevExpress.Web.Bootstrap.BootstrapMenu ASPxRadioButtonList2;
    protected global::DevExpress.Web.ASPxLabel app_support;
    protected global::DevExpress.Web.Bootstrap.BootstrapButton update_link;
    protected global::DevExpress.Web.ASPxLabel app_ver;
    protected global::userControls_info_keyboard info_keyboard;
}
