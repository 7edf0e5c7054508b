/*
 * Shows whether app_ver already has a row for the running version, and on a callback-panel request
 * runs the upgrade and refreshes that label.
 */
using System;
using System.Web;
using System.Web.UI;
using DevExpress.Web;

// Database upgrade to the running version (DB.fun.upgrade_db records DB.fun.app_ver in app_ver).
public partial class userControls_upgrade_uc : dortenor.ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack && !Page.IsCallback)
            ASPxLabel_desc.Text = version_text();
    }

    string version_text()
    {
        // scalar's result is compared as the string "0", so any nonzero count counts as done.
        bool done = define_db().scalar("select count(*) from app_ver where name=@v", DB.fun.p("v", DB.fun.app_ver)) != "0";
        return "الإصدار : " + DB.fun.app_ver + (done ? " - قاعدة البيانات محدثة" : " - قاعدة البيانات تحتاج إلى تحديث");
    }

    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        define_db().upgrade_db();
        ASPxLabel_desc.Text = version_text();
    }
}
