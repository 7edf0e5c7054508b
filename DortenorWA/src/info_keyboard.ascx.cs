// ~/userControls/info_keyboard.ascx: the keyboard-shortcuts pop-up (client name infoPopup) that the
// dashboard and footer_bill build.
public partial class userControls_info_keyboard : dortenor.ControlBase
{
}
