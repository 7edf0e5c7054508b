using System;

/// <summary>
/// Floating action button of the item grids (~/userControls/fab1.ascx): its actions only drive
/// client script, so the code-behind has no members.
/// </summary>
public partial class userControls_fab1 : System.Web.UI.UserControl
{
}
