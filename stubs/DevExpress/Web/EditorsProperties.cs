// Stand-in for DevExpress (commercial, not served): editor settings shared by the editors and the grid columns
// (…Properties classes, ValidationSettings, list items, edit buttons, editor client-side event holders).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;

namespace DevExpress.Web
{
    // ---- client-side event holders (stored, not run) ----
    public class EditClientSideEvents : ClientSideEvents
    {
        public string GotFocus { get => GetEventHandler("GotFocus"); set => SetEventHandler("GotFocus", value); }
        public string LostFocus { get => GetEventHandler("LostFocus"); set => SetEventHandler("LostFocus", value); }
        public string Validation { get => GetEventHandler("Validation"); set => SetEventHandler("Validation", value); }
        public string KeyDown { get => GetEventHandler("KeyDown"); set => SetEventHandler("KeyDown", value); }
        public string KeyUp { get => GetEventHandler("KeyUp"); set => SetEventHandler("KeyUp", value); }
        public string TextChanged { get => GetEventHandler("TextChanged"); set => SetEventHandler("TextChanged", value); }
    }
    public class TextBoxClientSideEvents : EditClientSideEvents { }
    public class ButtonEditClientSideEvents : TextBoxClientSideEvents
    {
        public string ButtonClick { get => GetEventHandler("ButtonClick"); set => SetEventHandler("ButtonClick", value); }
    }
    public class SpinEditClientSideEvents : ButtonEditClientSideEvents
    {
        public string NumberChanged { get => GetEventHandler("NumberChanged"); set => SetEventHandler("NumberChanged", value); }
    }
    public class DateEditClientSideEvents : ButtonEditClientSideEvents
    {
        public string DateChanged { get => GetEventHandler("DateChanged"); set => SetEventHandler("DateChanged", value); }
    }
    public class ComboBoxClientSideEvents : ButtonEditClientSideEvents
    {
        public string SelectedIndexChanged { get => GetEventHandler("SelectedIndexChanged"); set => SetEventHandler("SelectedIndexChanged", value); }
    }
    public class ListEditClientSideEvents : EditClientSideEvents
    {
        public string SelectedIndexChanged { get => GetEventHandler("SelectedIndexChanged"); set => SetEventHandler("SelectedIndexChanged", value); }
    }
    public class CheckEditClientSideEvents : EditClientSideEvents
    {
        public string CheckedChanged { get => GetEventHandler("CheckedChanged"); set => SetEventHandler("CheckedChanged", value); }
    }
    public class StaticEditClientSideEvents : ClientSideEvents
    {
        public string Click { get => GetEventHandler("Click"); set => SetEventHandler("Click", value); }
    }
    public class UploadControlClientSideEvents : ClientSideEvents
    {
        public string FileUploadComplete { get => GetEventHandler("FileUploadComplete"); set => SetEventHandler("FileUploadComplete", value); }
    }

    // ---- validation ----
    public class ValidationPattern
    {
        public string ErrorText { get; set; } = "";
    }
    public class RequiredFieldValidationPattern : ValidationPattern
    {
        public bool IsRequired { get; set; }
    }
    public class RegularExpressionValidationPattern : ValidationPattern
    {
        public string ValidationExpression { get; set; } = "";
    }

    public class ValidationSettings
    {
        public Display Display { get; set; } = Display.Static;
        public ErrorDisplayMode ErrorDisplayMode { get; set; }
        public ErrorTextPosition ErrorTextPosition { get; set; }
        public RequiredFieldValidationPattern RequiredField { get; } = new RequiredFieldValidationPattern();
        public RegularExpressionValidationPattern RegularExpression { get; } = new RegularExpressionValidationPattern();
        public bool SetFocusOnError { get; set; }
        public string ValidationGroup { get; set; } = "";
        public bool CausesValidation { get; set; }
        public bool EnableCustomValidation { get; set; }
        public string ErrorText { get; set; } = "";
    }

    public class EditorCaptionSettings
    {
        public EditorCaptionHorizontalAlign HorizontalAlign { get; set; }
        public EditorCaptionPosition Position { get; set; }
        public bool Hidden { get; set; }
    }

    public class EditorHelpTextSettings
    {
        public HelpTextPosition Position { get; set; }
    }

    // ---- images, buttons ----
    public class ImageProperties
    {
        public string IconID { get; set; } = "";
        public string ToolTip { get; set; } = "";
        public string Url { get; set; } = "";
    }

    public class EditButton
    {
        public string Text { get; set; } = "";
        public string ToolTip { get; set; } = "";
        public bool Visible { get; set; } = true;
        public bool ClientVisible { get; set; } = true;
        public ButtonsPosition Position { get; set; }
        public ImageProperties Image { get; } = new ImageProperties();
    }
    public class SpinButtonExtended : EditButton { }
    public class EditButtonCollection : Collection<EditButton> { }

    // ---- list items ----
    public class ListEditItem
    {
        public ListEditItem() { }
        public ListEditItem(string text, object value) { Text = text; Value = value; }
        public string Text { get; set; } = "";
        public object Value { get; set; }
        public string ValueString { get => DxRender.ToStr(Value); set => Value = value; }
        public bool Selected { get; set; }
        public int Index { get; internal set; } = -1;
        /// <summary>The bound row (when the item came from a data source); read by multi-column text formats.</summary>
        public object DataItem { get; internal set; }
        public object GetFieldValue(string fieldName) => DxData.GetValue(DataItem, fieldName);
    }

    public class ListEditItemCollection : Collection<ListEditItem>
    {
        protected internal virtual ListEditItem CreateItem() => new ListEditItem();
        public ListEditItem FindByValue(object value)
        {
            var s = DxRender.ToStr(value);
            return this.FirstOrDefault(i => Equals(i.Value, value) || i.ValueString == s);
        }
        public ListEditItem FindByText(string text) => this.FirstOrDefault(i => i.Text == text);
        public int IndexOfValue(object value) { var i = FindByValue(value); return i == null ? -1 : IndexOf(i); }
        protected override void InsertItem(int index, ListEditItem item) { base.InsertItem(index, item); Reindex(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Reindex(); }
        void Reindex() { for (int i = 0; i < Count; i++) this[i].Index = i; }
    }

    // ---- …Properties (editor settings of grid columns and of the editors) ----
    public class EditPropertiesBase
    {
        public string ClientInstanceName { get; set; } = "";
        public string DisplayFormatString { get; set; } = "";
        public Unit Width { get; set; }
        ValidationSettings validationSettings;
        public ValidationSettings ValidationSettings => validationSettings ?? (validationSettings = CreateValidationSettings());
        protected virtual ValidationSettings CreateValidationSettings() => new ValidationSettings();
        ClientSideEventsBase clientSideEvents;
        protected ClientSideEventsBase GetClientSideEvents() => clientSideEvents ?? (clientSideEvents = CreateClientSideEvents());
        protected virtual ClientSideEventsBase CreateClientSideEvents() => new EditClientSideEvents();

        /// <summary>The text shown for a value (DisplayFormatString applied).</summary>
        public virtual string GetDisplayText(object value) => DxRender.ToStr(value, DisplayFormatString);
    }

    public class TextBoxProperties : EditPropertiesBase
    {
        public bool Password { get; set; }
        public TextBoxClientSideEvents ClientSideEvents => (TextBoxClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new TextBoxClientSideEvents();
    }

    public class ButtonEditProperties : TextBoxProperties
    {
        EditButtonCollection buttons;
        public EditButtonCollection Buttons => buttons ?? (buttons = CreateButtons());
        protected virtual EditButtonCollection CreateButtons() => new EditButtonCollection();
        protected override ClientSideEventsBase CreateClientSideEvents() => new ButtonEditClientSideEvents();
    }

    public class SpinEditProperties : ButtonEditProperties
    {
        public decimal MaxValue { get; set; }
        public decimal MinValue { get; set; }
        public new SpinEditClientSideEvents ClientSideEvents => (SpinEditClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new SpinEditClientSideEvents();
    }

    public class DateEditProperties : ButtonEditProperties
    {
        public EditFormat EditFormat { get; set; }
        public string EditFormatString { get; set; } = "";
        protected override ClientSideEventsBase CreateClientSideEvents() => new DateEditClientSideEvents();
        /// <summary>
        /// With an empty DisplayFormatString a date shows as yyyy-MM-dd whatever the culture, where
        /// the library's date editor falls back to the current culture's short date pattern; a set
        /// DisplayFormatString goes through the base formatting.
        /// </summary>
        public override string GetDisplayText(object value) =>
            value is DateTime d && string.IsNullOrEmpty(DisplayFormatString) ? d.ToString("yyyy-MM-dd") : base.GetDisplayText(value);
    }

    public class CheckBoxProperties : EditPropertiesBase
    {
        public CheckEditClientSideEvents ClientSideEvents => (CheckEditClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new CheckEditClientSideEvents();
    }

    /// <summary>Combo box settings; the items come from Items or from DataSource / DataSourceID with TextField / ValueField.</summary>
    public class ComboBoxProperties : ButtonEditProperties
    {
        public object DataSource { get; set; }
        public string DataSourceID { get; set; } = "";
        public string TextField { get; set; } = "";
        public string ValueField { get; set; } = "";
        public Type ValueType { get; set; } = typeof(string);
        public string TextFormatString { get; set; } = "";
        public DropDownStyle DropDownStyle { get; set; }
        public int CallbackPageSize { get; set; } = 100;
        public bool EnableCallbackMode { get; set; }
        public int IncrementalFilteringDelay { get; set; }
        public DefaultBoolean EnableSynchronization { get; set; } = DefaultBoolean.Default;
        [TemplateContainer(typeof(ListEditItemTemplateContainer))]
        public ITemplate ItemTemplate { get; set; }
        public event EventHandler<ListEditCustomFilteringEventArgs> CustomFiltering;
        internal void RaiseCustomFiltering(object sender, ListEditCustomFilteringEventArgs e) => CustomFiltering?.Invoke(sender, e);

        ListEditItemCollection items;
        /// <summary>The grid of the column these settings belong to: its items are bound from the data source when read.</summary>
        internal Func<Control> Owner;
        public ListEditItemCollection Items { get { if (Owner?.Invoke() is Control o) EnsureItems(o); return items ?? (items = CreateItems()); } }
        protected virtual ListEditItemCollection CreateItems() => new ListEditItemCollection();
        public new ComboBoxClientSideEvents ClientSideEvents => (ComboBoxClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new ComboBoxClientSideEvents();

        bool bound;
        /// <summary>Fills Items from DataSource / DataSourceID once (the owner locates the data source control).</summary>
        internal void EnsureItems(Control owner)
        {
            if (bound || (DataSource == null && string.IsNullOrEmpty(DataSourceID))) return;
            bound = true;
            DxListBinder.Fill(Items, DxData.Select(owner, DataSource, DataSourceID), TextField, ValueField, TextFormatString, ValueType, GetFieldNames());
        }

        protected internal virtual IList<string> GetFieldNames() => null;
        /// <summary>Takes over the multi-column fields of another list (a grid column's, for its row editor).</summary>
        internal virtual void CopyFields(ComboBoxProperties source) { }

        public override string GetDisplayText(object value)
        {
            var item = Items.FindByValue(value);
            return item != null ? item.Text : base.GetDisplayText(value);
        }
    }

    /// <summary>Fills list items from rows.</summary>
    internal static class DxListBinder
    {
        internal static void Fill(ListEditItemCollection items, IEnumerable rows, string textField, string valueField, string textFormat, Type valueType, IList<string> fields = null)
        {
            items.Clear();
            foreach (var row in rows)
            {
                var item = items.CreateItem();
                item.DataItem = row;
                object value = string.IsNullOrEmpty(valueField) ? row : DxData.GetValue(row, valueField);
                if (value is DBNull) value = null;
                if (value != null && valueType != null && valueType != typeof(object) && !valueType.IsInstanceOfType(value))
                    value = DxData.Convert(DxRender.ToStr(value), valueType);
                item.Value = value;
                item.Text = FormatText(row, textField, textFormat, value, fields);
                items.Add(item);
            }
        }

        /// <summary>TextFormatString such as "{0} - {1}" takes the multi-column fields in order (or TextField, ValueField).</summary>
        internal static string FormatText(object row, string textField, string textFormat, object value, IList<string> fields = null)
        {
            object text = string.IsNullOrEmpty(textField) ? value : DxData.GetValue(row, textField);
            if (string.IsNullOrEmpty(textFormat)) return DxRender.ToStr(text);
            object[] args = fields != null && fields.Count > 0 ? fields.Select(f => DxData.GetValue(row, f)).ToArray() : new[] { text, value };
            try { return string.Format(textFormat, args); } catch (FormatException) { return DxRender.ToStr(text); }
        }
    }
}

namespace DevExpress.Web
{
    /// <summary>Naming container of a list item template (Eval reads the item's bound row).</summary>
    public class ListEditItemTemplateContainer : Control, IDataItemContainer, INamingContainer
    {
        /// <summary>
        /// Item has no setter and no constructor fills it, so it stays null here: DataItem gives
        /// null, ItemIndex and both index members give -1, and Text gives null. In the library, the
        /// container is created for the list item it renders.
        /// </summary>
        public ListEditItem Item { get; }
        public object DataItem => Item?.DataItem;
        public int ItemIndex => Item?.Index ?? -1;
        public string Text => Item?.Text;
        int IDataItemContainer.DataItemIndex => ItemIndex;
        int IDataItemContainer.DisplayIndex => ItemIndex;
    }

    public class ListEditCustomFilteringEventArgs : EventArgs
    {
        public ListEditCustomFilteringEventArgs(string filter) { Filter = filter; }
        public string Filter { get; }
        /// <summary>Filter applied to the items (a criteria string, see DevExpress.Data.Filtering.CriteriaOperator).</summary>
        public string FilterExpression { get; set; } = "";
        public Dictionary<string, string[]> CustomHighlighting { get; set; }
    }
}
