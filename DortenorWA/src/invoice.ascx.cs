using System;

// ~/userControls/invoice.ascx: a form layout inside static markup; no code of its own.
public partial class userControls_invoice : dortenor.ControlBase
{
    protected DevExpress.Web.ASPxFormLayout ASPxFormLayout1;
}
