// Stand-in for DevExpress (commercial, not served): ASPxGridView child controls (template containers, editors)
// and HTML rendering (a table: header, data / group / edit / detail rows, footer with summaries, pager).
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;

namespace DevExpress.Web
{
    public partial class ASPxGridView
    {
        readonly Dictionary<GridToolbarItem, GridViewToolbarItemTemplateContainer> toolbarContainers = new Dictionary<GridToolbarItem, GridViewToolbarItemTemplateContainer>();
        readonly Dictionary<GridViewColumn, GridViewFooterCellTemplateContainer> footerCells = new Dictionary<GridViewColumn, GridViewFooterCellTemplateContainer>();
        readonly Dictionary<string, GridViewBaseTemplateContainer> rowContainers = new Dictionary<string, GridViewBaseTemplateContainer>();
        GridViewFooterRowTemplateContainer footerRow;
        GridViewStatusBarTemplateContainer statusBar;
        GridViewEditFormTemplateContainer editForm;
        internal GridEditorsContainer editors;
        List<string> validationErrors;

        /// <summary>Kept for the answer: the row error and each column's error ("Caption: text").</summary>
        internal override void OnValidationErrors(Data.ASPxDataValidationEventArgs e)
        {
            validationErrors = validationErrors ?? new List<string>();
            if (!string.IsNullOrEmpty(e.RowError)) validationErrors.Add(e.RowError);
            foreach (var kv in e.Errors.Concat(e.EditorPropertiesErrors))
                validationErrors.Add((kv.Key?.HeaderText ?? "") + ": " + kv.Value);
        }

        /// <summary>An edit cell (a visible column's unless EditFormSettings.Visible) whose editor is required and whose new value is empty is in error.</summary>
        internal override void ValidateEditors(Data.ASPxDataValidationEventArgs e)
        {
            // Only the RequiredField rule of each editor's ValidationSettings is checked here, on
            // the posted value turned to text. DevExpress editors also check other
            // ValidationSettings rules, such as RegularExpression, on the server; this stub
            // ignores them.
            foreach (var c in EditColumns().Where(c => (c.Visible || c.EditFormSettings.Visible == DefaultBoolean.True)
                && !c.ReadOnly && c.EditItemTemplate == null && c.EditProperties != null))
            {
                var vs = c.EditProperties.ValidationSettings;
                if (vs.RequiredField.IsRequired && DxRender.ToStr(e.NewValues[c.FieldName]).Length == 0)
                    e.EditorPropertiesErrors[c] = vs.RequiredField.ErrorText.Length > 0 ? vs.RequiredField.ErrorText
                        : vs.ErrorText.Length > 0 ? vs.ErrorText : "Required field";
            }
        }

        protected override void CreateChildControls()
        {
            Controls.Clear();
            toolbarContainers.Clear(); footerCells.Clear(); rowContainers.Clear();
            footerRow = null; statusBar = null; editForm = null; editors = null;
            var created = new List<Control>();
            int t = 0;
            foreach (var tb in Toolbars)
            {
                int i = 0;
                foreach (var item in ToolbarItems(tb.Items))
                {
                    if (item.Template == null) { i++; continue; }
                    var c = new GridViewToolbarItemTemplateContainer(this) { ID = "DXTB" + t + "_" + i++ };
                    item.Template.InstantiateIn(c);
                    toolbarContainers[item] = c; Controls.Add(c); created.Add(c);
                }
                t++;
            }
            int n = 0;
            foreach (var col in GridColumnWalk.All(Columns))
            {
                if (col.FooterTemplate != null)
                {
                    var c = new GridViewFooterCellTemplateContainer(this) { ID = "DXFC" + n };
                    col.FooterTemplate.InstantiateIn(c);
                    footerCells[col] = c; Controls.Add(c); created.Add(c);
                }
                n++;
            }
            if (Templates.FooterRow != null)
            {
                footerRow = new GridViewFooterRowTemplateContainer(this) { ID = "DXFR" };
                Templates.FooterRow.InstantiateIn(footerRow); Controls.Add(footerRow); created.Add(footerRow);
            }
            if (Templates.StatusBar != null)
            {
                statusBar = new GridViewStatusBarTemplateContainer(this) { ID = "DXSB" };
                Templates.StatusBar.InstantiateIn(statusBar); Controls.Add(statusBar); created.Add(statusBar);
            }
            if (IsEditing) created.AddRange(CreateEditControls());
            if (bound) foreach (var c in created) c.DataBind();
        }

        static IEnumerable<GridViewToolbarItem> ToolbarItems(IEnumerable<GridViewToolbarItem> items)
        {
            foreach (var i in items)
            {
                yield return i;
                if (i.HasChildItems) foreach (var c in ToolbarItems(i.Items)) yield return c;
            }
        }

        /// <summary>The edit form template (if any) and the editors of the row being edited (CellEditorInitialize raised).</summary>
        IEnumerable<Control> CreateEditControls()
        {
            var list = new List<Control>();
            object row = null; int vi = -1; object key = null;
            if (!IsNewRowEditing) { EnsureRows(); vi = EditingRowVisibleIndex; row = RowAt(vi); key = KeyOf(row); }
            var values = IsNewRowEditing ? (NewRowValues ?? (NewRowValues = RaiseInitNewRow())) : RowValues(row);
            if (IsNewRowEditing) { EnsureRows(); row = NewRowItem(values); }
            if (Templates.EditForm != null)
            {
                editForm = new GridViewEditFormTemplateContainer(this, vi, row) { ID = "DXEF" };
                Templates.EditForm.InstantiateIn(editForm);
                Controls.Add(editForm); list.Add(editForm);
            }
            editors = new GridEditorsContainer { ID = "DXED" };
            Controls.Add(editors);
            foreach (var col in EditColumns())
            {
                var value = values.Contains(col.FieldName) ? values[col.FieldName] : null;
                if (col.EditItemTemplate != null)
                {
                    var c = new GridViewEditItemTemplateContainer(this, vi, row, col, col.FormatValue(value)) { ID = "DXEIT_" + col.FieldName };
                    col.EditItemTemplate.InstantiateIn(c);
                    editors.Controls.Add(c); editors.Templates[col] = c; list.Add(c);
                    continue;
                }
                var editor = CreateEditor(col);
                if (editor == null) continue;
                editor.ID = "DXE_" + col.FieldName;
                editors.Controls.Add(editor);
                SetEditorValue(editor, value is DBNull ? null : value);
                editors.Editors[col] = editor;
                RaiseCellEditorInitialize(new ASPxGridViewEditorEventArgs(col, vi, editor, key));
            }
            return list;
        }

        internal IEnumerable<GridViewDataColumn> EditColumns() =>
            GridColumnWalk.Leaves(Columns).OfType<GridViewDataColumn>()
                .Where(c => !string.IsNullOrEmpty(c.FieldName) && c.EditFormSettings.Visible != DefaultBoolean.False);

        /// <summary>The values of the editors (posted back into them), by field name.</summary>
        internal OrderedDictionary EditorValues()
        {
            EnsureChildControls();
            var d = new OrderedDictionary();
            if (editors == null) return d;
            foreach (var kv in editors.Editors)
                if (!kv.Key.ReadOnly) d[kv.Key.FieldName] = kv.Key.ParseValue(GetEditorValue(kv.Value));
            foreach (var kv in editors.Templates)
                foreach (var b in GridTemplateValues.Extract(kv.Value)) d[b.Key] = b.Value;
            return d;
        }

        internal GridViewBaseTemplateContainer CellContainer(int visibleIndex, GridViewDataColumn column)
        {
            var row = RowAt(visibleIndex);
            if (row == null || column?.DataItemTemplate == null) return null;
            var id = "DXC" + visibleIndex + "_" + AllColumns.IndexOf(column);
            if (rowContainers.TryGetValue(id, out var c)) return c;
            EnsureChildControls();
            c = new GridViewDataItemTemplateContainer(this, visibleIndex, row, column, column.FormatValue(DxData.GetValue(row, column.FieldName))) { ID = id };
            column.DataItemTemplate.InstantiateIn(c);
            Controls.Add(c); rowContainers[id] = c; c.DataBind();
            return c;
        }

        internal GridViewBaseTemplateContainer DetailContainer(int visibleIndex)
        {
            var row = RowAt(visibleIndex);
            if (row == null || Templates.DetailRow == null) return null;
            var id = "DXDR" + visibleIndex;
            if (rowContainers.TryGetValue(id, out var c)) return c;
            EnsureChildControls();
            c = new GridViewDetailRowTemplateContainer(this, visibleIndex, row) { ID = id };
            Templates.DetailRow.InstantiateIn(c);
            Controls.Add(c); rowContainers[id] = c; c.DataBind();
            return c;
        }

        // ---- rendering ----
        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            EnsureRows();
            Page?.RegisterRequiresPostBack(this);
        }

        protected override void AddAttributesToRender(HtmlTextWriter writer)
        {
            if (!string.IsNullOrEmpty(ClientInstanceName)) writer.AddAttribute("data-client-instance", ClientInstanceName);
            base.AddAttributesToRender(writer);
        }

        protected virtual string GridCssClass => "dxgvControl";
        protected virtual string HeaderRowCss => "";

        protected override void Render(HtmlTextWriter writer)
        {
            var css = CssClass;
            CssClass = JoinCss(GridCssClass, css);
            try { base.Render(writer); } finally { CssClass = css; }
        }
        protected virtual string TableCssClass => "dxgvTable table";

        protected override void RenderContents(HtmlTextWriter w)
        {
            EnsureRows();
            EnsureChildControls();
            DxRender.Input(w, "hidden", UniqueID, ClientID + "_State", ClientStateJson());
            if (Settings.ShowTitlePanel && !string.IsNullOrEmpty(SettingsText.Title))
            {
                w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvTitlePanel"); w.RenderBeginTag(HtmlTextWriterTag.Div);
                w.WriteEncodedText(SettingsText.Title); w.RenderEndTag();
            }
            foreach (var tb in Toolbars.Where(x => x.Visible && x.Position == GridToolbarPosition.Top)) RenderToolbar(w, tb);
            if (SettingsPager.Position != PagerPosition.Bottom) RenderPager(w);
            if (IsEditing && SettingsEditing.Mode == GridViewEditingMode.PopupEditForm) RenderEditForm(w, true);

            var leaves = GridColumnWalk.Leaves(Columns);
            if (Columns.Count == 0 && AutoGenerateColumns && rows.Count > 0)
                leaves = RowValues(rows[0]).Keys.Cast<object>().Select(k => (GridViewColumn)new GridViewDataColumn((string)k)).ToList();
            w.AddAttribute(HtmlTextWriterAttribute.Class, TableCssClass);
            w.RenderBeginTag(HtmlTextWriterTag.Table);
            if (Settings.ShowColumnHeaders) RenderHeader(w);
            w.RenderBeginTag(HtmlTextWriterTag.Tbody);
            bool newTop = SettingsEditing.NewItemRowPosition == GridViewNewItemRowPosition.Top;
            if (validationErrors != null && validationErrors.Count > 0)
            {
                w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvEditingErrorRow"); w.RenderBeginTag(HtmlTextWriterTag.Tr);
                w.AddAttribute(HtmlTextWriterAttribute.Colspan, Math.Max(1, leaves.Count).ToString()); w.RenderBeginTag(HtmlTextWriterTag.Td);
                w.WriteEncodedText(string.Join("; ", validationErrors)); w.RenderEndTag(); w.RenderEndTag();
            }
            if (IsNewRowEditing && newTop && SettingsEditing.Mode != GridViewEditingMode.PopupEditForm) RenderEditRow(w, leaves, -1);
            var r = OrderedRows;
            int editing = IsNewRowEditing ? -1 : EditingRowVisibleIndex;
            if (r.Count == 0) RenderEmptyRow(w, leaves.Count);
            for (int i = PageStart; i < PageEnd; i++)
            {
                if (RenderGroupRows(w, leaves, i)) continue;
                if (i == editing && SettingsEditing.Mode != GridViewEditingMode.PopupEditForm && SettingsEditing.Mode != GridViewEditingMode.Batch)
                    RenderEditRow(w, leaves, i);
                else RenderDataRow(w, leaves, i);
                if (SettingsDetail.ShowDetailRow && DetailRows.IsVisible(i)) RenderDetailRow(w, leaves.Count, i);
            }
            if (IsNewRowEditing && !newTop && SettingsEditing.Mode != GridViewEditingMode.PopupEditForm) RenderEditRow(w, leaves, -1);
            w.RenderEndTag();
            if (Settings.ShowFooter) RenderFooter(w, leaves);
            w.RenderEndTag();
            if (footerRow != null) footerRow.RenderControl(w);
            foreach (var tb in Toolbars.Where(x => x.Visible && x.Position == GridToolbarPosition.Bottom)) RenderToolbar(w, tb);
            if (SettingsPager.Position != PagerPosition.Top) RenderPager(w);
            if (statusBar != null && Settings.ShowStatusBar != GridViewStatusBarMode.Hidden)
            {
                w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvStatusBar"); w.RenderBeginTag(HtmlTextWriterTag.Div);
                statusBar.RenderControl(w); w.RenderEndTag();
            }
        }

        void RenderToolbar(HtmlTextWriter w, GridViewToolbar tb)
        {
            w.AddAttribute(HtmlTextWriterAttribute.Class, ("dxgvToolbar " + tb.CssClass).Trim());
            if (!string.IsNullOrEmpty(tb.Name)) w.AddAttribute("data-name", tb.Name);
            w.RenderBeginTag(HtmlTextWriterTag.Div);
            RenderToolbarItems(w, tb.Items);
            w.RenderEndTag();
        }

        void RenderToolbarItems(HtmlTextWriter w, IEnumerable<GridViewToolbarItem> items)
        {
            foreach (var item in items.Where(i => i.Visible))
            {
                if (toolbarContainers.TryGetValue(item, out var c))
                {
                    w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvToolbarItem"); w.RenderBeginTag(HtmlTextWriterTag.Span);
                    c.RenderControl(w); w.RenderEndTag();
                }
                else
                {
                    w.AddAttribute(HtmlTextWriterAttribute.Type, "button");
                    w.AddAttribute(HtmlTextWriterAttribute.Class, ("dxgvToolbarItem " + item.CssClass).Trim());
                    w.AddAttribute("data-name", item.Name);
                    w.AddAttribute("data-command", item.CommandValue.ToString(System.Globalization.CultureInfo.InvariantCulture));
                    if (!string.IsNullOrEmpty(item.ToolTip)) w.AddAttribute(HtmlTextWriterAttribute.Title, item.ToolTip);
                    if (!item.ClientVisible) w.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
                    if (!item.Enabled) w.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled");
                    w.RenderBeginTag(HtmlTextWriterTag.Button);
                    if (!string.IsNullOrEmpty(item.IconCssClass))
                    {
                        w.AddAttribute(HtmlTextWriterAttribute.Class, item.IconCssClass); w.RenderBeginTag(HtmlTextWriterTag.I); w.RenderEndTag();
                    }
                    if (item.DisplayMode != GridToolbarItemDisplayMode.Image) w.WriteEncodedText(item.Text ?? "");
                    w.RenderEndTag();
                }
                if (item.HasChildItems)
                {
                    w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvToolbarSubItems"); w.RenderBeginTag(HtmlTextWriterTag.Span);
                    RenderToolbarItems(w, item.Items); w.RenderEndTag();
                }
            }
        }

        void RenderHeader(HtmlTextWriter w)
        {
            w.RenderBeginTag(HtmlTextWriterTag.Thead);
            int depth = Math.Max(1, GridColumnWalk.Depth(Columns));
            var level = GridColumnWalk.VisibleLevel(Columns);
            for (int d = 0; d < depth; d++)
            {
                w.AddAttribute(HtmlTextWriterAttribute.Class, JoinCss("dxgvHeaderRow", HeaderRowCss));
                w.RenderBeginTag(HtmlTextWriterTag.Tr);
                var next = new List<GridViewColumn>();
                foreach (var col in level)
                {
                    var cell = new TableHeaderCell { CssClass = JoinCss(Styles.Header.CssClass, col.Css?.HeaderCell) };
                    cell.MergeStyle(col.HeaderStyle);
                    if (col.HasChildren)
                    {
                        cell.ColumnSpan = Math.Max(1, GridColumnWalk.Leaves(col.Columns).Count);
                        next.AddRange(GridColumnWalk.VisibleLevel(col.Columns));
                    }
                    else if (depth - d > 1) cell.RowSpan = depth - d;
                    if (col is GridViewDataColumn dc) cell.Attributes["data-field"] = dc.FieldName;
                    if (!col.Width.IsEmpty) cell.Width = col.Width;
                    cell.RenderBeginTag(w);
                    if (col is GridViewCommandColumn cc && cc.ShowNewButtonInHeader && SettingsDataSecurity.AllowInsert)
                        RenderCommandButton(w, "ADDNEW", SettingsCommandButton.NewButton, SettingsText.CommandNew, ColumnCommandButtonType.New);
                    else w.WriteEncodedText(col.HeaderText);
                    cell.RenderEndTag(w);
                }
                w.RenderEndTag();
                level = next;
                if (level.Count == 0) break;
            }
            w.RenderEndTag();
        }

        void RenderEmptyRow(HtmlTextWriter w, int span)
        {
            w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvEmptyDataRow"); w.RenderBeginTag(HtmlTextWriterTag.Tr);
            w.AddAttribute(HtmlTextWriterAttribute.Colspan, Math.Max(1, span).ToString()); w.RenderBeginTag(HtmlTextWriterTag.Td);
            w.WriteEncodedText(SettingsText.EmptyDataRow ?? ""); w.RenderEndTag(); w.RenderEndTag();
        }

        /// <summary>Group header rows before row i when a group value changes; true when the row is in a collapsed group.</summary>
        bool RenderGroupRows(HtmlTextWriter w, List<GridViewColumn> leaves, int i)
        {
            var g = GroupColumns;
            if (g.Count == 0) return false;
            var r = OrderedRows;
            for (int level = 0; level < g.Count; level++)
            {
                bool starts = i == PageStart || g.Take(level + 1).Any(c => !Equals(DxData.GetValue(r[i], c.FieldName), DxData.GetValue(r[i - 1], c.FieldName)));
                if (!starts) continue;
                var col = g[level];
                var text = col.HeaderText + ": " + DisplayText(col, r[i], out _);
                var sums = GroupSummary.Where(s => s.Visible).Select(s => SummaryText(s, GetGroupSummaryValue(i, s), true)).Where(s => s.Length > 0).ToList();
                if (sums.Count > 0) text += " (" + string.Join(", ", sums) + ")";
                var row = new TableRow { CssClass = "dxgvGroupRow" };
                row.Cells.Add(new TableCell { ColumnSpan = Math.Max(1, leaves.Count), Text = HttpUtility.HtmlEncode(text) });
                var e = new ASPxGridViewTableRowEventArgs(row, GridViewRowType.Group, null);
                RaiseHtmlRow(e);
                RenderRow(w, row, null);
                if (!GroupsExpanded) return true;
            }
            return !GroupsExpanded;
        }

        void RenderDataRow(HtmlTextWriter w, List<GridViewColumn> leaves, int i)
        {
            var data = RowAt(i);
            var key = KeyOf(data);
            var row = new TableRow { CssClass = "dxgvDataRow" };
            row.Attributes["data-visible-index"] = i.ToString();
            if (key != null) row.Attributes["data-key"] = DxRender.ToStr(key);
            if (SettingsBehavior.AllowFocusedRow && i == FocusedRowIndex) row.CssClass = JoinCss(row.CssClass, "dxgvFocusedRow", FocusedRowCss);
            if (Selection.IsRowSelectedByKey(key)) row.CssClass = JoinCss(row.CssClass, "dxgvSelectedRow");
            var content = new Dictionary<TableCell, Control>();
            var rowArgs = new ASPxGridViewTableRowEventArgs(row, GridViewRowType.Data, key);
            foreach (var col in leaves)
            {
                var cell = new TableCell();
                cell.MergeStyle(col.CellStyle);
                if (col is GridViewDataColumn dc)
                {
                    cell.CssClass = JoinCss(col.Css?.DataCell);
                    var tc = CellContainer(i, dc);
                    if (tc != null) content[cell] = tc;
                    else
                    {
                        var text = DisplayText(dc, data, out bool encode);
                        cell.Text = encode ? HttpUtility.HtmlEncode(text) : text;
                    }
                    ApplyFormatConditions(row, cell, dc, data);
                    RaiseHtmlDataCellPrepared(new ASPxGridViewTableDataCellEventArgs(cell, dc, key, f => DxData.GetValue(data, f)));
                }
                else if (col is GridViewCommandColumn cc)
                {
                    cell.CssClass = JoinCss(col.Css?.Cell);
                    cell.Text = CommandCellHtml(cc, i);
                }
                row.Cells.Add(cell);
            }
            if (SettingsDetail.ShowDetailRow && row.Cells.Count > 0 && !content.ContainsKey(row.Cells[0]) && DetailButtonVisible(i))
            {
                bool open = DetailRows.IsVisible(i);
                row.Cells[0].Text = "<button type=\"button\" class=\"dxgvDetailButton\" data-callback=\"" + (open ? "COLLAPSEDETAIL|" : "EXPANDDETAIL|")
                    + HttpUtility.HtmlAttributeEncode(DxRender.ToStr(key)) + "\">" + (open ? "-" : "+") + "</button>" + row.Cells[0].Text;
            }
            RaiseHtmlRow(rowArgs);
            RenderRow(w, row, content);
        }

        protected virtual string FocusedRowCss => Styles.FocusedRow.CssClass;

        void ApplyFormatConditions(TableRow row, TableCell cell, GridViewDataColumn col, object data)
        {
            foreach (var fc in FormatConditions.OfType<GridViewFormatConditionHighlight>().Where(f => f.Enabled && (f.FieldName == col.FieldName || string.IsNullOrEmpty(f.FieldName))))
            {
                if (!GridExpression.Fits(fc.Expression, n => DxData.GetValue(data, n))) continue;
                var css = "dxgvHighlight" + fc.Format;
                if (fc.ApplyToRow) { row.CssClass = JoinCss(row.CssClass, css); row.MergeStyle(fc.RowStyle); }
                else { cell.CssClass = JoinCss(cell.CssClass, css); cell.MergeStyle(fc.CellStyle); }
            }
            foreach (var ic in FormatConditions.OfType<GridViewFormatConditionIconSet>().Where(f => f.Enabled && f.FieldName == col.FieldName))
            {
                var v = DxData.GetValue(data, col.FieldName);
                if (v == null || v is DBNull) continue;
                var sign = Math.Sign(GridValueComparer.ToDecimal(v));
                cell.CssClass = JoinCss(cell.CssClass, "dxgvIcon" + ic.Format + (sign > 0 ? "Up" : sign < 0 ? "Down" : "Zero"));
            }
        }

        string CommandCellHtml(GridViewCommandColumn cc, int i)
        {
            var sw = new System.IO.StringWriter();
            var w = new HtmlTextWriter(sw);
            if (cc.ShowEditButton && SettingsDataSecurity.AllowEdit)
                RenderCommandButton(w, "STARTEDIT|" + i, SettingsCommandButton.EditButton, SettingsText.CommandEdit, ColumnCommandButtonType.Edit);
            if (cc.ShowNewButton && SettingsDataSecurity.AllowInsert)
                RenderCommandButton(w, "ADDNEW", SettingsCommandButton.NewButton, SettingsText.CommandNew, ColumnCommandButtonType.New);
            if (cc.ShowDeleteButton && SettingsDataSecurity.AllowDelete)
                RenderCommandButton(w, "DELETE|" + DxRender.ToStr(GetRowKey(i)), SettingsCommandButton.DeleteButton, SettingsText.CommandDelete, ColumnCommandButtonType.Delete);
            foreach (var b in cc.CustomButtons.Where(b => b.Visible))
            {
                var e = new ASPxGridViewCustomButtonEventArgs(cc, b, i);
                RaiseCustomButtonInitialize(e);
                if (e.Visible == DefaultBoolean.False) continue;
                w.AddAttribute(HtmlTextWriterAttribute.Type, "button");
                w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvCommandButton dxgvCustomButton");
                w.AddAttribute("data-callback", "CUSTOMBUTTON|" + b.ID + "|" + i);
                if (e.Enabled == DefaultBoolean.False) w.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled");
                w.RenderBeginTag(HtmlTextWriterTag.Button);
                if (!string.IsNullOrEmpty(b.IconCssClass)) { w.AddAttribute(HtmlTextWriterAttribute.Class, b.IconCssClass); w.RenderBeginTag(HtmlTextWriterTag.I); w.RenderEndTag(); }
                w.WriteEncodedText(e.Text ?? b.Text ?? "");
                w.RenderEndTag();
            }
            w.Flush();
            return sw.ToString();
        }

        void RenderCommandButton(HtmlTextWriter w, string callback, GridViewCommandButtonSettings s, string text, ColumnCommandButtonType type)
        {
            var e = new ASPxGridViewCommandButtonEventArgs(type);
            RaiseCommandButtonInitialize(e);
            if (!e.Visible) return;
            w.AddAttribute(HtmlTextWriterAttribute.Type, "button");
            w.AddAttribute(HtmlTextWriterAttribute.Class, JoinCss("dxgvCommandButton", s?.CssClass));
            w.AddAttribute("data-callback", callback);
            if (!e.Enabled) w.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled");
            w.RenderBeginTag(HtmlTextWriterTag.Button);
            if (!string.IsNullOrEmpty(s?.IconCssClass)) { w.AddAttribute(HtmlTextWriterAttribute.Class, s.IconCssClass); w.RenderBeginTag(HtmlTextWriterTag.I); w.RenderEndTag(); }
            var label = e.Text ?? (!string.IsNullOrEmpty(s?.Text) ? s.Text : !string.IsNullOrEmpty(text) ? text : type.ToString());
            w.WriteEncodedText(label);
            w.RenderEndTag();
        }

        void RenderEditRow(HtmlTextWriter w, List<GridViewColumn> leaves, int i)
        {
            var row = new TableRow { CssClass = "dxgvEditFormRow" };
            var cell = new TableCell { ColumnSpan = Math.Max(1, leaves.Count) };
            row.Cells.Add(cell);
            var content = new Dictionary<TableCell, Control>();
            var form = new GridEditFormRender(this);
            content[cell] = form;
            RaiseHtmlRow(new ASPxGridViewTableRowEventArgs(row, GridViewRowType.EditForm, GetRowKey(i)));
            RenderRow(w, row, content);
        }

        void RenderEditForm(HtmlTextWriter w, bool popup)
        {
            w.AddAttribute(HtmlTextWriterAttribute.Class, popup ? "dxgvPopupEditForm" : "dxgvEditForm");
            w.RenderBeginTag(HtmlTextWriterTag.Div);
            if (popup && !string.IsNullOrEmpty(SettingsText.PopupEditFormCaption))
            {
                w.RenderBeginTag(HtmlTextWriterTag.H5); w.WriteEncodedText(SettingsText.PopupEditFormCaption); w.RenderEndTag();
            }
            if (editForm != null) editForm.RenderControl(w);
            else
            {
                RenderReplacement(w, GridViewTemplateReplacementType.EditFormEditors);
                RenderReplacement(w, GridViewTemplateReplacementType.EditFormUpdateButton);
                RenderReplacement(w, GridViewTemplateReplacementType.EditFormCancelButton);
            }
            w.RenderEndTag();
        }

        /// <summary>Edit form parts: the editors (caption + editor per column), the Update or the Cancel button.</summary>
        internal void RenderReplacement(HtmlTextWriter w, GridViewTemplateReplacementType type)
        {
            EnsureChildControls();
            switch (type)
            {
                case GridViewTemplateReplacementType.EditFormEditors:
                case GridViewTemplateReplacementType.EditFormContent:
                    if (editors == null) return;
                    w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvEditFormEditors"); w.RenderBeginTag(HtmlTextWriterTag.Div);
                    foreach (var col in EditColumns())
                    {
                        Control c = editors.Editors.TryGetValue(col, out var ed) ? ed : editors.Templates.TryGetValue(col, out var tc) ? tc : null;
                        if (c == null) continue;
                        w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvEditFormItem"); w.RenderBeginTag(HtmlTextWriterTag.Div);
                        if (col.EditFormSettings.ShowCaption != DefaultBoolean.False)
                        {
                            w.AddAttribute(HtmlTextWriterAttribute.For, c.ClientID); w.RenderBeginTag(HtmlTextWriterTag.Label);
                            w.WriteEncodedText(col.HeaderText); w.RenderEndTag();
                        }
                        c.RenderControl(w);
                        w.RenderEndTag();
                    }
                    w.RenderEndTag();
                    if (type == GridViewTemplateReplacementType.EditFormContent)
                    {
                        RenderReplacement(w, GridViewTemplateReplacementType.EditFormUpdateButton);
                        RenderReplacement(w, GridViewTemplateReplacementType.EditFormCancelButton);
                    }
                    break;
                case GridViewTemplateReplacementType.EditFormUpdateButton:
                    RenderCommandButton(w, "UPDATEEDIT", SettingsCommandButton.UpdateButton, SettingsText.CommandUpdate, ColumnCommandButtonType.Update);
                    break;
                case GridViewTemplateReplacementType.EditFormCancelButton:
                    RenderCommandButton(w, "CANCELEDIT", SettingsCommandButton.CancelButton, SettingsText.CommandCancel, ColumnCommandButtonType.Cancel);
                    break;
            }
        }

        /// <summary>Renders the edit form inside the edit row cell.</summary>
        sealed class GridEditFormRender : Control
        {
            readonly ASPxGridView grid;
            internal GridEditFormRender(ASPxGridView grid) { this.grid = grid; }
            public override void RenderControl(HtmlTextWriter writer) => grid.RenderEditForm(writer, false);
        }

        void RenderDetailRow(HtmlTextWriter w, int span, int i)
        {
            var c = DetailContainer(i);
            if (c == null) return;
            var row = new TableRow { CssClass = "dxgvDetailRow" };
            var cell = new TableCell { ColumnSpan = Math.Max(1, span) };
            row.Cells.Add(cell);
            RaiseHtmlRow(new ASPxGridViewTableRowEventArgs(row, GridViewRowType.Detail, GetRowKey(i)));
            RenderRow(w, row, new Dictionary<TableCell, Control> { [cell] = c });
        }

        void RenderFooter(HtmlTextWriter w, List<GridViewColumn> leaves)
        {
            w.RenderBeginTag(HtmlTextWriterTag.Tfoot);
            var row = new TableRow { CssClass = JoinCss("dxgvFooter", FooterCss) };
            var content = new Dictionary<TableCell, Control>();
            foreach (var col in leaves)
            {
                var cell = new TableCell { CssClass = col.Css?.FooterCell };
                if (footerCells.TryGetValue(col, out var fc)) content[cell] = fc;
                else
                {
                    var texts = TotalSummary.Where(s => s.Visible && MatchesColumn(col, s.TargetColumn(false)))
                        .Select(s => SummaryText(s, GetTotalSummaryValue(s), false)).Where(t => t.Length > 0);
                    cell.Text = string.Join("<br/>", texts.Select(HttpUtility.HtmlEncode));
                }
                row.Cells.Add(cell);
            }
            RaiseHtmlRow(new ASPxGridViewTableRowEventArgs(row, GridViewRowType.Footer, null));
            RenderRow(w, row, content);
            w.RenderEndTag();
        }

        protected virtual string FooterCss => Styles.Footer.CssClass;

        static bool MatchesColumn(GridViewColumn col, string name) =>
            !string.IsNullOrEmpty(name) && (col.Name == name || col is GridViewDataColumn d && d.FieldName == name || col.Caption == name);

        void RenderPager(HtmlTextWriter w)
        {
            if (!SettingsPager.Visible || SettingsPager.Mode == GridViewPagerMode.ShowAllRecords || PageCount <= 1) return;
            w.AddAttribute(HtmlTextWriterAttribute.Class, "dxgvPager pagination"); w.RenderBeginTag(HtmlTextWriterTag.Ul);
            int count = PageCount, cur = CurrentPage, n = Math.Max(1, SettingsPager.NumericButtonCount);
            // Only numeric page links are written here. They form a window of NumericButtonCount
            // pages kept near the current page: with 10 pages, current page 8 and 5 buttons, first
            // = max(0, min(6, 5)) = 5 and last = 10, giving links 6 to 10. The DevExpress pager
            // also renders previous and next buttons, which this stub leaves out.
            int first = Math.Max(0, Math.Min(cur - n / 2, count - n)), last = Math.Min(count, first + n);
            for (int p = first; p < last; p++)
            {
                w.AddAttribute(HtmlTextWriterAttribute.Class, p == cur ? "page-item active" : "page-item"); w.RenderBeginTag(HtmlTextWriterTag.Li);
                w.AddAttribute(HtmlTextWriterAttribute.Class, "page-link"); w.AddAttribute(HtmlTextWriterAttribute.Href, "#");
                w.AddAttribute("data-callback", "PAGE|" + p); w.RenderBeginTag(HtmlTextWriterTag.A);
                w.Write((p + 1).ToString()); w.RenderEndTag(); w.RenderEndTag();
            }
            w.RenderEndTag();
        }

        /// <summary>Writes a row built as TableRow/TableCell (after the Html* events), cells with template content rendered in place.</summary>
        static void RenderRow(HtmlTextWriter w, TableRow row, Dictionary<TableCell, Control> content)
        {
            if (!row.Visible) return;
            row.RenderBeginTag(w);
            foreach (TableCell cell in row.Cells)
            {
                if (!cell.Visible) continue;
                cell.RenderBeginTag(w);
                if (content != null && content.TryGetValue(cell, out var c)) c.RenderControl(w);
                else w.Write(cell.Text);
                cell.RenderEndTag(w);
            }
            row.RenderEndTag(w);
        }

        internal static string JoinCss(params string[] parts) => string.Join(" ", parts.Where(p => !string.IsNullOrEmpty(p)));
    }

    /// <summary>Holds the editors of the row being edited (a naming container, so posted values load into them).</summary>
    internal class GridEditorsContainer : Control, INamingContainer
    {
        internal readonly Dictionary<GridViewDataColumn, ASPxEditBase> Editors = new Dictionary<GridViewDataColumn, ASPxEditBase>();
        internal readonly Dictionary<GridViewDataColumn, GridViewEditItemTemplateContainer> Templates = new Dictionary<GridViewDataColumn, GridViewEditItemTemplateContainer>();
        protected override void Render(HtmlTextWriter writer) { }
    }

    /// <summary>Values of two-way bound templates (CompiledBindableTemplateBuilder's ExtractTemplateValuesMethod).</summary>
    internal static class GridTemplateValues
    {
        internal static IEnumerable<KeyValuePair<string, object>> Extract(Control container)
        {
            var r = new List<KeyValuePair<string, object>>();
            foreach (var t in new[] { (container as GridViewEditItemTemplateContainer)?.Column?.EditItemTemplate })
                if (t is IBindableTemplate b)
                    foreach (System.Collections.DictionaryEntry e in b.ExtractValues(container)) r.Add(new KeyValuePair<string, object>((string)e.Key, e.Value));
            return r;
        }
    }

    /// <summary>The simple criteria the format conditions use: "[field] op value" joined by And / Or.</summary>
    internal static class GridExpression
    {
        static readonly System.Text.RegularExpressions.Regex Cmp = new System.Text.RegularExpressions.Regex(
            @"^\s*\[(?<f>[^\]]+)\]\s*(?<op><>|!=|>=|<=|=|<|>)\s*(?<v>.+?)\s*$");

        /// <summary>
        /// Only "[field] op value" terms joined by And or Or are understood here. A term written
        /// any other way, such as a function call, Not, Between or In, fails the pattern and counts
        /// as false. An empty expression always fits. DevExpress criteria syntax accepts those
        /// forms and evaluates them.
        /// </summary>
        internal static bool Fits(string expression, Func<string, object> field)
        {
            if (string.IsNullOrWhiteSpace(expression)) return true;
            var ors = System.Text.RegularExpressions.Regex.Split(expression, @"\s+[Oo][Rr]\s+");
            return ors.Any(o => System.Text.RegularExpressions.Regex.Split(o, @"\s+[Aa][Nn][Dd]\s+").All(a => One(a.Trim().TrimStart('(').TrimEnd(')'), field)));
        }

        static bool One(string s, Func<string, object> field)
        {
            var m = Cmp.Match(s);
            if (!m.Success) return false;
            var left = field(m.Groups["f"].Value);
            var raw = m.Groups["v"].Value.Trim();
            object right = raw.StartsWith("'") ? (object)raw.Trim('\'') : raw.Equals("null", StringComparison.OrdinalIgnoreCase) ? null : raw;
            int c;
            if (left == null || left is DBNull) c = right == null ? 0 : -1;
            else if (right is string rs && decimal.TryParse(rs, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out var rd) && !raw.StartsWith("'"))
                c = GridValueComparer.ToDecimal(left is bool lb ? (lb ? 1 : 0) : left).CompareTo(rd);
            else c = string.CompareOrdinal(DxRender.ToStr(left), DxRender.ToStr(right));
            switch (m.Groups["op"].Value)
            {
                case "=": return c == 0;
                case "<>": case "!=": return c != 0;
                case ">": return c > 0;
                case "<": return c < 0;
                case ">=": return c >= 0;
                default: return c <= 0;
            }
        }
    }
}
