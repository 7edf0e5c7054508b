public partial class LightMaster
{
    protected global::System.Web.UI.WebControls.ContentPlaceHolder MainContent;
}

public partial class LightMaster2
{
    protected global::System.Web.UI.WebControls.ContentPlaceHolder MainContent;
}

public partial class MainMaster
{
    protected global::System.Web.UI.WebControls.ContentPlaceHolder MainContent;
    protected global::DevExpress.Web.Bootstrap.BootstrapTreeView ASPxNavBar2;
    protected global::System.Web.UI.WebControls.XmlDataSource XmlDataSourceLeft;
    protected global::System.Web.UI.WebControls.XmlDataSource XmlDataSourceRight;
}

public partial class MainMaster2
{
    protected global::DevExpress.Web.Bootstrap.BootstrapMenu ASPxMenu1;
    protected global::DevExpress.Web.Bootstrap.BootstrapMenu ASPxNavBar2;
    protected global::DevExpress.Web.ASPxSplitter ContentSplitter;
    protected global::System.Web.UI.WebControls.ContentPlaceHolder MainContent;
    protected global::System.Web.UI.WebControls.XmlDataSource XmlDataSourceLeft;
    protected global::System.Web.UI.WebControls.XmlDataSource XmlDataSourceRight;
}
