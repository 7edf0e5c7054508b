using System;
using System.Web;
using System.Web.UI;

// The logs page's list of the logs table (written by DB.fun.insert_log, kept one day by the home
// page). Its generated class is DortenorWAuserControls/src/logs.ascx.vb (not in the first commit).
public partial class userControls_logs : dortenor.ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        reset_sessions_info();
    }
}
