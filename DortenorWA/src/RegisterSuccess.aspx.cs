// ~/Account/RegisterSuccess.aspx: shown after Register; links to the login page.
public partial class RegisterSuccess : System.Web.UI.Page
{
}
