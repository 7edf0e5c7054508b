// Stand-in for DevExpress (commercial, not served): grid enumerations. Numbers the generated VB code writes as
// integers keep the meaning the code gives them.
namespace DevExpress.Web
{
    public enum AutoFilterCondition { Default = 0, BeginsWith, EndsWith, Contains, DoesNotContain, Equals, Less, LessOrEqual, Greater, GreaterOrEqual, NotEqual, Like }
    public enum ColumnFilterMode { Value = 0, DisplayText = 1 }
    public enum GridCommandButtonRenderMode { Default = 0, Link = 1, Image = 2, Button = 3 }
    public enum GridConditionHighlightFormat { Custom = 0, LightRedFillWithDarkRedText, YellowFillWithDarkYellowText, GreenFillWithDarkGreenText, LightRedFill, LightGreenFill, RedText, GreenText, BoldText, ItalicText, StrikethroughText }
    // 20 is written by account_list for the same field report_other_template formats with Rating1Star5.
    public enum GridConditionIconSetFormat { Custom = 0, ColoredCirclesGreenRedBlack = 1, Rating1Star5 = 20 }
    public enum GridHeaderFilterMode { Default = 0, List, CheckedList, DateRangeCalendar, DateRangePicker }
    public enum GridToolbarItemDisplayMode { Default = 0, Image = 1, Text = 2, ImageWithText = 3 }
    public enum GridToolbarPosition { Top = 0, Bottom = 1 }
    public enum GridViewAdaptivityMode { Off = 0, HideDataCells = 1, HideDataCellsWindowLimit = 2 }
    public enum GridViewDetailExportMode { None = 0, Expanded = 1, All = 2 }
    public enum GridViewEditingMode { Inline = 0, EditForm, EditFormAndDisplayRow, PopupEditForm, Batch }
    public enum GridViewGroupFooterMode { Hidden = 0, VisibleIfExpanded, VisibleAlways }
    public enum GridViewNewItemRowPosition { Top = 0, Bottom = 1 }
    public enum GridViewPagerMode { ShowPager = 0, ShowAllRecords = 1, EndlessPaging = 2 }
    public enum GridViewRowType { Data = 0, Group, Preview, Detail, InlineEdit, EditForm, EditingErrorRow, EmptyDataRow, Filter, Footer, GroupFooter, Header, PagerBar }
    public enum GridViewStatusBarMode { Auto = 0, Hidden = 1, Visible = 2 }
    // 1 = update button, 2 = cancel button, 3 = editors (same IDs as the named values in trail_balance).
    public enum GridViewTemplateReplacementType { EditFormContent = 0, EditFormUpdateButton = 1, EditFormCancelButton = 2, EditFormEditors = 3 }
    public enum GridViewToolbarCommand { Custom = 0, ShowGroupPanel, ClearGrouping, ShowFilterRow, ClearFilter, ClearSorting, ExportToPdf, ExportToXls, ExportToXlsx, ExportToDocx, ExportToRtf, ExportToCsv, Refresh = 12, New = 13, Edit = 14, Delete = 15, Update, Cancel }
}

namespace DevExpress.Web.Bootstrap
{
    // 0 = custom item, 12 = refresh, 14 = edit, 15 = delete (as the generated VB code uses them).
    public enum BootstrapGridViewToolbarCommand { Custom = 0, ShowGroupPanel, ClearGrouping, ShowFilterRow, ClearFilter, ClearSorting, ExportToPdf, ExportToXls, ExportToXlsx, ExportToDocx, ExportToRtf, ExportToCsv, Refresh = 12, New = 13, Edit = 14, Delete = 15, Update, Cancel }
}

namespace DevExpress.XtraGrid
{
    public enum ColumnSortMode { Default = 0, Value = 1, DisplayText = 2, Custom = 3 }
}
