/*
 * Chooses which permission a production report page requires from the query value "t". Permission
 * 33 applies when "t" is absent or equals "41", and 34 applies to any other value. Users without
 * view rights are sent to login with a return URL. Mobile browsers get a different master page and
 * a session flag.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

public partial class pages_report_manu : dortenor.PageBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        if (!IsPostBack)
        {
            if (Request.QueryString["t"] != null)
            {
                if (Request.QueryString["t"].ToString() == "41")
                {
                    VerifyPermission(33);
                }
                else
                {
                    VerifyPermission(34);

                }

            }
            else
            {
                VerifyPermission(33);
            }

            if (!pageView)
            {
                Response.Redirect("../Account/Login.aspx?url=" + Server.UrlEncode(Request.Url.AbsoluteUri));
            }
        }

    }

    protected void Page_PreInit(object sender, EventArgs e)
    {
        Session["mobile"] = null;
        if (Request.Browser.IsMobileDevice)
        {
            // The master page can only be switched in PreInit or earlier; assigning it later in
            // the life cycle throws.
            this.MasterPageFile = "~/Main2.Master";
            Session["mobile"] = "1";
        }



    }
}
