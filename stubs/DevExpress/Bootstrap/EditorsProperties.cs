// Stand-in for DevExpress (commercial, not served): Bootstrap editor settings (…Properties of Bootstrap editors and
// Bootstrap grid columns, validation settings, list items and fields, edit buttons).
using System.Collections.Generic;
using System.Linq;
using DevExpress.Web;

namespace DevExpress.Web.Bootstrap
{
    public class BootstrapEditorValidationSettings : ValidationSettings { }

    public class BootstrapButtonSettings
    {
        public BootstrapRenderOption RenderOption { get; set; }
    }

    public class BootstrapEditButton : EditButton
    {
        public string ButtonCssClass { get; set; } = "";
        public string IconCssClass { get; set; } = "";
        public BootstrapButtonSettings SettingsBootstrap { get; } = new BootstrapButtonSettings();
    }
    public class BootstrapEditButtonCollection : EditButtonCollection
    {
        public void Add(BootstrapEditButton button) => base.Add(button);
        public new BootstrapEditButton this[int index] => (BootstrapEditButton)base[index];
    }
    public class BootstrapClearButton
    {
        public ClearButtonDisplayMode DisplayMode { get; set; }
    }
    public class BootstrapSpinButtons
    {
        public bool ClientVisible { get; set; } = true;
        public bool ShowIncrementButtons { get; set; } = true;
    }

    public class BootstrapListEditItem : ListEditItem
    {
        public BootstrapListEditItem() { }
        public BootstrapListEditItem(string text, object value) : base(text, value) { }
    }
    public class BootstrapListEditItemCollection : ListEditItemCollection
    {
        protected internal override ListEditItem CreateItem() => new BootstrapListEditItem();
        /// <summary>
        /// When the found item is not a BootstrapListEditItem, this stub returns a new copy with
        /// the same text and value, so changes to it never reach the list; DevExpress returns the
        /// item held in the collection.
        /// </summary>
        public new BootstrapListEditItem FindByValue(object value) => base.FindByValue(value) as BootstrapListEditItem ?? AsBootstrap(base.FindByValue(value));
        static BootstrapListEditItem AsBootstrap(ListEditItem i) => i == null ? null : i as BootstrapListEditItem ?? new BootstrapListEditItem(i.Text, i.Value);
    }

    public class BootstrapListBoxFieldMultiColumnSettings
    {
        public string Caption { get; set; } = "";
    }
    public class BootstrapListBoxField
    {
        public BootstrapListBoxField() { }
        public BootstrapListBoxField(string fieldName, string caption) { FieldName = fieldName; SettingsMultiColumn.Caption = caption; }
        public string FieldName { get; set; } = "";
        public BootstrapListBoxFieldMultiColumnSettings SettingsMultiColumn { get; } = new BootstrapListBoxFieldMultiColumnSettings();
    }
    public class BootstrapListBoxFieldCollection : Collection<BootstrapListBoxField>
    {
        public BootstrapListBoxField Add(string fieldName, string caption) { var f = new BootstrapListBoxField(fieldName, caption); Add(f); return f; }
        internal IList<string> Names => this.Select(f => f.FieldName).ToList();
    }

    public class BootstrapTextBoxProperties : TextBoxProperties
    {
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapSpinEditProperties : SpinEditProperties
    {
        public new BootstrapEditButtonCollection Buttons => (BootstrapEditButtonCollection)base.Buttons;
        protected override EditButtonCollection CreateButtons() => new BootstrapEditButtonCollection();
        public BootstrapSpinButtons SpinButtons { get; } = new BootstrapSpinButtons();
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapDateEditProperties : DateEditProperties
    {
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapCheckBoxProperties : CheckBoxProperties { }

    public class BootstrapComboBoxProperties : ComboBoxProperties
    {
        public new BootstrapListEditItemCollection Items => (BootstrapListEditItemCollection)base.Items;
        protected override ListEditItemCollection CreateItems() => new BootstrapListEditItemCollection();
        public BootstrapListBoxFieldCollection Fields { get; } = new BootstrapListBoxFieldCollection();
        protected internal override IList<string> GetFieldNames() => Fields.Names;
        internal override void CopyFields(ComboBoxProperties source)
        {
            if (source is BootstrapComboBoxProperties b) foreach (var f in b.Fields) Fields.Add(f.FieldName, f.SettingsMultiColumn.Caption);
        }
        protected override EditButtonCollection CreateButtons() => new BootstrapEditButtonCollection();
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }
}
