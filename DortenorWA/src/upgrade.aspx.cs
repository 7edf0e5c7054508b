/*
 * Page class that hosts an upgrade user control and does nothing of its own when it loads.
 */
using System;
using System.Security.Policy;
using System.Web;
using System.Web.DynamicData;
using System.Web.UI;
using System.Web.UI.WebControls;

public partial class pages_upgrade : dortenor.PageBase
{
    protected userControls_upgrade_uc upgrade_uc;

    protected void Page_Load(object sender, EventArgs e)
    {
       // Nothing runs on load.
       ;
    }
}
