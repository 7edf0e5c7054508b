// Stand-in for DevExpress (commercial, not served): the editors ASPxGridView creates for the row being edited
// (one per data column, from the column's Properties*), and reading their values back.
using System.Linq;

namespace DevExpress.Web
{
    public partial class ASPxGridView
    {
        /// <summary>An editor for the column: combo, spin, date, check box or text box, set up from the column's properties.</summary>
        protected virtual ASPxEditBase CreateEditor(GridViewDataColumn column)
        {
            switch (column)
            {
                case GridViewDataComboBoxColumn c:
                    var combo = NewComboBox();
                    var p = c.PropertiesComboBox;
                    combo.DataSource = p.DataSource; combo.DataSourceID = p.DataSourceID;
                    combo.TextField = p.TextField; combo.ValueField = p.ValueField;
                    combo.ValueType = p.ValueType; combo.TextFormatString = p.TextFormatString;
                    combo.ListProperties.CopyFields(p);
                    if (p.DataSource == null && string.IsNullOrEmpty(p.DataSourceID))
                        foreach (var i in p.Items) combo.Items.Add(new ListEditItem(i.Text, i.Value));
                    return combo;
                case GridViewDataSpinEditColumn s:
                    var spin = NewSpinEdit();
                    spin.MinValue = s.PropertiesSpinEdit.MinValue; spin.MaxValue = s.PropertiesSpinEdit.MaxValue;
                    return spin;
                case GridViewDataDateColumn _: return NewDateEdit();
                case GridViewDataCheckColumn _: return NewCheckBox();
                default:
                    var text = NewTextBox();
                    text.ReadOnly = column.ReadOnly;
                    return text;
            }
        }

        protected virtual ASPxComboBox NewComboBox() => new ASPxComboBox();
        protected virtual ASPxSpinEdit NewSpinEdit() => new ASPxSpinEdit();
        protected virtual ASPxDateEdit NewDateEdit() => new ASPxDateEdit();
        protected virtual ASPxCheckBox NewCheckBox() => new ASPxCheckBox();
        protected virtual ASPxTextBox NewTextBox() => new ASPxTextBox();

        static void SetEditorValue(ASPxEditBase editor, object value) => editor.Value = value;
        static object GetEditorValue(ASPxEditBase editor) => editor.Value;
    }
}
