// ~/Account/Lockout.aspx: shown when a sign-in answers that the account is locked out.
public partial class Lockout : System.Web.UI.Page
{
}
