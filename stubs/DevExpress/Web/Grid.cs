// Stand-in for DevExpress (commercial, not served): ASPxGridBase and ASPxGridView. Binds DataSource / DataSourceID,
// renders an HTML table of the rows and columns (by FieldName), pages, keeps the focused row and the selection,
// computes total and group summaries and answers grid callbacks (format: README "Grid callback parameters").
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Globalization;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.Web.Data;

namespace DevExpress.Web
{
    /// <summary>Data and edit operations shared by the grids.</summary>
    public class ASPxGridBase : ASPxDataWebControlBase, IPostBackDataHandler, INamingContainer
    {
        internal List<object> rows = new List<object>();
        internal bool bound;

        public override object DataSource { get => base.DataSource; set { base.DataSource = value; bound = false; } }
        public override string DataSourceID { get => base.DataSourceID; set { base.DataSourceID = value; bound = false; } }
        public string KeyFieldName { get => (string)ViewState["KeyFieldName"] ?? ""; set => ViewState["KeyFieldName"] = value; }
        public bool AutoGenerateColumns { get; set; } = true;
        public bool EnableRowsCache { get; set; } = true;
        public bool IsCallback => Page != null && Page.IsCallback && Page.Request.Params["__CALLBACKID"] == UniqueID;

        public event EventHandler<ASPxDataBatchUpdateEventArgs> BatchUpdate;
        public event EventHandler<ASPxDataInitNewRowEventArgs> InitNewRow;
        public event EventHandler<ASPxDataValidationEventArgs> RowValidating;
        public event EventHandler<ASPxDataInsertingEventArgs> RowInserting;
        public event EventHandler<ASPxDataInsertedEventArgs> RowInserted;
        public event EventHandler<ASPxDataUpdatingEventArgs> RowUpdating;
        public event EventHandler<ASPxDataUpdatedEventArgs> RowUpdated;
        public event EventHandler<ASPxDataDeletingEventArgs> RowDeleting;
        public event EventHandler<ASPxDataDeletedEventArgs> RowDeleted;
        public event EventHandler<ASPxStartRowEditingEventArgs> StartRowEditing;

        // ---- data ----
        protected override void PerformDataBinding(IEnumerable data)
        {
            rows = data == null ? new List<object>() : data.Cast<object>().ToList();
            schema = (data as System.Data.DataView)?.Table;
            bound = true; implicitEarlyBind = false;
            OnRowsBound();
        }
        internal virtual void OnRowsBound() { }

        System.Data.DataTable schema;
        /// <summary>The type of a bound field: the data table's column type, else that of the first non-null value.</summary>
        internal Type FieldType(string field)
        {
            EnsureRows();
            if (schema != null && schema.Columns.Contains(field)) return schema.Columns[field].DataType;
            foreach (var r in rows) { var v = DxData.GetValue(r, field); if (v != null && !(v is DBNull)) return v.GetType(); }
            return null;
        }

        /// <summary>A new row's values as a row of the bound table, for the edit form's templates (null when not bound to a table).</summary>
        internal object NewRowItem(OrderedDictionary values)
        {
            if (schema == null) return null;
            var t = schema.Clone();
            var r = t.NewRow();
            foreach (DictionaryEntry d in values) if (t.Columns.Contains((string)d.Key)) r[(string)d.Key] = d.Value ?? DBNull.Value;
            t.Rows.Add(r);
            return t.DefaultView[0];
        }

        /// <summary>Binds when the rows were not bound in this request (postbacks and callbacks re-read the data source).</summary>
        internal void EnsureRows()
        {
            if (!bound && (IsBoundUsingDataSourceID || DataSource != null)) { DataBind(); implicitEarlyBind = !loaded; }
        }

        // Rows read implicitly before Load (e.g. by the editors made while posted values load) are read again after
        // Load, so the data source parameters the page sets in Page_Load apply.
        bool loaded, implicitEarlyBind;
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            loaded = true;
            if (bound && implicitEarlyBind) { implicitEarlyBind = false; Invalidate(); }
        }
        /// <summary>Marks the rows stale (after an edit), so the next read re-selects them.</summary>
        internal void Invalidate() { bound = false; }

        internal virtual IList<object> OrderedRows => rows;
        internal string[] KeyFields => KeyFieldName.Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries).Select(f => f.Trim()).ToArray();

        internal object KeyOf(object row)
        {
            if (row == null) return null;
            var k = KeyFields;
            if (k.Length == 0) return null;
            if (k.Length == 1) return DxData.GetValue(row, k[0]);
            return string.Join("|", k.Select(f => DxRender.ToStr(DxData.GetValue(row, f))));
        }

        internal static bool SameKey(object a, object b) =>
            Equals(a, b) || a != null && b != null && DxRender.ToStr(a) == DxRender.ToStr(b);

        public int VisibleRowCount { get { EnsureRows(); return OrderedRows.Count; } }

        internal object RowAt(int visibleIndex)
        {
            EnsureRows();
            var r = OrderedRows;
            return visibleIndex >= 0 && visibleIndex < r.Count ? r[visibleIndex] : null;
        }

        /// <summary>One field: its value; several fields: object[] of the values. Null when the row does not exist.</summary>
        public object GetRowValues(int visibleIndex, params string[] fieldNames)
        {
            var row = RowAt(visibleIndex);
            return row == null ? null : Values(row, fieldNames);
        }

        public object GetRowValuesByKeyValue(object keyValue, params string[] fieldNames)
        {
            var i = FindVisibleIndexByKeyValue(keyValue);
            return i < 0 ? null : GetRowValues(i, fieldNames);
        }

        public int FindVisibleIndexByKeyValue(object keyValue)
        {
            EnsureRows();
            var r = OrderedRows;
            for (int i = 0; i < r.Count; i++) if (SameKey(KeyOf(r[i]), keyValue)) return i;
            return -1;
        }

        public object GetRowKey(int visibleIndex) => KeyOf(RowAt(visibleIndex));

        static object Values(object row, string[] fieldNames)
        {
            if (fieldNames == null || fieldNames.Length == 0) return null;
            if (fieldNames.Length == 1 && fieldNames[0].Contains(";")) fieldNames = fieldNames[0].Split(';');
            if (fieldNames.Length == 1) return Norm(DxData.GetValue(row, fieldNames[0]));
            return fieldNames.Select(f => Norm(DxData.GetValue(row, f))).ToArray();
        }
        static object Norm(object v) => v;

        internal OrderedDictionary RowValues(object row)
        {
            var d = new OrderedDictionary();
            if (row == null) return d;
            if (row is System.Data.DataRowView v) { foreach (System.Data.DataColumn c in v.Row.Table.Columns) d[c.ColumnName] = v[c.ColumnName]; }
            else if (row is IDictionary dict) { foreach (DictionaryEntry e in dict) d[e.Key] = e.Value; }
            else foreach (System.ComponentModel.PropertyDescriptor p in System.ComponentModel.TypeDescriptor.GetProperties(row)) d[p.Name] = p.GetValue(row);
            return d;
        }

        internal OrderedDictionary KeysOf(object keyValue)
        {
            var d = new OrderedDictionary();
            var k = KeyFields;
            var i = FindVisibleIndexByKeyValue(keyValue);
            if (i >= 0) { foreach (var f in k) d[f] = DxData.GetValue(RowAt(i), f); }
            else if (k.Length == 1) d[k[0]] = keyValue;
            else
            {
                var parts = Convert.ToString(keyValue).Split('|');
                for (int j = 0; j < k.Length; j++) d[k[j]] = j < parts.Length ? parts[j] : null;
            }
            return d;
        }

        // ---- edit operations (raise the events, then run the data source's command unless cancelled) ----
        internal DataSourceView DataView => DxData.GetView(this, DataSource, DataSourceID, DataMember);

        internal OrderedDictionary RaiseInitNewRow()
        {
            var e = new ASPxDataInitNewRowEventArgs(new OrderedDictionary());
            InitNewRow?.Invoke(this, e);
            return e.NewValues;
        }

        internal bool RaiseStartRowEditing()
        {
            // StartRowEditing gets args built with no key value, while DevExpress gives handlers
            // the key of the row being edited in EditingKeyValue.
            var e = new ASPxStartRowEditingEventArgs();
            StartRowEditing?.Invoke(this, e);
            return !e.Cancel;
        }

        internal virtual void OnValidationErrors(ASPxDataValidationEventArgs e) { }
        /// <summary>The errors of the editors' own settings (required columns), into e.EditorPropertiesErrors.</summary>
        internal virtual void ValidateEditors(ASPxDataValidationEventArgs e) { }

        /// <summary>The editors' settings, then RowValidating; true when there is no error.</summary>
        internal bool Validate(bool isNew, OrderedDictionary oldValues, OrderedDictionary newValues)
        {
            var e = new ASPxDataValidationEventArgs(isNew, oldValues, newValues);
            ValidateEditors(e);
            RowValidating?.Invoke(this, e);
            if (e.HasErrors) { OnValidationErrors(e); return false; }
            return true;
        }

        /// <summary>Inserts a row: RowValidating, RowInserting, then DataSourceView.Insert and RowInserted. True when done or handled.</summary>
        internal bool InsertRow(OrderedDictionary newValues, bool validate = true)
        {
            if (validate && !Validate(true, new OrderedDictionary(), newValues)) return false;
            var e = new ASPxDataInsertingEventArgs(newValues);
            RowInserting?.Invoke(this, e);
            if (e.Cancel) return true;
            var view = DataView ?? throw new HttpException("The grid '" + ID + "' has no data source to insert into.");
            // RowInserted is raised with args built from neither the affected record count nor the
            // exception handed to this callback; in DevExpress handlers read them as
            // AffectedRecords and Exception, and ExceptionHandled is what decides here whether a
            // failure counts as handled.
            view.Insert(e.NewValues, (affected, ex) =>
            {
                var a = new ASPxDataInsertedEventArgs();
                RowInserted?.Invoke(this, a);
                return ex == null || a.ExceptionHandled;
            });
            Invalidate();
            return true;
        }

        internal bool UpdateRow(object keyValue, OrderedDictionary newValues, bool validate = true)
        {
            var keys = KeysOf(keyValue);
            var old = RowValues(RowAt(FindVisibleIndexByKeyValue(keyValue)));
            var merged = new OrderedDictionary();
            foreach (DictionaryEntry d in newValues) merged[d.Key] = d.Value;
            if (validate && !Validate(false, old, merged)) return false;
            var e = new ASPxDataUpdatingEventArgs(keys, old, merged);
            RowUpdating?.Invoke(this, e);
            if (e.Cancel) return true;
            var view = DataView ?? throw new HttpException("The grid '" + ID + "' has no data source to update.");
            // RowUpdated args likewise carry neither the affected count nor the exception, which
            // DevExpress exposes as AffectedRecords and Exception.
            view.Update(e.Keys, e.NewValues, e.OldValues, (affected, ex) =>
            {
                var a = new ASPxDataUpdatedEventArgs();
                RowUpdated?.Invoke(this, a);
                return ex == null || a.ExceptionHandled;
            });
            Invalidate();
            return true;
        }

        internal bool DeleteRow(object keyValue)
        {
            var keys = KeysOf(keyValue);
            var values = RowValues(RowAt(FindVisibleIndexByKeyValue(keyValue)));
            var e = new ASPxDataDeletingEventArgs(keys, values);
            RowDeleting?.Invoke(this, e);
            if (e.Cancel) return true;
            var view = DataView ?? throw new HttpException("The grid '" + ID + "' has no data source to delete from.");
            // RowDeleted args likewise carry neither the affected count nor the exception, which
            // DevExpress exposes as AffectedRecords and Exception.
            view.Delete(e.Keys, e.Values, (affected, ex) =>
            {
                var a = new ASPxDataDeletedEventArgs();
                RowDeleted?.Invoke(this, a);
                return ex == null || a.ExceptionHandled;
            });
            Invalidate();
            return true;
        }

        /// <summary>BatchUpdate; unless Handled, each insert, update and delete runs as a single-row operation.</summary>
        internal void RunBatch(List<OrderedDictionary> inserts, List<KeyValuePair<object, OrderedDictionary>> updates, List<object> deletes)
        {
            var e = new ASPxDataBatchUpdateEventArgs();
            foreach (var v in inserts) e.InsertValues.Add(new ASPxDataInsertValues(v));
            foreach (var u in updates)
            {
                var keys = KeysOf(u.Key);
                var old = RowValues(RowAt(FindVisibleIndexByKeyValue(u.Key)));
                var nv = new OrderedDictionary();
                foreach (DictionaryEntry d in old) nv[d.Key] = d.Value;
                foreach (DictionaryEntry d in u.Value) nv[d.Key] = d.Value;
                e.UpdateValues.Add(new ASPxDataUpdateValues(keys, old, nv));
            }
            foreach (var k in deletes) e.DeleteValues.Add(new ASPxDataDeleteValues(KeysOf(k), RowValues(RowAt(FindVisibleIndexByKeyValue(k)))));
            // Every inserted and updated row is validated first; a row with errors stops the batch.
            foreach (var v in e.InsertValues)
                if (!Validate(true, new OrderedDictionary(), v.NewValues)) { Invalidate(); return; }
            foreach (var u in e.UpdateValues)
                if (!Validate(false, u.OldValues, u.NewValues)) { Invalidate(); return; }
            BatchUpdate?.Invoke(this, e);
            if (!e.Handled)
            {
                foreach (var v in e.InsertValues) InsertRow(v.NewValues, false);
                for (int i = 0; i < e.UpdateValues.Count; i++) UpdateRow(updates[i].Key, e.UpdateValues[i].NewValues, false);
                foreach (var k in deletes) DeleteRow(k);
            }
            Invalidate();
        }

        // ---- posted state: one hidden input named UniqueID holding {"f":focused,"p":page,"s":[keys]} ----
        internal virtual void LoadClientState(IDictionary<string, object> state) { }

        bool IPostBackDataHandler.LoadPostData(string postDataKey, NameValueCollection postCollection)
        {
            var s = postCollection[postDataKey];
            if (string.IsNullOrEmpty(s)) return false;
            try
            {
                if (DxRender.Json.DeserializeObject(s) is IDictionary<string, object> state) LoadClientState(state);
            }
            catch (ArgumentException) { }
            return false;
        }
        void IPostBackDataHandler.RaisePostDataChangedEvent() { }
    }

    /// <summary>Selected rows, kept as key values.</summary>
    public class GridViewSelection
    {
        readonly ASPxGridView grid;
        internal GridViewSelection(ASPxGridView grid) { this.grid = grid; }
        internal List<object> Keys
        {
            get
            {
                if (!(grid.State["Selection"] is ArrayList l)) grid.State["Selection"] = l = new ArrayList();
                return l.Cast<object>().ToList();
            }
            set => grid.State["Selection"] = new ArrayList(value);
        }
        public bool IsRowSelectedByKey(object keyValue) => Keys.Any(x => ASPxGridBase.SameKey(x, keyValue));
    }

    /// <summary>Expanded detail rows, kept as key values.</summary>
    public class GridViewDetailRows
    {
        readonly ASPxGridView grid;
        internal GridViewDetailRows(ASPxGridView grid) { this.grid = grid; }
        internal List<object> Keys
        {
            get => grid.State["DetailRows"] is ArrayList l ? l.Cast<object>().ToList() : new List<object>();
            set => grid.State["DetailRows"] = new ArrayList(value);
        }
        public bool IsVisible(int visibleIndex) { var k = grid.GetRowKey(visibleIndex); return k != null && Keys.Any(x => ASPxGridBase.SameKey(x, k)); }
        public void CollapseRow(int visibleIndex) { var k = grid.GetRowKey(visibleIndex); Keys = Keys.Where(x => !ASPxGridBase.SameKey(x, k)).ToList(); }
        public void ExpandRowByKey(object keyValue)
        {
            if (keyValue == null) return;
            var keys = grid.SettingsDetail.AllowOnlyOneMasterRowExpanded ? new List<object>() : Keys.Where(x => !ASPxGridBase.SameKey(x, keyValue)).ToList();
            keys.Add(keyValue); Keys = keys;
        }
    }
}
