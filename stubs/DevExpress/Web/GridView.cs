// Stand-in for DevExpress (commercial, not served): ASPxGridView — settings, state, summaries, callbacks.
// Rendering is in GridViewRender.cs.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Globalization;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.Web.Data;

namespace DevExpress.Web
{
    public partial class ASPxGridView : ASPxGridBase
    {
        GridViewColumnCollection columns;
        ASPxGridViewSettings settings; ASPxGridViewBehaviorSettings behavior; ASPxGridViewCommandButtonSettings commandButtons;
        ASPxGridViewTextSettings text; ASPxGridViewPagerSettings pager; ASPxGridViewEditingSettings editing;
        ASPxGridViewDataSecuritySettings security; ASPxGridViewAdaptivitySettings adaptivity; GridViewTemplates templates;
        GridViewToolbarCollection toolbars; ASPxSummaryItemCollection totalSummary, groupSummary;
        GridViewFormatConditionCollection formatConditions; GridViewStyles styles;
        GridViewSelection selection; GridViewDetailRows detailRows;

        public ASPxGridView() { }

        internal StateBag State => ViewState;

        // ---- sub-objects (Bootstrap grid returns its own kinds through the Create* factories) ----
        public GridViewColumnCollection Columns => columns ?? (columns = CreateColumnCollection());
        protected virtual GridViewColumnCollection CreateColumnCollection() => new GridViewColumnCollection(this, null);
        public ASPxGridViewSettings Settings => settings ?? (settings = CreateSettings());
        protected virtual ASPxGridViewSettings CreateSettings() => new ASPxGridViewSettings();
        public ASPxGridViewBehaviorSettings SettingsBehavior => behavior ?? (behavior = CreateBehaviorSettings());
        protected virtual ASPxGridViewBehaviorSettings CreateBehaviorSettings() => new ASPxGridViewBehaviorSettings();
        public ASPxGridViewCommandButtonSettings SettingsCommandButton => commandButtons ?? (commandButtons = CreateCommandButtonSettings());
        protected virtual ASPxGridViewCommandButtonSettings CreateCommandButtonSettings() => new ASPxGridViewCommandButtonSettings();
        public ASPxGridViewTextSettings SettingsText => text ?? (text = CreateTextSettings());
        protected virtual ASPxGridViewTextSettings CreateTextSettings() => new ASPxGridViewTextSettings();
        public ASPxGridViewPagerSettings SettingsPager => pager ?? (pager = CreatePagerSettings());
        protected virtual ASPxGridViewPagerSettings CreatePagerSettings() => new ASPxGridViewPagerSettings();
        public ASPxGridViewEditingSettings SettingsEditing => editing ?? (editing = CreateEditingSettings());
        protected virtual ASPxGridViewEditingSettings CreateEditingSettings() => new ASPxGridViewEditingSettings();
        public ASPxGridViewDataSecuritySettings SettingsDataSecurity => security ?? (security = CreateDataSecuritySettings());
        protected virtual ASPxGridViewDataSecuritySettings CreateDataSecuritySettings() => new ASPxGridViewDataSecuritySettings();
        public ASPxGridViewAdaptivitySettings SettingsAdaptivity => adaptivity ?? (adaptivity = CreateAdaptivitySettings());
        protected virtual ASPxGridViewAdaptivitySettings CreateAdaptivitySettings() => new ASPxGridViewAdaptivitySettings();
        public GridViewTemplates Templates => templates ?? (templates = CreateTemplates());
        protected virtual GridViewTemplates CreateTemplates() => new GridViewTemplates();
        public GridViewToolbarCollection Toolbars => toolbars ?? (toolbars = CreateToolbars());
        protected virtual GridViewToolbarCollection CreateToolbars() => new GridViewToolbarCollection();
        public GridViewClientSideEvents ClientSideEvents => (GridViewClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new GridViewClientSideEvents();
        public ASPxGridViewDetailSettings SettingsDetail { get; } = new ASPxGridViewDetailSettings();
        public ASPxGridViewSearchPanelSettings SettingsSearchPanel { get; } = new ASPxGridViewSearchPanelSettings();
        public ASPxGridViewContextMenuSettings SettingsContextMenu { get; } = new ASPxGridViewContextMenuSettings();
        public ASPxGridViewExportSettings SettingsExport { get; } = new ASPxGridViewExportSettings();
        public ASPxSummaryItemCollection TotalSummary => totalSummary ?? (totalSummary = new ASPxSummaryItemCollection());
        public ASPxSummaryItemCollection GroupSummary => groupSummary ?? (groupSummary = new ASPxSummaryItemCollection());
        public GridViewFormatConditionCollection FormatConditions => formatConditions ?? (formatConditions = new GridViewFormatConditionCollection());
        public GridViewStyles Styles => styles ?? (styles = new GridViewStyles());
        public GridViewSelection Selection => selection ?? (selection = new GridViewSelection(this));
        public GridViewDetailRows DetailRows => detailRows ?? (detailRows = new GridViewDetailRows(this));

        /// <summary>All data columns (band children included), in collection order.</summary>
        public IList<GridViewDataColumn> DataColumns => GridColumnWalk.All(Columns).OfType<GridViewDataColumn>().ToList().AsReadOnly();
        public IList<GridViewColumn> AllColumns => GridColumnWalk.All(Columns).ToList().AsReadOnly();

        // ---- events ----
        public event EventHandler<ASPxGridViewEditorEventArgs> CellEditorInitialize;
        public event EventHandler<ASPxGridViewCustomCallbackEventArgs> CustomCallback;
        public event EventHandler<ASPxGridViewCustomButtonEventArgs> CustomButtonInitialize;
        public event EventHandler<ASPxGridViewCommandButtonEventArgs> CommandButtonInitialize;
        public event EventHandler<ASPxGridViewColumnDisplayTextEventArgs> CustomColumnDisplayText;
        public event EventHandler<CustomSummaryEventArgs> CustomSummaryCalculate;
        public event EventHandler<ASPxGridViewSummaryDisplayTextEventArgs> SummaryDisplayText;
        public event EventHandler<ASPxGridViewDetailRowEventArgs> DetailRowExpandedChanged;
        public event EventHandler<ASPxGridViewDetailRowButtonEventArgs> DetailRowGetButtonVisibility;
        public event EventHandler FocusedRowChanged;
        public event EventHandler<ASPxGridViewTableDataCellEventArgs> HtmlDataCellPrepared;
        public event EventHandler<ASPxGridViewTableRowEventArgs> HtmlRowCreated;
        public event EventHandler<ASPxGridViewTableRowEventArgs> HtmlRowPrepared;
        public event EventHandler<ASPxGridToolbarItemClickEventArgs> ToolbarItemClick;

        // ---- state ----
        public int PageIndex
        {
            get => (int?)ViewState["PageIndex"] ?? 0;
            set { ViewState["PageIndex"] = value; }
        }
        public int PageCount
        {
            get
            {
                if (SettingsPager.Mode == GridViewPagerMode.ShowAllRecords || SettingsPager.PageSize <= 0) return 1;
                return Math.Max(1, (VisibleRowCount + SettingsPager.PageSize - 1) / SettingsPager.PageSize);
            }
        }
        /// <summary>The page shown: PageIndex kept in range (-1 shows every row).</summary>
        internal int CurrentPage => PageIndex < 0 ? -1 : Math.Min(PageIndex, PageCount - 1);
        internal int PageStart => CurrentPage < 0 || SettingsPager.Mode == GridViewPagerMode.ShowAllRecords ? 0 : CurrentPage * SettingsPager.PageSize;
        internal int PageEnd => CurrentPage < 0 || SettingsPager.Mode == GridViewPagerMode.ShowAllRecords || SettingsPager.PageSize <= 0
            ? OrderedRows.Count : Math.Min(OrderedRows.Count, PageStart + SettingsPager.PageSize);

        /// <summary>The focused row (with AllowFocusedRow the first row until another is focused).</summary>
        public int FocusedRowIndex
        {
            get
            {
                var v = (int?)ViewState["FocusedRowIndex"];
                if (v.HasValue) return v.Value < VisibleRowCount ? v.Value : VisibleRowCount - 1;
                return SettingsBehavior.AllowFocusedRow && VisibleRowCount > 0 ? 0 : -1;
            }
            set
            {
                var old = (int?)ViewState["FocusedRowIndex"];
                ViewState["FocusedRowIndex"] = value;
                if (old != value) FocusedRowChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        // editing: EditingKey (existing row) or NewRow
        public bool IsEditing => IsNewRowEditing || ViewState["EditingKey"] != null;
        public bool IsNewRowEditing => (bool?)ViewState["NewRow"] ?? false;
        public int EditingRowVisibleIndex => IsNewRowEditing ? -1 : (ViewState["EditingKey"] == null ? -1 : FindVisibleIndexByKeyValue(ViewState["EditingKey"]));
        internal OrderedDictionary NewRowValues;

        public void AddNewRow()
        {
            if (!SettingsDataSecurity.AllowInsert) return;
            NewRowValues = RaiseInitNewRow();
            ViewState["EditingKey"] = null; ViewState["NewRow"] = true;
            ChildControlsCreated = false;
        }
        public void StartEdit(int visibleIndex)
        {
            var key = GetRowKey(visibleIndex);
            if (key == null || !SettingsDataSecurity.AllowEdit || !RaiseStartRowEditing()) return;
            ViewState["NewRow"] = false; ViewState["EditingKey"] = key;
            ChildControlsCreated = false;
        }
        public void CancelEdit()
        {
            ViewState["NewRow"] = false; ViewState["EditingKey"] = null;
            ChildControlsCreated = false;
        }
        /// <summary>Saves the row being edited with the posted editor values (insert for a new row).</summary>
        public void UpdateEdit()
        {
            if (!IsEditing) return;
            var values = EditorValues();
            bool done = IsNewRowEditing ? InsertRow(values) : UpdateRow(ViewState["EditingKey"], values);
            if (done) CancelEdit();
        }

        // ---- grouping, sorting ----
        List<GridViewDataColumn> groupColumns;
        internal List<GridViewDataColumn> GroupColumns =>
            groupColumns ?? DataColumns.Where(c => c.GroupIndex >= 0).OrderBy(c => c.GroupIndex).ToList();
        public int GroupCount => GroupColumns.Count;
        public void GroupBy(GridViewColumn column) => GroupBy(column, GroupCount);
        public void GroupBy(GridViewColumn column, int value)
        {
            if (column is GridViewDataColumn d) { d.GroupIndex = value; groupColumns = null; orderedRows = null; }
        }
        /// <summary>
        /// Here this only drops the cached row order, which is then rebuilt from the group columns
        /// alone; no column's sort setting is touched. In DevExpress, ClearSort removes the sort
        /// order from the grid's columns.
        /// </summary>
        public void ClearSort() { orderedRows = null; }
        public void ExpandAll() { ViewState["Expanded"] = true; }
        public void CollapseAll() { ViewState["Expanded"] = false; }
        internal bool GroupsExpanded => (bool?)ViewState["Expanded"] ?? SettingsBehavior.AutoExpandAllGroups;
        int updateLock;
        public void BeginUpdate() => updateLock++;
        public void EndUpdate() { if (updateLock > 0) updateLock--; orderedRows = null; }

        List<object> orderedRows;
        /// <summary>New rows: orders and summaries recomputed, per-row template containers made again when rendered
        /// (the editors and the other containers stay, so posted editor values survive a re-read of the rows).</summary>
        internal override void OnRowsBound()
        {
            orderedRows = null; summaryCache.Clear();
            foreach (var c in rowContainers.Values) Controls.Remove(c);
            rowContainers.Clear();
            if (editForm != null && !IsNewRowEditing) editForm.DataItem = RowAt(EditingRowVisibleIndex);
        }
        /// <summary>Rows in display order: sorted by the group columns when grouped.</summary>
        internal override IList<object> OrderedRows
        {
            get
            {
                if (orderedRows != null) return orderedRows;
                var g = GroupColumns;
                if (g.Count == 0) return orderedRows = rows;
                IOrderedEnumerable<object> q = rows.OrderBy(r => DxData.GetValue(r, g[0].FieldName), GridValueComparer.Instance);
                foreach (var c in g.Skip(1)) q = q.ThenBy(r => DxData.GetValue(r, c.FieldName), GridValueComparer.Instance);
                return orderedRows = q.ToList();
            }
        }


        // ---- summaries ----
        readonly Dictionary<ASPxSummaryItem, object> summaryCache = new Dictionary<ASPxSummaryItem, object>();

        public object GetTotalSummaryValue(ASPxSummaryItem item)
        {
            EnsureRows();
            if (item == null) return null;
            if (!summaryCache.TryGetValue(item, out var v)) summaryCache[item] = v = ComputeSummary(item, OrderedRows);
            return v;
        }

        public object GetGroupSummaryValue(int visibleIndex, ASPxSummaryItem item)
        {
            var range = GroupRange(visibleIndex, GroupCount - 1);
            return ComputeSummary(item, OrderedRows.Skip(range.Item1).Take(range.Item2 - range.Item1).ToList());
        }

        /// <summary>Rows [start, end) of the group at <paramref name="level"/> that contains the row.</summary>
        internal Tuple<int, int> GroupRange(int visibleIndex, int level)
        {
            var r = OrderedRows; var g = GroupColumns.Take(level + 1).ToList();
            Func<int, bool> same = i => g.All(c => Equals(DxData.GetValue(r[i], c.FieldName), DxData.GetValue(r[visibleIndex], c.FieldName)));
            int s = visibleIndex, e = visibleIndex;
            while (s > 0 && same(s - 1)) s--;
            while (e < r.Count && same(e)) e++;
            return Tuple.Create(s, e);
        }

        internal object ComputeSummary(ASPxSummaryItem item, IList<object> set)
        {
            if (item.SummaryType == SummaryItemType.Custom)
            {
                var start = new CustomSummaryEventArgs(CustomSummaryProcess.Start, item, null, null);
                CustomSummaryCalculate?.Invoke(this, start);
                object value = start.TotalValue;
                for (int i = 0; i < set.Count; i++)
                {
                    var row = set[i];
                    var e = new CustomSummaryEventArgs(CustomSummaryProcess.Calculate, item, DxData.GetValue(row, item.FieldName), f => DxData.GetValue(row, f)) { TotalValue = value };
                    CustomSummaryCalculate?.Invoke(this, e);
                    value = e.TotalValue;
                }
                var fin = new CustomSummaryEventArgs(CustomSummaryProcess.Finalize, item, null, null) { TotalValue = value };
                CustomSummaryCalculate?.Invoke(this, fin);
                return fin.TotalValue;
            }
            var values = set.Select(r => DxData.GetValue(r, item.FieldName)).Where(v => v != null && !(v is DBNull)).ToList();
            switch (item.SummaryType)
            {
                case SummaryItemType.Count: return set.Count;
                case SummaryItemType.Sum: return values.Sum(v => GridValueComparer.ToDecimal(v));
                case SummaryItemType.Average: return values.Count == 0 ? (object)null : values.Average(v => GridValueComparer.ToDecimal(v));
                case SummaryItemType.Min: return values.Count == 0 ? null : values.OrderBy(v => v, GridValueComparer.Instance).First();
                case SummaryItemType.Max: return values.Count == 0 ? null : values.OrderBy(v => v, GridValueComparer.Instance).Last();
                default: return null;
            }
        }

        /// <summary>The text of a summary: DisplayFormat ("{0:n2}", "Sum = {0}" or a .NET format), then SummaryDisplayText.</summary>
        internal string SummaryText(ASPxSummaryItem item, object value, bool group)
        {
            string t;
            var f = item.DisplayFormat;
            if (value == null) t = "";
            else if (string.IsNullOrEmpty(f)) t = DxRender.ToStr(value);
            else if (f.Contains("{")) { try { t = string.Format(CultureInfo.CurrentCulture, f, value); } catch (FormatException) { t = DxRender.ToStr(value); } }
            else t = value is IFormattable fm ? fm.ToString(f, CultureInfo.CurrentCulture) : DxRender.ToStr(value);
            if (SummaryDisplayText != null)
            {
                var e = new ASPxGridViewSummaryDisplayTextEventArgs(item, value, t, group);
                SummaryDisplayText(this, e);
                t = e.Text;
            }
            return t;
        }

        // ---- display text, client state ----
        internal string DisplayText(GridViewDataColumn column, object row, out bool encode)
        {
            var value = DxData.GetValue(row, column.FieldName);
            var text = column.FormatValue(value);
            encode = true;
            if (CustomColumnDisplayText != null)
            {
                var e = new ASPxGridViewColumnDisplayTextEventArgs(column, value, text);
                CustomColumnDisplayText(this, e);
                text = e.DisplayText; encode = e.EncodeHtml;
            }
            return text ?? "";
        }

        internal override void LoadClientState(IDictionary<string, object> state)
        {
            if (state.TryGetValue("f", out var f) && f is int fi) ViewState["FocusedRowIndex"] = fi;
            if (state.TryGetValue("p", out var p) && p is int pi) ViewState["PageIndex"] = pi;
            if (state.TryGetValue("s", out var s) && s is IEnumerable keys && !(s is string)) Selection.Keys = keys.Cast<object>().ToList();
            bool wasNew = IsNewRowEditing; var wasKey = ViewState["EditingKey"];
            if (state.TryGetValue("n", out var n) && n is bool nb) ViewState["NewRow"] = nb;
            if (state.TryGetValue("e", out var ek)) ViewState["EditingKey"] = ek;
            if (wasNew != IsNewRowEditing || !SameKey(wasKey, ViewState["EditingKey"])) ChildControlsCreated = false;
        }

        internal string ClientStateJson() => DxRender.Json.Serialize(new Dictionary<string, object>
        {
            ["f"] = FocusedRowIndex, ["p"] = PageIndex, ["s"] = Selection.Keys,
            ["n"] = IsNewRowEditing, ["e"] = ViewState["EditingKey"],
        });


        // ---- master-detail ----
        public object GetMasterRowKeyValue()
        {
            for (var c = Parent; c != null; c = c.Parent) if (c is GridViewDetailRowTemplateContainer d) return d.KeyValue;
            return null;
        }
        public static object GetDetailRowKeyValue(Control control)
        {
            for (var c = control; c != null; c = c.Parent) if (c is GridViewDetailRowTemplateContainer d) return d.KeyValue;
            return null;
        }
        public Control FindDetailRowTemplateControl(int visibleIndex, string id) => DetailContainer(visibleIndex)?.FindControl(id);
        public Control FindRowCellTemplateControl(int visibleIndex, GridViewDataColumn column, string id) => CellContainer(visibleIndex, column)?.FindControl(id);
        public Control FindRowCellTemplateControlByKey(object keyValue, GridViewDataColumn column, string id) =>
            FindRowCellTemplateControl(FindVisibleIndexByKeyValue(keyValue), column, id);

        internal virtual ASPxGridToolbarItemClickEventArgs CreateToolbarItemClickArgs(GridToolbarItem item) => new ASPxGridToolbarItemClickEventArgs(item);
        internal virtual void RaiseToolbarItemClick(ASPxGridToolbarItemClickEventArgs e) => ToolbarItemClick?.Invoke(this, e);
        internal void RaiseCellEditorInitialize(ASPxGridViewEditorEventArgs e) => CellEditorInitialize?.Invoke(this, e);
        internal void RaiseCustomButtonInitialize(ASPxGridViewCustomButtonEventArgs e) => CustomButtonInitialize?.Invoke(this, e);
        internal void RaiseCommandButtonInitialize(ASPxGridViewCommandButtonEventArgs e) => CommandButtonInitialize?.Invoke(this, e);
        internal void RaiseHtmlDataCellPrepared(ASPxGridViewTableDataCellEventArgs e) => HtmlDataCellPrepared?.Invoke(this, e);
        /// <summary>
        /// This stub raises both events back to back with the same arguments. In DevExpress,
        /// HtmlRowCreated fires when a row's controls are created and HtmlRowPrepared fires
        /// separately, when the row is prepared for rendering.
        /// </summary>
        internal void RaiseHtmlRow(ASPxGridViewTableRowEventArgs e) { HtmlRowCreated?.Invoke(this, e); HtmlRowPrepared?.Invoke(this, e); }
        internal bool DetailButtonVisible(int visibleIndex)
        {
            if (DetailRowGetButtonVisibility == null) return true;
            var e = new ASPxGridViewDetailRowButtonEventArgs(visibleIndex);
            DetailRowGetButtonVisibility(this, e);
            return e.ButtonState != GridViewDetailRowButtonState.Hidden;
        }

        // ---- callbacks (README "Grid callback parameters") ----
        protected override string RaiseCallback(string parameter)
        {
            var p = parameter ?? "";
            int bar = p.IndexOf('|');
            string cmd = (bar < 0 ? p : p.Substring(0, bar)).Trim().ToUpperInvariant();
            string arg = bar < 0 ? "" : p.Substring(bar + 1);
            EnsureRows();
            switch (cmd)
            {
                case "CUSTOM": CustomCallback?.Invoke(this, new ASPxGridViewCustomCallbackEventArgs(arg)); break;
                case "PAGE": PageIndex = int.Parse(arg, CultureInfo.InvariantCulture); break;
                case "FOCUS": FocusedRowIndex = int.Parse(arg, CultureInfo.InvariantCulture); break;
                case "SELECT":
                    Selection.Keys = ((IEnumerable)DxRender.Json.DeserializeObject(arg) ?? new object[0]).Cast<object>().ToList(); break;
                case "ADDNEW": AddNewRow(); break;
                case "STARTEDIT": StartEdit(int.Parse(arg, CultureInfo.InvariantCulture)); break;
                case "CANCELEDIT": CancelEdit(); break;
                case "UPDATEEDIT":
                    {
                        if (!IsEditing) break;
                        var values = EditorValues();
                        foreach (DictionaryEntry d in ParseValues(JsonObject(arg))) values[d.Key] = d.Value;
                        if (IsNewRowEditing)
                        {
                            var all = NewRowValues ?? RaiseInitNewRow();
                            foreach (DictionaryEntry d in values) all[d.Key] = d.Value;
                            values = all;
                        }
                        if (IsNewRowEditing ? InsertRow(values) : UpdateRow(ViewState["EditingKey"], values)) CancelEdit();
                        break;
                    }
                case "INSERT":
                    {
                        var values = RaiseInitNewRow();
                        foreach (DictionaryEntry d in ParseValues(JsonObject(arg))) values[d.Key] = d.Value;
                        if (InsertRow(values)) CancelEdit();
                        break;
                    }
                case "UPDATE":
                    {
                        int b = arg.IndexOf('|');
                        var key = ParseKey(b < 0 ? arg : arg.Substring(0, b));
                        if (UpdateRow(key, ParseValues(JsonObject(b < 0 ? "{}" : arg.Substring(b + 1))))) CancelEdit();
                        break;
                    }
                case "DELETE": DeleteRow(ParseKey(arg)); break;
                case "BATCH": Batch(JsonObject(arg)); break;
                case "TOOLBAR":
                    {
                        var item = Toolbars.FindItem(arg) ?? throw new ArgumentException("No toolbar item named '" + arg + "'.");
                        RaiseToolbarItemClick(CreateToolbarItemClickArgs(item));
                        break;
                    }
                case "EXPANDDETAIL": DetailRows.ExpandRowByKey(ParseKey(arg)); DetailRowExpandedChanged?.Invoke(this, new ASPxGridViewDetailRowEventArgs(FindVisibleIndexByKeyValue(ParseKey(arg)))); break;
                case "COLLAPSEDETAIL":
                    {
                        int i = FindVisibleIndexByKeyValue(ParseKey(arg));
                        DetailRows.CollapseRow(i); DetailRowExpandedChanged?.Invoke(this, new ASPxGridViewDetailRowEventArgs(i)); break;
                    }
                default: throw new ArgumentException("Unknown grid callback command '" + cmd + "'.");
            }
            EnsureRows();
            ChildControlsCreated = false;
            return RenderToString();
        }

        static IDictionary<string, object> JsonObject(string json) =>
            string.IsNullOrWhiteSpace(json) ? new Dictionary<string, object>() : (IDictionary<string, object>)DxRender.Json.DeserializeObject(json);

        /// <summary>A key from the callback: the bound row's own key value when one matches its text.</summary>
        internal object ParseKey(string s)
        {
            int i = FindVisibleIndexByKeyValue(s);
            return i >= 0 ? GetRowKey(i) : s;
        }

        /// <summary>Values by field name, converted to the columns' value types.</summary>
        internal OrderedDictionary ParseValues(IDictionary<string, object> json)
        {
            var d = new OrderedDictionary();
            var cols = DataColumns;
            foreach (var kv in json)
            {
                var col = cols.FirstOrDefault(c => c.FieldName == kv.Key);
                d[kv.Key] = col != null ? col.ParseValue(kv.Value) : kv.Value;
            }
            return d;
        }

        void Batch(IDictionary<string, object> json)
        {
            var inserts = new List<OrderedDictionary>();
            var updates = new List<KeyValuePair<object, OrderedDictionary>>();
            var deletes = new List<object>();
            if (json.TryGetValue("insert", out var ins) && ins is IEnumerable il)
                foreach (var o in il) inserts.Add(ParseValues((IDictionary<string, object>)o));
            if (json.TryGetValue("update", out var upd) && upd is IEnumerable ul)
                foreach (IDictionary<string, object> o in ul)
                {
                    var key = ParseKey(DxRender.ToStr(o["key"]));
                    updates.Add(new KeyValuePair<object, OrderedDictionary>(key, ParseValues((IDictionary<string, object>)o["values"])));
                }
            if (json.TryGetValue("delete", out var del) && del is IEnumerable dl)
                foreach (var o in dl) deletes.Add(ParseKey(DxRender.ToStr(o)));
            RunBatch(inserts, updates, deletes);
        }

    }

    /// <summary>Orders values of one field (numbers as numbers, nulls first, then text).</summary>
    internal class GridValueComparer : IComparer<object>
    {
        internal static readonly GridValueComparer Instance = new GridValueComparer();
        internal static decimal ToDecimal(object v)
        {
            try { return Convert.ToDecimal(v, CultureInfo.InvariantCulture); }
            catch (FormatException) { return 0m; }
            catch (InvalidCastException) { return 0m; }
        }
        static bool IsNumber(object v) => v is int || v is long || v is decimal || v is double || v is float || v is short || v is byte;
        public int Compare(object a, object b)
        {
            bool na = a == null || a is DBNull, nb = b == null || b is DBNull;
            if (na || nb) return na == nb ? 0 : na ? -1 : 1;
            if (IsNumber(a) && IsNumber(b)) return ToDecimal(a).CompareTo(ToDecimal(b));
            if (a is IComparable ca && a.GetType() == b.GetType()) return ca.CompareTo(b);
            return string.CompareOrdinal(DxRender.ToStr(a), DxRender.ToStr(b));
        }
    }
}
