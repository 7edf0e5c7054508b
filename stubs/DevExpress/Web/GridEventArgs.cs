// Stand-in for DevExpress (commercial, not served): ASPxGridView event arguments, template containers and the
// edit-form template replacement control.
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Data;
using DevExpress.Utils;

namespace DevExpress.Web
{
    public class ASPxGridViewColumnDisplayTextEventArgs : EventArgs
    {
        readonly Func<string, object> getValue;
        internal ASPxGridViewColumnDisplayTextEventArgs(GridViewDataColumn column, int visibleIndex, object value, string displayText, Func<string, object> getValue)
        { Column = column; VisibleIndex = visibleIndex; Value = value; DisplayText = displayText; this.getValue = getValue; }
        public GridViewDataColumn Column { get; }
        public int VisibleIndex { get; }
        public object Value { get; }
        public string DisplayText { get; set; }
        public bool EncodeHtml { get; set; } = true;
        public object GetFieldValue(string fieldName) => getValue(fieldName);
        public object GetFieldValue(int visibleIndex, string fieldName) => getValue(fieldName);
    }

    public class ASPxGridViewCustomCallbackEventArgs : EventArgs
    {
        public ASPxGridViewCustomCallbackEventArgs(string parameters) { Parameters = parameters; }
        public string Parameters { get; }
    }

    public class ASPxGridViewCustomButtonCallbackEventArgs : EventArgs
    {
        public ASPxGridViewCustomButtonCallbackEventArgs(string buttonID, int visibleIndex) { ButtonID = buttonID; VisibleIndex = visibleIndex; }
        public string ButtonID { get; }
        public int VisibleIndex { get; }
    }

    public class ASPxGridViewCustomButtonEventArgs : EventArgs
    {
        internal ASPxGridViewCustomButtonEventArgs(GridViewCommandColumn column, GridViewCommandColumnCustomButton button, int visibleIndex, GridViewTableCommandCellType cellType)
        { Column = column; Button = button; ButtonID = button.ID; VisibleIndex = visibleIndex; CellType = cellType; }
        public GridViewCommandColumn Column { get; }
        internal GridViewCommandColumnCustomButton Button { get; }
        public string ButtonID { get; }
        public int VisibleIndex { get; }
        public GridViewTableCommandCellType CellType { get; }
        public DefaultBoolean Visible { get; set; } = DefaultBoolean.Default;
        public DefaultBoolean Enabled { get; set; } = DefaultBoolean.Default;
        public string Text { get; set; }
    }

    public enum GridViewTableCommandCellType { Data = 0, Filter = 1 }
    public enum ColumnCommandButtonType { Edit = 0, New, Delete, Select, Update, Cancel, ClearFilter, ApplyFilter, SelectCheckbox }

    public class ASPxGridViewCommandButtonEventArgs : EventArgs
    {
        internal ASPxGridViewCommandButtonEventArgs(GridViewCommandColumn column, ColumnCommandButtonType buttonType, int visibleIndex)
        { Column = column; ButtonType = buttonType; VisibleIndex = visibleIndex; }
        public GridViewCommandColumn Column { get; }
        public ColumnCommandButtonType ButtonType { get; }
        public int VisibleIndex { get; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public string Text { get; set; }
    }

    public class ASPxGridViewDetailRowEventArgs : EventArgs
    {
        public ASPxGridViewDetailRowEventArgs(int visibleIndex, bool expanded) { VisibleIndex = visibleIndex; Expanded = expanded; }
        public int VisibleIndex { get; }
        public bool Expanded { get; }
    }

    public enum GridViewDetailRowButtonState { Default = 0, Visible, Hidden }

    public class ASPxGridViewDetailRowButtonEventArgs : EventArgs
    {
        public ASPxGridViewDetailRowButtonEventArgs(int visibleIndex, object keyValue, bool isExpanded) { VisibleIndex = visibleIndex; KeyValue = keyValue; IsExpanded = isExpanded; }
        public int VisibleIndex { get; }
        public object KeyValue { get; }
        public bool IsExpanded { get; }
        public GridViewDetailRowButtonState ButtonState { get; set; }
    }

    public class ASPxGridViewEditorEventArgs : EventArgs
    {
        public ASPxGridViewEditorEventArgs(GridViewDataColumn column, int visibleIndex, ASPxEditBase editor, object keyValue, object value)
        { Column = column; VisibleIndex = visibleIndex; Editor = editor; KeyValue = keyValue; Value = value; }
        public GridViewDataColumn Column { get; }
        public int VisibleIndex { get; }
        public ASPxEditBase Editor { get; }
        public object KeyValue { get; }
        public object Value { get; }
    }

    public class ASPxGridViewSummaryDisplayTextEventArgs : EventArgs
    {
        public ASPxGridViewSummaryDisplayTextEventArgs(ASPxSummaryItem item, object value, string text, int visibleIndex, bool isGroupSummary)
        { Item = item; Value = value; Text = text; VisibleIndex = visibleIndex; IsGroupSummary = isGroupSummary; }
        public ASPxSummaryItem Item { get; }
        public object Value { get; }
        public string Text { get; set; }
        public int VisibleIndex { get; }
        public bool IsGroupSummary { get; }
        public bool IsTotalSummary => !IsGroupSummary;
        public bool EncodeHtml { get; set; } = true;
    }

    public class ASPxGridViewTableDataCellEventArgs : EventArgs
    {
        readonly Func<string, object> getValue;
        internal ASPxGridViewTableDataCellEventArgs(TableCell cell, GridViewDataColumn column, int visibleIndex, object keyValue, object cellValue, Func<string, object> getValue)
        { Cell = cell; DataColumn = column; VisibleIndex = visibleIndex; KeyValue = keyValue; CellValue = cellValue; this.getValue = getValue; }
        public TableCell Cell { get; }
        public GridViewDataColumn DataColumn { get; }
        public int VisibleIndex { get; }
        public object KeyValue { get; }
        public object CellValue { get; }
        public object GetValue(string fieldName) => getValue(fieldName);
    }

    public class ASPxGridViewTableRowEventArgs : EventArgs
    {
        readonly Func<string, object> getValue;
        internal ASPxGridViewTableRowEventArgs(TableRow row, GridViewRowType rowType, int visibleIndex, object keyValue, Func<string, object> getValue)
        { Row = row; RowType = rowType; VisibleIndex = visibleIndex; KeyValue = keyValue; this.getValue = getValue; }
        public TableRow Row { get; }
        public GridViewRowType RowType { get; }
        public int VisibleIndex { get; }
        public object KeyValue { get; }
        public object GetValue(string fieldName) => getValue?.Invoke(fieldName);
    }

    public class ASPxGridToolbarItemClickEventArgs : EventArgs
    {
        public ASPxGridToolbarItemClickEventArgs(GridToolbarItem item) { Item = item; }
        public GridToolbarItem Item { get; }
        public bool Handled { get; set; }
    }

    public class ASPxGridViewCustomCellMergeEventArgs : EventArgs
    {
        internal ASPxGridViewCustomCellMergeEventArgs(GridViewDataColumn column, int rowVisibleIndex1, int rowVisibleIndex2, object value1, object value2)
        { Column = column; RowVisibleIndex1 = rowVisibleIndex1; RowVisibleIndex2 = rowVisibleIndex2; Value1 = value1; Value2 = value2; }
        public GridViewDataColumn Column { get; }
        public int RowVisibleIndex1 { get; }
        public int RowVisibleIndex2 { get; }
        public object Value1 { get; }
        public object Value2 { get; }
        public bool Merge { get; set; }
        public bool Handled { get; set; }
    }

    // ---- template containers: Controls (naming and data-item containers, so Eval and BindingContainer work) ----
    public class GridViewBaseTemplateContainer : Control, INamingContainer, IDataItemContainer
    {
        public GridViewBaseTemplateContainer(ASPxGridView grid, int visibleIndex, object dataItem) { Grid = grid; VisibleIndex = visibleIndex; DataItem = dataItem; }
        public ASPxGridView Grid { get; }
        public int VisibleIndex { get; }
        public int ItemIndex => VisibleIndex;
        public object DataItem { get; internal set; }
        public object KeyValue => Grid?.KeyOf(DataItem);
        int IDataItemContainer.DataItemIndex => VisibleIndex;
        int IDataItemContainer.DisplayIndex => VisibleIndex;
        /// <summary>Renders the template's content only (no wrapper element).</summary>
        protected override void Render(HtmlTextWriter writer) => RenderChildren(writer);
    }

    public class GridViewDataItemTemplateContainer : GridViewBaseTemplateContainer
    {
        public GridViewDataItemTemplateContainer(ASPxGridView grid, int visibleIndex, object dataItem, GridViewDataColumn column, string text) : base(grid, visibleIndex, dataItem)
        { Column = column; Text = text; }
        public GridViewDataColumn Column { get; }
        public string Text { get; }
    }

    public class GridViewEditItemTemplateContainer : GridViewDataItemTemplateContainer
    {
        public GridViewEditItemTemplateContainer(ASPxGridView grid, int visibleIndex, object dataItem, GridViewDataColumn column, string text) : base(grid, visibleIndex, dataItem, column, text) { }
    }

    public class GridViewFooterCellTemplateContainer : GridViewBaseTemplateContainer
    {
        public GridViewFooterCellTemplateContainer(ASPxGridView grid, GridViewColumn column) : base(grid, -1, null) { Column = column; }
        public GridViewColumn Column { get; }
    }

    public class GridViewFooterRowTemplateContainer : GridViewBaseTemplateContainer
    {
        public GridViewFooterRowTemplateContainer(ASPxGridView grid) : base(grid, -1, null) { }
    }

    public class GridViewStatusBarTemplateContainer : GridViewBaseTemplateContainer
    {
        public GridViewStatusBarTemplateContainer(ASPxGridView grid) : base(grid, -1, null) { }
    }

    public class GridViewEditFormTemplateContainer : GridViewBaseTemplateContainer
    {
        public GridViewEditFormTemplateContainer(ASPxGridView grid, int visibleIndex, object dataItem) : base(grid, visibleIndex, dataItem) { }
    }

    public class GridViewDetailRowTemplateContainer : GridViewBaseTemplateContainer
    {
        public GridViewDetailRowTemplateContainer(ASPxGridView grid, int visibleIndex, object dataItem) : base(grid, visibleIndex, dataItem) { }
    }

    public class GridViewToolbarItemTemplateContainer : GridViewBaseTemplateContainer
    {
        public GridViewToolbarItemTemplateContainer(ASPxGridView grid, GridToolbarItem item) : base(grid, -1, null) { Item = item; }
        public GridToolbarItem Item { get; }
    }

    /// <summary>Placed inside Templates.EditForm: renders the grid's editors, its Update or its Cancel button.</summary>
    public class ASPxGridViewTemplateReplacement : ASPxWebControl
    {
        public GridViewTemplateReplacementType ReplacementType { get; set; }
        public string ColumnID { get; set; } = "";

        ASPxGridView OwnerGrid
        {
            get
            {
                for (var c = Parent; c != null; c = c.Parent) if (c is ASPxGridView g) return g;
                return null;
            }
        }

        public override void RenderControl(HtmlTextWriter writer)
        {
            if (!Visible) return;
            OwnerGrid?.RenderReplacement(writer, ReplacementType);
        }
    }
}
