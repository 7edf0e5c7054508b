using DevExpress.Web;

// ~/Account/ResetPasswordConfirmation.aspx: shown after ResetPassword; links to the login page.
public partial class ResetPasswordConfirmation : System.Web.UI.Page
{
    protected ASPxHyperLink login;
}
