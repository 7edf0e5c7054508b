public partial class userControls_contacts
{
    protected global::DevExpress.Web.ASPxLabel ASPxLabel_error;

    protected global::DevExpress.Web.ASPxLabel ASPxLabel1;

    protected global::DevExpress.Web.ASPxLabel ASPxLabel2;

    protected global::DevExpress.Web.Bootstrap.BootstrapButton ASPxButton1;

    protected global::DevExpress.Web.Bootstrap.BootstrapButton ASPxButton2;

    protected global::DevExpress.Web.ASPxTextBox cus_name_add;

    protected global::DevExpress.Web.ASPxTextBox cus_gsm_add;

    protected global::DevExpress.Web.ASPxButton btOK;

    protected global::DevExpress.Web.ASPxButton btCancel;

    protected global::DevExpress.Web.ASPxPanel Panel1;

    protected global::DevExpress.Web.ASPxPopupControl popup_add;

    protected global::DevExpress.Web.ASPxCallbackPanel ASPxCallbackPanel1;
}
