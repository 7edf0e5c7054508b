// Stand-in for DevExpress (commercial, not served): the control base the start code uses.
namespace DevExpress.Web
{
    public class ASPxWebControl : System.Web.UI.WebControls.WebControl
    {
        public static event System.EventHandler CallbackError;
    }
}
