public partial class userControls_backup_db
{
    protected global::DortenorWA.userControls.header_bill_global header_bill_global;

    protected global::DevExpress.Web.Bootstrap.BootstrapButton btn_save;

    protected global::DevExpress.Web.Bootstrap.BootstrapUploadControl ASPxUploadControl2;

    protected global::DevExpress.Web.ASPxLabel result_out;

    protected global::DevExpress.Web.Bootstrap.BootstrapFormLayout ASPxFormLayout1;
}
