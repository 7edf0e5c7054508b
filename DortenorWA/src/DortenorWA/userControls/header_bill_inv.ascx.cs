/*
 * Code-behind for a bill header user control. Its load handler is empty, and its buttons, title
 * label and footer are declared in the designer partial.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace DortenorWA.userControls
{
    public partial class header_bill_inv : System.Web.UI.UserControl
    {
        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
