/*
 * Gates the report_other_template page with VerifyPermission(25) and a pageView test on the first
 * load. On every request, Page_Init points themeLink at a bootstrap stylesheet named by a system
 * setting.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

using System.Data.OleDb;

using DevExpress.Data.Browsing.Design;
using DevExpress.XtraReports.UI;
using DevExpress.XtraReports.Web.WebDocumentViewer;
using DevExpress.XtraReports.Web.ReportDesigner;

using static System.Net.Mime.MediaTypeNames;

public partial class pages_report_other_template : dortenor.PageBase
{
    protected global::System.Web.UI.HtmlControls.HtmlLink themeLink;
    protected userControls_report_other_template uc_test;
    protected global::System.Web.UI.HtmlControls.HtmlForm form1;
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            VerifyPermission(25);

            if (!pageView)
            {
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }
        }
    }

    /// <summary>
    /// Runs before Page_Load on every request, postbacks included, so the theme link is set each
    /// time.
    /// </summary>
    protected override void Page_Init(object sender, EventArgs e)
    {
        // The base initialisation runs first, before define_db is used here.
        base.Page_Init(sender, e);

        DB.fun db = define_db();

        string style_ = db.get_sys_conf("23");

        // A missing setting or the value Glass both fall back to purple.
        if (style_ == null || style_ == "Glass")
            style_ = "purple";

        // A style of blue, for example, gives
        // DX.ashx?cssfile=~/SwitcherResources/Content/blue/bootstrap.min.css.
        themeLink.Attributes["href"] = string.Format("DX.ashx?cssfile=~/SwitcherResources/Content/{0}/bootstrap.min.css", style_);
    }

}
