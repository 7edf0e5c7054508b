// Stand-in for DevExpress (commercial, not served): DevExpress.Web and DevExpress.Web.Bootstrap enumerations of the
// non-grid controls. Numbers that the generated VB code writes as integers (CType(n, Enum)) keep the meaning the
// code gives them: ClearButtonDisplayMode 3 = OnHover, FormLayoutHorizontalAlign 0/1/2 = NotSet/Left/Center,
// HelpTextPosition 3 = Top, IncrementalFilteringMode 1 = StartsWith, UploadControlUploadMode 2 = Auto,
// BootstrapRenderOption 2..10, BootstrapLayoutItemCaptionPosition 1/2, FormLayoutType 0, BootstrapLayoutGroupDecoration 0.
namespace DevExpress.Web
{
    public enum AnimationType { Auto = 0, None, Fade, Slide }
    public enum ButtonsPosition { Right = 0, Left = 1 }
    public enum CheckState { Checked = 0, Unchecked = 1, Indeterminate = 2 }
    public enum ClearButtonDisplayMode { Auto = 0, Always = 1, Never = 2, OnHover = 3 }
    public enum CloseAction { Default = 0, CloseButton, OuterMouseClick, MouseOut, None }
    public enum Display { None = 0, Static, Dynamic }
    public enum DropDownStyle { DropDownList = 0, DropDown = 1 }
    public enum EditFormat { Date = 0, DateTime, Time, Custom }
    public enum EditorCaptionHorizontalAlign { NotSet = 0, Left, Right, Center }
    public enum EditorCaptionPosition { NotSet = 0, Left, Right, Top, Bottom }
    public enum ErrorDisplayMode { ImageWithTooltip = 0, ImageWithText, Text, None }
    public enum ErrorTextPosition { Right = 0, Left, Top, Bottom }
    public enum FormLayoutAdaptivityMode { Off = 0, SingleColumnWindowLimit }
    public enum FormLayoutHorizontalAlign { NotSet = 0, Left = 1, Center = 2, Right = 3 }
    public enum HelpTextPosition { Auto = 0, Left = 1, Right = 2, Top = 3, Bottom = 4 }
    public enum IncrementalFilteringMode { Contains = 0, StartsWith = 1, None = 2 }
    public enum PopupHorizontalAlign { NotSet = 0, OutsideLeft, LeftSides, Center, RightSides, OutsideRight, WindowCenter }
    public enum PopupVerticalAlign { NotSet = 0, Above, TopSides, Middle, BottomSides, Below, WindowCenter }
    public enum TabAlign { Left = 0, Center, Right, Justify }
    public enum TreeViewLoadingPanelMode { ShowAsPopup = 0, ShowNearNode }
    public enum UploadControlUploadMode { Standard = 0, Advanced = 1, Auto = 2 }
}

namespace DevExpress.Web.Bootstrap
{
    public enum BootstrapRenderOption { None = 0, Default = 1, Primary = 2, Secondary = 3, Success = 4, Info = 5, Warning = 6, Danger = 7, Light = 8, Dark = 9, Link = 10 }
    public enum BootstrapLayoutGroupDecoration { Default = 0, None = 1, Card = 2 }
    public enum BootstrapLayoutItemCaptionPosition { Auto = 0, Horizontal = 1, Vertical = 2, Top = 3 }
    public enum BootstrapSizing { Default = 0, Small, Large }
    public enum FormLayoutType { Vertical = 0, Horizontal = 1 }
}
