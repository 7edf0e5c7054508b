// Stand-in for DevExpress (commercial, not served): grid columns (GridViewColumn, GridViewDataColumn,
// GridViewData*Column, GridViewCommandColumn) and their collection.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;
using DevExpress.Web.Bootstrap;

namespace DevExpress.Web
{
    public class GridViewColumn
    {
        GridViewColumnCollection columns;
        internal BootstrapGridViewColumnCssClasses Css;

        public string Caption { get; set; } = "";
        public string Name { get; set; } = "";
        public bool Visible { get; set; } = true;
        public int VisibleIndex { get; set; } = -1;
        public Unit Width { get; set; }
        public TableItemStyle HeaderStyle { get; } = new TableItemStyle();
        public TableItemStyle CellStyle { get; } = new TableItemStyle();
        public ITemplate FooterTemplate { get; set; }
        /// <summary>Child columns (band columns use them).</summary>
        public GridViewColumnCollection Columns => columns ?? (columns = CreateColumns());
        protected virtual GridViewColumnCollection CreateColumns() => new GridViewColumnCollection(Grid, this);
        internal bool HasChildren => columns != null && columns.Count > 0;
        internal ASPxGridView Grid => owner?.Grid;
        internal GridViewColumnCollection owner;
        internal BootstrapGridViewColumnCssClasses CssInternal => Css ?? (Css = new BootstrapGridViewColumnCssClasses());
        internal virtual string HeaderText => string.IsNullOrEmpty(Caption) ? Name : Caption;
        public override string ToString() => HeaderText;
    }

    public class GridColumnEditFormSettings
    {
        public DefaultBoolean Visible { get; set; } = DefaultBoolean.Default;
        public DefaultBoolean ShowCaption { get; set; } = DefaultBoolean.Default;
    }

    public class GridViewHeaderFilterSettings
    {
        public GridHeaderFilterMode Mode { get; set; }
    }

    public class GridViewDataColumnSettings
    {
        public DefaultBoolean AllowHeaderFilter { get; set; } = DefaultBoolean.Default;
        public AutoFilterCondition AutoFilterCondition { get; set; }
        public ColumnFilterMode FilterMode { get; set; }
    }

    public class GridViewDataColumn : GridViewColumn
    {
        GridViewDataColumnSettings settings;
        GridColumnEditFormSettings editFormSettings;

        public GridViewDataColumn() { }
        public GridViewDataColumn(string fieldName) { FieldName = fieldName; }

        public string FieldName { get; set; } = "";
        public bool ReadOnly { get; set; }
        public int GroupIndex { get; set; } = -1;
        public ITemplate DataItemTemplate { get; set; }
        public ITemplate EditItemTemplate { get; set; }
        public GridViewHeaderFilterSettings SettingsHeaderFilter { get; } = new GridViewHeaderFilterSettings();
        public GridViewDataColumnSettings Settings => settings ?? (settings = CreateSettings());
        protected virtual GridViewDataColumnSettings CreateSettings() => new GridViewDataColumnSettings();
        public GridColumnEditFormSettings EditFormSettings => editFormSettings ?? (editFormSettings = CreateEditFormSettings());
        protected virtual GridColumnEditFormSettings CreateEditFormSettings() => new GridColumnEditFormSettings();
        internal override string HeaderText => string.IsNullOrEmpty(Caption) ? (string.IsNullOrEmpty(FieldName) ? Name : FieldName) : Caption;

        /// <summary>The editor properties of the column (null for a plain data column).</summary>
        internal virtual EditPropertiesBase EditProperties => null;
        /// <summary>The type values of this column are converted to when they come from a callback.</summary>
        internal virtual Type ValueType => null;

        /// <summary>Display text of a cell value (combo columns show the item text, others their DisplayFormatString).</summary>
        internal string FormatValue(object value)
        {
            var p = EditProperties;
            return p != null ? p.GetDisplayText(value) : DxRender.ToStr(value);
        }

        /// <summary>Converts a value coming from a callback (JSON) to the column's value type.</summary>
        internal virtual object ParseValue(object value)
        {
            var t = ValueType;
            if (value == null || t == null || t == typeof(object) || t.IsInstanceOfType(value)) return value;
            return DxData.Convert(value is IFormattable f ? f.ToString(null, System.Globalization.CultureInfo.InvariantCulture) : value.ToString(), t);
        }
    }

    /// <summary>
    /// This and the other typed data columns below derive from BootstrapGridViewDataColumn in this
    /// stub; in DevExpress the inheritance runs the other way, with the Bootstrap column types
    /// deriving from these Web column types.
    /// </summary>
    public class GridViewDataTextColumn : BootstrapGridViewDataColumn
    {
        TextBoxProperties properties;
        public TextBoxProperties PropertiesTextEdit => properties ?? (properties = CreateTextProperties());
        protected virtual TextBoxProperties CreateTextProperties() => new TextBoxProperties();
        internal override EditPropertiesBase EditProperties => PropertiesTextEdit;
    }

    public class GridViewDataSpinEditColumn : BootstrapGridViewDataColumn
    {
        SpinEditProperties properties;
        public SpinEditProperties PropertiesSpinEdit => properties ?? (properties = CreateSpinProperties());
        protected virtual SpinEditProperties CreateSpinProperties() => new SpinEditProperties();
        internal override EditPropertiesBase EditProperties => PropertiesSpinEdit;
        internal override Type ValueType => typeof(decimal);
    }

    public class GridViewDataComboBoxColumn : BootstrapGridViewDataColumn
    {
        ComboBoxProperties properties;
        public ComboBoxProperties PropertiesComboBox { get { if (properties == null) { properties = CreateComboProperties(); properties.Owner = () => Grid; } return properties; } }
        protected virtual ComboBoxProperties CreateComboProperties() => new ComboBoxProperties();
        internal override EditPropertiesBase EditProperties => PropertiesComboBox;
        internal override Type ValueType => PropertiesComboBox.ValueType;
    }

    public class GridViewDataDateColumn : BootstrapGridViewDataColumn
    {
        DateEditProperties properties;
        public DateEditProperties PropertiesDateEdit => properties ?? (properties = CreateDateProperties());
        protected virtual DateEditProperties CreateDateProperties() => new DateEditProperties();
        internal override EditPropertiesBase EditProperties => PropertiesDateEdit;
        internal override Type ValueType => typeof(DateTime);
    }

    public class GridViewDataCheckColumn : BootstrapGridViewDataColumn
    {
        CheckBoxProperties properties;
        public CheckBoxProperties PropertiesCheckEdit => properties ?? (properties = CreateCheckProperties());
        protected virtual CheckBoxProperties CreateCheckProperties() => new CheckBoxProperties();
        internal override EditPropertiesBase EditProperties => PropertiesCheckEdit;
        internal override Type ValueType => typeof(bool);

        /// <summary>A check value keeps the bound field's type: 1 / 0 for a numeric field, otherwise bool.</summary>
        internal override object ParseValue(object value)
        {
            if (value == null || value is DBNull) return value;
            bool on = value is bool b ? b : DxData.Convert(DxRender.ToStr(value), typeof(bool)) as bool? ?? false;
            var t = Grid?.FieldType(FieldName);
            t = t == null ? null : Nullable.GetUnderlyingType(t) ?? t;
            var code = t == null ? TypeCode.Empty : Type.GetTypeCode(t);
            return code >= TypeCode.SByte && code <= TypeCode.Decimal ? Convert.ChangeType(on ? 1 : 0, t) : (object)on;
        }
    }

    public class GridViewBandColumn : GridViewColumn { }

    public class GridViewCommandColumnCustomButton
    {
        public string ID { get; set; } = "";
        public string Text { get; set; } = "";
        public string IconCssClass { get; set; } = "";
        public bool Visible { get; set; } = true;
    }

    public class GridViewCommandColumnCustomButtonCollection : Collection<GridViewCommandColumnCustomButton>
    {
        public void Add(params GridViewCommandColumnCustomButton[] buttons) { foreach (var b in buttons) base.Add(b); }
    }

    public class GridViewCommandColumn : GridViewColumn
    {
        GridViewCommandColumnCustomButtonCollection customButtons;
        public bool ShowDeleteButton { get; set; }
        public bool ShowEditButton { get; set; }
        public bool ShowNewButton { get; set; }
        public bool ShowNewButtonInHeader { get; set; }
        public GridCommandButtonRenderMode ButtonRenderMode { get; set; }
        public GridViewCommandColumnCustomButtonCollection CustomButtons => customButtons ?? (customButtons = CreateCustomButtons());
        protected virtual GridViewCommandColumnCustomButtonCollection CreateCustomButtons() => new GridViewCommandColumnCustomButtonCollection();
    }

    public class GridViewColumnCollection : Collection<GridViewColumn>
    {
        internal readonly ASPxGridView OwnerGrid;
        internal readonly GridViewColumn OwnerColumn;
        public GridViewColumnCollection() { }
        internal GridViewColumnCollection(ASPxGridView grid, GridViewColumn column) { OwnerGrid = grid; OwnerColumn = column; }
        internal ASPxGridView Grid => OwnerGrid ?? OwnerColumn?.Grid;

        /// <summary>By Name, then FieldName, then Caption (searching band children too).</summary>
        public GridViewColumn this[string name]
        {
            get
            {
                var all = GridColumnWalk.All(this).ToList();
                return all.FirstOrDefault(c => c.Name == name)
                    ?? all.FirstOrDefault(c => c is GridViewDataColumn d && d.FieldName == name)
                    ?? all.FirstOrDefault(c => c.Caption == name);
            }
        }

        protected override void InsertItem(int index, GridViewColumn item)
        {
            item.owner = this;
            base.InsertItem(index, item);
        }
        protected override void SetItem(int index, GridViewColumn item)
        {
            item.owner = this;
            base.SetItem(index, item);
        }
    }

    internal static class GridColumnWalk
    {
        internal static IEnumerable<GridViewColumn> All(IEnumerable<GridViewColumn> cols)
        {
            foreach (var c in cols)
            {
                yield return c;
                if (c.HasChildren) foreach (var d in All(c.Columns)) yield return d;
            }
        }

        /// <summary>Visible columns of one level, in VisibleIndex order (columns without one keep their place).</summary>
        internal static List<GridViewColumn> VisibleLevel(IEnumerable<GridViewColumn> cols)
        {
            return cols.Where(c => c.Visible)
                .Select((c, i) => new { c, i })
                .OrderBy(x => x.c.VisibleIndex < 0 ? int.MaxValue : x.c.VisibleIndex).ThenBy(x => x.i)
                .Select(x => x.c).ToList();
        }

        /// <summary>The visible leaf columns (band columns replaced by their visible children), left to right.</summary>
        internal static List<GridViewColumn> Leaves(IEnumerable<GridViewColumn> cols)
        {
            var r = new List<GridViewColumn>();
            foreach (var c in VisibleLevel(cols))
            {
                if (c.HasChildren) r.AddRange(Leaves(c.Columns));
                else r.Add(c);
            }
            return r;
        }

        internal static int Depth(IEnumerable<GridViewColumn> cols) =>
            VisibleLevel(cols).Select(c => c.HasChildren ? 1 + Depth(c.Columns) : 1).DefaultIfEmpty(0).Max();
    }
}
