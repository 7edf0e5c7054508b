// Stand-in for DevExpress (commercial, not served): ASPxGridView settings, styles, templates, summary items,
// format conditions and client-side event holders. Client-only settings are stored, not run.
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Data;
using DevExpress.Export;
using DevExpress.Utils;
using DevExpress.XtraGrid;

namespace DevExpress.Web
{
    public class ASPxGridViewBehaviorSettings
    {
        public bool AllowFocusedRow { get; set; }
        public bool AllowSort { get; set; } = true;
        public bool AutoExpandAllGroups { get; set; }
        public bool ConfirmDelete { get; set; }
        public bool EnableRowHotTrack { get; set; }
        public bool ProcessFocusedRowChangedOnServer { get; set; }
        public ColumnSortMode SortMode { get; set; }
    }

    public class GridViewCommandButtonSettings
    {
        public GridCommandButtonRenderMode ButtonType { get; set; }
        public GridCommandButtonRenderMode RenderMode { get; set; }
        public ImageProperties Image { get; } = new ImageProperties();
        public string Text { get; set; } = "";
        public string CssClass { get; set; } = "";
        public string IconCssClass { get; set; } = "";
    }

    public class ASPxGridViewCommandButtonSettings
    {
        GridViewCommandButtonSettings newB, edit, del, upd, cancel, preview, hidePreview;
        protected virtual GridViewCommandButtonSettings CreateButton() => new GridViewCommandButtonSettings();
        public GridViewCommandButtonSettings NewButton => newB ?? (newB = CreateButton());
        public GridViewCommandButtonSettings EditButton => edit ?? (edit = CreateButton());
        public GridViewCommandButtonSettings DeleteButton => del ?? (del = CreateButton());
        public GridViewCommandButtonSettings UpdateButton => upd ?? (upd = CreateButton());
        public GridViewCommandButtonSettings CancelButton => cancel ?? (cancel = CreateButton());
        public GridViewCommandButtonSettings PreviewChangesButton => preview ?? (preview = CreateButton());
        public GridViewCommandButtonSettings HidePreviewButton => hidePreview ?? (hidePreview = CreateButton());
    }

    public class ASPxGridViewContextMenuSettings { public bool Enabled { get; set; } }

    public class ASPxGridViewDetailSettings
    {
        public bool AllowOnlyOneMasterRowExpanded { get; set; }
        public GridViewDetailExportMode ExportMode { get; set; }
        public bool ShowDetailRow { get; set; }
    }

    public class ASPxGridViewExportSettings
    {
        public bool EnableClientSideExportAPI { get; set; }
        public ExportType ExcelExportMode { get; set; }
        public string FileName { get; set; } = "";
        public string ReportHeader { get; set; } = "";
        public DefaultBoolean RightToLeft { get; set; } = DefaultBoolean.Default;
    }

    public class ASPxGridViewSearchPanelSettings
    {
        public string CustomEditorID { get; set; } = "";
    }

    public class ASPxGridViewSettings
    {
        public bool ShowColumnHeaders { get; set; } = true;
        public bool ShowFilterRow { get; set; }
        public bool ShowFilterRowMenu { get; set; }
        public bool ShowFooter { get; set; }
        public GridViewGroupFooterMode ShowGroupFooter { get; set; }
        public bool ShowHeaderFilterButton { get; set; }
        public GridViewStatusBarMode ShowStatusBar { get; set; }
        public bool ShowTitlePanel { get; set; }
    }

    public class ASPxGridViewTextSettings
    {
        public string CommandBatchEditCancel { get; set; } = "";
        public string CommandBatchEditUpdate { get; set; } = "";
        public string CommandCancel { get; set; } = "";
        public string CommandClearFilter { get; set; } = "";
        public string CommandDelete { get; set; } = "";
        public string CommandEdit { get; set; } = "";
        public string CommandNew { get; set; } = "";
        public string CommandUpdate { get; set; } = "";
        public string EmptyDataRow { get; set; } = "";
        public string GroupPanel { get; set; } = "";
        public string PopupEditFormCaption { get; set; } = "";
        public string SearchPanelEditorNullText { get; set; } = "";
        public string Title { get; set; } = "";
        public string ToolbarShowGroupPanel { get; set; } = "";
    }

    public class ASPxGridViewPagerSettings
    {
        public GridViewPagerMode Mode { get; set; }
        public int NumericButtonCount { get; set; } = 10;
        public int PageSize { get; set; } = 10;
        public PagerPosition Position { get; set; } = PagerPosition.Bottom;
        public bool Visible { get; set; } = true;
    }

    public class GridViewBatchEditSettings
    {
        public bool AlwaysShowCheckboxesInCheckColumns { get; set; }
        public DefaultBoolean KeepChangesOnCallbacks { get; set; } = DefaultBoolean.Default;
        public bool ShowConfirmOnLosingChanges { get; set; } = true;
    }

    public class ASPxGridViewEditingSettings
    {
        GridViewBatchEditSettings batch;
        protected virtual GridViewBatchEditSettings CreateBatchEditSettings() => new GridViewBatchEditSettings();
        public GridViewBatchEditSettings BatchEditSettings => batch ?? (batch = CreateBatchEditSettings());
        public GridViewEditingMode Mode { get; set; }
        public GridViewNewItemRowPosition NewItemRowPosition { get; set; }
    }

    public class ASPxGridViewDataSecuritySettings
    {
        public bool AllowDelete { get; set; } = true;
        public bool AllowEdit { get; set; } = true;
        public bool AllowInsert { get; set; } = true;
    }

    public class ASPxGridViewAdaptivitySettings
    {
        public int AdaptiveDetailColumnCount { get; set; }
        public GridViewAdaptivityMode AdaptivityMode { get; set; }
        public bool AllowOnlyOneAdaptiveDetailExpanded { get; set; }
        public int HideDataCellsAtWindowInnerWidth { get; set; }
    }

    public class GridViewRowStyle : TableItemStyle { }

    /// <summary>
    /// Only the Header, FocusedRow and Footer styles exist in this stub. The DevExpress
    /// GridViewStyles class also carries styles such as Row, AlternatingRow and SelectedRow.
    /// </summary>
    public class GridViewStyles
    {
        public TableItemStyle Header { get; } = new TableItemStyle();
        public TableItemStyle FocusedRow { get; } = new TableItemStyle();
        public TableItemStyle Footer { get; } = new TableItemStyle();
    }

    public class GridViewClientSideEvents : ClientSideEvents
    {
        public string ToolbarItemClick { get => GetEventHandler("ToolbarItemClick"); set => SetEventHandler("ToolbarItemClick", value); }
        public string BatchEditChangesSaving { get => GetEventHandler("BatchEditChangesSaving"); set => SetEventHandler("BatchEditChangesSaving", value); }
        public string BatchEditEndEditing { get => GetEventHandler("BatchEditEndEditing"); set => SetEventHandler("BatchEditEndEditing", value); }
        public string BatchEditRowDeleting { get => GetEventHandler("BatchEditRowDeleting"); set => SetEventHandler("BatchEditRowDeleting", value); }
        public string BatchEditStartEditing { get => GetEventHandler("BatchEditStartEditing"); set => SetEventHandler("BatchEditStartEditing", value); }
        public string ColumnSorting { get => GetEventHandler("ColumnSorting"); set => SetEventHandler("ColumnSorting", value); }
        public string CustomButtonClick { get => GetEventHandler("CustomButtonClick"); set => SetEventHandler("CustomButtonClick", value); }
        public string FocusedCellChanging { get => GetEventHandler("FocusedCellChanging"); set => SetEventHandler("FocusedCellChanging", value); }
        public string FocusedRowChanged { get => GetEventHandler("FocusedRowChanged"); set => SetEventHandler("FocusedRowChanged", value); }
        public string RowClick { get => GetEventHandler("RowClick"); set => SetEventHandler("RowClick", value); }
        public string RowCollapsing { get => GetEventHandler("RowCollapsing"); set => SetEventHandler("RowCollapsing", value); }
        public string RowDblClick { get => GetEventHandler("RowDblClick"); set => SetEventHandler("RowDblClick", value); }
    }

    public class GridViewTemplates
    {
        public ITemplate EditForm { get; set; }
        public ITemplate FooterRow { get; set; }
        public ITemplate StatusBar { get; set; }
        public ITemplate DetailRow { get; set; }
    }

    public class ASPxSummaryItem
    {
        public ASPxSummaryItem() { }
        public ASPxSummaryItem(string fieldName, SummaryItemType summaryType) { FieldName = fieldName; SummaryType = summaryType; }
        public string DisplayFormat { get; set; } = "";
        public string FieldName { get; set; } = "";
        public string ShowInColumn { get; set; } = "";
        public string ShowInGroupFooterColumn { get; set; } = "";
        public SummaryItemType SummaryType { get; set; }
        public string Tag { get; set; } = "";
        public bool Visible { get; set; } = true;
        /// <summary>The column the value shows in: ShowInColumn (name, field or caption), else FieldName.</summary>
        internal string TargetColumn(bool group) => group && !string.IsNullOrEmpty(ShowInGroupFooterColumn) ? ShowInGroupFooterColumn
            : !string.IsNullOrEmpty(ShowInColumn) ? ShowInColumn : FieldName;
    }

    public class ASPxSummaryItemCollection : Collection<ASPxSummaryItem>
    {
    }

    public abstract class GridViewFormatConditionBase
    {
        public bool Enabled { get; set; } = true;
        public string FieldName { get; set; } = "";
    }

    public class GridViewFormatConditionHighlight : GridViewFormatConditionBase
    {
        public bool ApplyToRow { get; set; }
        /// <summary>Criteria text, e.g. "[net_bal] &lt; 0" (simple comparisons of one field with a number or text).</summary>
        public string Expression { get; set; } = "";
        public GridConditionHighlightFormat Format { get; set; }
        public GridViewRowStyle RowStyle { get; } = new GridViewRowStyle();
        public GridViewRowStyle CellStyle { get; } = new GridViewRowStyle();
    }

    public class GridViewFormatConditionIconSet : GridViewFormatConditionBase
    {
        public GridConditionIconSetFormat Format { get; set; }
    }

    public class GridViewFormatConditionCollection : Collection<GridViewFormatConditionBase> { }
}
