/*
 * Shows the device number and database name, then sends the licence request chosen by the callback
 * parameter and puts the reply's message in the error label.
 */
using System;
using System.Web;
using System.Web.UI;
using DevExpress.Web;
using Stubs.LicenceServer;

// Subscription request ('1') and activation ('2'), sent to the maker's licence server (its stand-in
// refuses every request); every licence refusal in the program redirects here.
public partial class userControls_contacts : dortenor.ControlBase
{
    protected void Page_Load(object sender, EventArgs e)
    {
        // imei is a static field on DB.fun, read only while it is null and then reused by later
        // requests.
        if (DB.fun.imei == null) define_db().read_imei();
        ASPxLabel1.Text = "رقم الجهاز : " + DB.fun.imei;
        ASPxLabel2.Text = "قاعدة البيانات : " + get_db_name();
    }

    protected void ASPxCallbackPanel1_Callback(object sender, CallbackEventArgsBase e)
    {
        LicenceReply reply;
        if (e.Parameter == "1")
        {
            // A subscription needs both a name and a phone, which are sent joined by one space.
            if (string.IsNullOrEmpty(cus_name_add.Text) || string.IsNullOrEmpty(cus_gsm_add.Text))
            {
                ASPxLabel_error.Text = "أدخل الإسم ورقم التلفون";
                return;
            }
            reply = LicenceServer.RequestSubscription(DB.fun.imei, cus_name_add.Text + " " + cus_gsm_add.Text);
        }
        else if (e.Parameter == "2")
        {
            reply = LicenceServer.Activate(DB.fun.imei, get_db_name());
        }
        else
        {
            // Any parameter other than "1" or "2" returns and leaves the label unchanged.
            return;
        }
        ASPxLabel_error.Text = reply.Message;
    }
}
