public partial class userControls_user_setting
{
    protected global::DortenorWA.userControls.header_bill_global header_bill_global;

    protected global::userControls_users user;

    protected global::userControls_roles2 roles2;

    protected global::userControls_comp_branch comp_branch;

    protected global::DevExpress.Web.Bootstrap.BootstrapPageControl ASPxPageControl1;
}
