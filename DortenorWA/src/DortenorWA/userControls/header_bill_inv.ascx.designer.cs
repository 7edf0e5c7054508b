namespace DortenorWA.userControls
{
    public partial class header_bill_inv
    {
        protected global::DevExpress.Web.Bootstrap.BootstrapButton btn_add;
        protected global::DevExpress.Web.Bootstrap.BootstrapButton btn_delete;
        protected global::DevExpress.Web.Bootstrap.BootstrapButton btn_add_inv;
        protected global::DevExpress.Web.Bootstrap.BootstrapButton btn_print;
        protected global::DevExpress.Web.Bootstrap.BootstrapButton btn_info;
        protected global::DevExpress.Web.ASPxLabel bill_title;
        protected global::userControls_footer_bill footer_bill;
    }
}
