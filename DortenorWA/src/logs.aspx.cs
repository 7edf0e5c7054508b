/*
 * Code-behind for the logs page; its load handler is empty, with no permission check.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

public partial class pages_logs : dortenor.PageBase
{
    protected dortenor.ControlBase uc_test;
    protected void Page_Load(object sender, EventArgs e)
    {
    }




}
