/*
 * Code-behind for five bill header user controls. All five share a bill_title label and a
 * footer_bill control and differ only in which Bootstrap buttons they declare. Every Page_Load is
 * empty, so the fields serve only as typed references to controls from the markup.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace DortenorWA.userControls
{
    public partial class header_bill_inv_check : System.Web.UI.UserControl
    {
        /// <summary>
        /// header_bill_inv_check declares only add and print buttons.
        /// </summary>
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_add;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_print;
        protected DevExpress.Web.ASPxLabel bill_title;
        protected userControls_footer_bill footer_bill;

        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
    public partial class header_bill_global : System.Web.UI.UserControl
    {
        /// <summary>
        /// header_bill_global declares no buttons, only the title label and footer.
        /// </summary>
        protected DevExpress.Web.ASPxLabel bill_title;
        protected userControls_footer_bill footer_bill;

        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
    public partial class header_bill_d : System.Web.UI.UserControl
    {
        /// <summary>
        /// header_bill_d has add, delete and print plus a second add button, btn_add_m.
        /// </summary>
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_add;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_delete;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_print;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_add_m;
        protected DevExpress.Web.ASPxLabel bill_title;
        protected userControls_footer_bill footer_bill;

        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
    public partial class header_bill_m : System.Web.UI.UserControl
    {
        /// <summary>
        /// header_bill_m has add, delete and print plus start, finish and insert buttons.
        /// </summary>
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_add;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_delete;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_print;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_start;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_finish;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_insert;
        protected DevExpress.Web.ASPxLabel bill_title;
        protected userControls_footer_bill footer_bill;

        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
    public partial class header_bill : System.Web.UI.UserControl
    {
        /// <summary>
        /// header_bill has add, delete, return, print and info buttons.
        /// </summary>
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_add;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_delete;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_return;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_print;
        protected DevExpress.Web.Bootstrap.BootstrapButton btn_info;
        protected DevExpress.Web.ASPxLabel bill_title;
        protected userControls_footer_bill footer_bill;

        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
