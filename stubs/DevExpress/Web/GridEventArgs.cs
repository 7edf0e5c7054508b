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
        internal ASPxGridViewColumnDisplayTextEventArgs(GridViewDataColumn column, object value, string displayText)
        { Column = column; Value = value; DisplayText = displayText; }
        public GridViewDataColumn Column { get; }
        public object Value { get; }
        public string DisplayText { get; set; }
        public bool EncodeHtml { get; set; } = true;
    }

    public class ASPxGridViewCustomCallbackEventArgs : EventArgs
    {
        public ASPxGridViewCustomCallbackEventArgs(string parameters) { Parameters = parameters; }
        public string Parameters { get; }
    }

    public class ASPxGridViewCustomButtonEventArgs : EventArgs
    {
        internal ASPxGridViewCustomButtonEventArgs(GridViewCommandColumn column, GridViewCommandColumnCustomButton button, int visibleIndex)
        { Column = column; ButtonID = button.ID; VisibleIndex = visibleIndex; }
        public GridViewCommandColumn Column { get; }
        public string ButtonID { get; }
        public int VisibleIndex { get; }
        public DefaultBoolean Visible { get; set; } = DefaultBoolean.Default;
        public DefaultBoolean Enabled { get; set; } = DefaultBoolean.Default;
        public string Text { get; set; }
    }

    public enum ColumnCommandButtonType { Edit = 0, New, Delete, Select, Update, Cancel, ClearFilter, ApplyFilter, SelectCheckbox }

    public class ASPxGridViewCommandButtonEventArgs : EventArgs
    {
        internal ASPxGridViewCommandButtonEventArgs(ColumnCommandButtonType buttonType) { ButtonType = buttonType; }
        public ColumnCommandButtonType ButtonType { get; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public string Text { get; set; }
    }

    public class ASPxGridViewDetailRowEventArgs : EventArgs
    {
        public ASPxGridViewDetailRowEventArgs(int visibleIndex) { VisibleIndex = visibleIndex; }
        public int VisibleIndex { get; }
    }

    public enum GridViewDetailRowButtonState { Default = 0, Visible, Hidden }

    public class ASPxGridViewDetailRowButtonEventArgs : EventArgs
    {
        public ASPxGridViewDetailRowButtonEventArgs(int visibleIndex) { VisibleIndex = visibleIndex; }
        public int VisibleIndex { get; }
        public GridViewDetailRowButtonState ButtonState { get; set; }
    }

    public class ASPxGridViewEditorEventArgs : EventArgs
    {
        public ASPxGridViewEditorEventArgs(GridViewDataColumn column, int visibleIndex, ASPxEditBase editor, object keyValue)
        { Column = column; VisibleIndex = visibleIndex; Editor = editor; KeyValue = keyValue; }
        public GridViewDataColumn Column { get; }
        public int VisibleIndex { get; }
        public ASPxEditBase Editor { get; }
        public object KeyValue { get; }
    }

    public class ASPxGridViewSummaryDisplayTextEventArgs : EventArgs
    {
        public ASPxGridViewSummaryDisplayTextEventArgs(ASPxSummaryItem item, object value, string text, bool isGroupSummary)
        { Item = item; Value = value; Text = text; IsGroupSummary = isGroupSummary; }
        public ASPxSummaryItem Item { get; }
        public object Value { get; }
        public string Text { get; set; }
        public bool IsGroupSummary { get; }
        public bool IsTotalSummary => !IsGroupSummary;
    }

    public class ASPxGridViewTableDataCellEventArgs : EventArgs
    {
        readonly Func<string, object> getValue;
        internal ASPxGridViewTableDataCellEventArgs(TableCell cell, GridViewDataColumn column, object keyValue, Func<string, object> getValue)
        { Cell = cell; DataColumn = column; KeyValue = keyValue; this.getValue = getValue; }
        public TableCell Cell { get; }
        public GridViewDataColumn DataColumn { get; }
        public object KeyValue { get; }
        public object GetValue(string fieldName) => getValue(fieldName);
    }

    public class ASPxGridViewTableRowEventArgs : EventArgs
    {
        internal ASPxGridViewTableRowEventArgs(TableRow row, GridViewRowType rowType, object keyValue)
        { Row = row; RowType = rowType; KeyValue = keyValue; }
        public TableRow Row { get; }
        public GridViewRowType RowType { get; }
        public object KeyValue { get; }
    }

    public class ASPxGridToolbarItemClickEventArgs : EventArgs
    {
        public ASPxGridToolbarItemClickEventArgs(GridToolbarItem item) { Item = item; }
        public GridToolbarItem Item { get; }
    }

    /// <summary>
    /// In this stub, Column, RowVisibleIndex1 and RowVisibleIndex2 have no setter and no
    /// constructor assigns them, so a handler always sees null, 0 and 0. In DevExpress the grid
    /// fills them for each pair of adjacent cells whose merging it is deciding.
    /// </summary>
    public class ASPxGridViewCustomCellMergeEventArgs : EventArgs
    {
        public GridViewDataColumn Column { get; }
        public int RowVisibleIndex1 { get; }
        public int RowVisibleIndex2 { get; }
        public bool Merge { get; set; }
        public bool Handled { get; set; }
    }

    // ---- template containers: Controls (naming and data-item containers, so Eval and BindingContainer work) ----
    public class GridViewBaseTemplateContainer : Control, INamingContainer, IDataItemContainer
    {
        public GridViewBaseTemplateContainer(ASPxGridView grid, int visibleIndex, object dataItem) { Grid = grid; VisibleIndex = visibleIndex; DataItem = dataItem; }
        public ASPxGridView Grid { get; }
        public int VisibleIndex { get; }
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
        // Bound once, when made: the grid's binding later in the request (a callback re-reads its rows) leaves what was posted into its editors.
        bool dataBound;
        public override void DataBind() { if (dataBound) return; dataBound = true; base.DataBind(); }
    }

    public class GridViewFooterCellTemplateContainer : GridViewBaseTemplateContainer
    {
        public GridViewFooterCellTemplateContainer(ASPxGridView grid) : base(grid, -1, null) { }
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
        public GridViewToolbarItemTemplateContainer(ASPxGridView grid) : base(grid, -1, null) { }
    }

    /// <summary>Placed inside Templates.EditForm: renders the grid's editors, its Update or its Cancel button.</summary>
    public class ASPxGridViewTemplateReplacement : ASPxWebControl
    {
        public GridViewTemplateReplacementType ReplacementType { get; set; }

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
