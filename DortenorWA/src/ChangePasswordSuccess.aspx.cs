// ~/Account/ChangePasswordSuccess.aspx: shown after a password change.
public partial class ChangePasswordSuccess : System.Web.UI.Page
{
}
