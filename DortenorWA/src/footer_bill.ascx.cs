using DevExpress.Web.Bootstrap;

// ~/userControls/footer_bill.ascx: the help and back buttons every header_bill holds; both act on the
// client only.
public class userControls_footer_bill : dortenor.ControlBase
{
    protected userControls_info_keyboard info_keyboard;
    protected BootstrapButton btn_info_click;
    protected BootstrapButton bill_btn_back;
}
