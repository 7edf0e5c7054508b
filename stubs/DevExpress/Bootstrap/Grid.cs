// Stand-in for DevExpress (commercial, not served): BootstrapGridView and its Bootstrap* columns, settings,
// toolbars, templates and css classes. Each derives from its ASPx counterpart (the code casts them so).
using System;
using System.Linq;
using System.Web.UI;
using DevExpress.Utils;

namespace DevExpress.Web.Bootstrap
{
    public class BootstrapGridView : ASPxGridView
    {
        public BootstrapGridView() { }

        public new BootstrapGridViewColumnCollection Columns => (BootstrapGridViewColumnCollection)base.Columns;
        protected override GridViewColumnCollection CreateColumnCollection() => new BootstrapGridViewColumnCollection(this, null);
        public new BootstrapGridViewSettings Settings => (BootstrapGridViewSettings)base.Settings;
        protected override ASPxGridViewSettings CreateSettings() => new BootstrapGridViewSettings();
        public new BootstrapGridViewBehaviorSettings SettingsBehavior => (BootstrapGridViewBehaviorSettings)base.SettingsBehavior;
        protected override ASPxGridViewBehaviorSettings CreateBehaviorSettings() => new BootstrapGridViewBehaviorSettings();
        public new BootstrapGridViewCommandButtonsSettings SettingsCommandButton => (BootstrapGridViewCommandButtonsSettings)base.SettingsCommandButton;
        protected override ASPxGridViewCommandButtonSettings CreateCommandButtonSettings() => new BootstrapGridViewCommandButtonsSettings();
        public new BootstrapGridViewTextSettings SettingsText => (BootstrapGridViewTextSettings)base.SettingsText;
        protected override ASPxGridViewTextSettings CreateTextSettings() => new BootstrapGridViewTextSettings();
        public new BootstrapGridViewPagerSettings SettingsPager => (BootstrapGridViewPagerSettings)base.SettingsPager;
        protected override ASPxGridViewPagerSettings CreatePagerSettings() => new BootstrapGridViewPagerSettings();
        public new BootstrapGridViewEditingSettings SettingsEditing => (BootstrapGridViewEditingSettings)base.SettingsEditing;
        protected override ASPxGridViewEditingSettings CreateEditingSettings() => new BootstrapGridViewEditingSettings();
        public new BootstrapGridViewDataSecuritySettings SettingsDataSecurity => (BootstrapGridViewDataSecuritySettings)base.SettingsDataSecurity;
        protected override ASPxGridViewDataSecuritySettings CreateDataSecuritySettings() => new BootstrapGridViewDataSecuritySettings();
        public new BootstrapGridViewAdaptivitySettings SettingsAdaptivity => (BootstrapGridViewAdaptivitySettings)base.SettingsAdaptivity;
        protected override ASPxGridViewAdaptivitySettings CreateAdaptivitySettings() => new BootstrapGridViewAdaptivitySettings();
        public new BootstrapGridViewTemplates Templates => (BootstrapGridViewTemplates)base.Templates;
        protected override GridViewTemplates CreateTemplates() => new BootstrapGridViewTemplates();
        public new BootstrapGridViewToolbarCollection Toolbars => (BootstrapGridViewToolbarCollection)base.Toolbars;
        protected override GridViewToolbarCollection CreateToolbars() => new BootstrapGridViewToolbarCollection();
        public new BootstrapGridViewClientSideEvents ClientSideEvents => (BootstrapGridViewClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new BootstrapGridViewClientSideEvents();
        public BootstrapGridViewBootstrapSpecificSettings SettingsBootstrap { get; } = new BootstrapGridViewBootstrapSpecificSettings();
        public BootstrapGridViewCssClasses CssClasses { get; } = new BootstrapGridViewCssClasses();

        public new event EventHandler<BootstrapGridViewToolbarItemClickEventArgs> ToolbarItemClick;

        internal override ASPxGridToolbarItemClickEventArgs CreateToolbarItemClickArgs(GridToolbarItem item) => new BootstrapGridViewToolbarItemClickEventArgs(item);
        internal override void RaiseToolbarItemClick(ASPxGridToolbarItemClickEventArgs e)
        {
            ToolbarItemClick?.Invoke(this, (BootstrapGridViewToolbarItemClickEventArgs)e);
            base.RaiseToolbarItemClick(e);
        }

        protected override ASPxComboBox NewComboBox() => new BootstrapComboBox();
        protected override ASPxSpinEdit NewSpinEdit() => new BootstrapSpinEdit();
        protected override ASPxDateEdit NewDateEdit() => new BootstrapDateEdit();
        protected override ASPxCheckBox NewCheckBox() => new BootstrapCheckBox();
        protected override ASPxTextBox NewTextBox() => new BootstrapTextBox();

        protected override string GridCssClass => JoinCss("dxbs-gridview", CssClasses.Control);
        protected override string TableCssClass => JoinCss("table", SettingsBootstrap.Striped ? "table-striped" : null,
            SettingsBootstrap.Sizing == BootstrapSizing.Small ? "table-sm" : null, CssClasses.Table);
        protected override string FocusedRowCss => JoinCss(base.FocusedRowCss, CssClasses.FocusedRow);
        protected override string HeaderRowCss => CssClasses.HeaderRow;
        protected override string FooterCss => JoinCss(base.FooterCss, CssClasses.FooterRow);
    }

    // ---- columns ----
    public class BootstrapGridViewColumnCssClasses
    {
        public string HeaderCell { get; set; } = "";
        public string DataCell { get; set; } = "";
        public string EditCell { get; set; } = "";
        public string Cell { get; set; } = "";
        public string FooterCell { get; set; } = "";
    }

    public class BootstrapGridColumnEditFormSettings : GridColumnEditFormSettings { }

    public class BootstrapGridViewDataColumnSettings : GridViewDataColumnSettings { }

    /// <summary>Data column base of the Bootstrap grid (the ASPx typed data columns derive from it too, so a column can be
    /// cast both to its GridViewData*Column and to BootstrapGridViewDataColumn, as the code does).</summary>
    public class BootstrapGridViewDataColumn : GridViewDataColumn
    {
        public BootstrapGridViewDataColumn() { }
        public new BootstrapGridViewDataColumnSettings Settings => (BootstrapGridViewDataColumnSettings)base.Settings;
        protected override GridViewDataColumnSettings CreateSettings() => new BootstrapGridViewDataColumnSettings();
        public BootstrapGridColumnEditFormSettings SettingsEditForm => (BootstrapGridColumnEditFormSettings)EditFormSettings;
        protected override GridColumnEditFormSettings CreateEditFormSettings() => new BootstrapGridColumnEditFormSettings();
        public BootstrapGridViewColumnCssClasses CssClasses => CssInternal;
    }

    public class BootstrapGridViewTextColumn : GridViewDataTextColumn
    {
        public new BootstrapTextBoxProperties PropertiesTextEdit => (BootstrapTextBoxProperties)base.PropertiesTextEdit;
        protected override TextBoxProperties CreateTextProperties() => new BootstrapTextBoxProperties();
    }

    public class BootstrapGridViewSpinEditColumn : GridViewDataSpinEditColumn
    {
        public new BootstrapSpinEditProperties PropertiesSpinEdit => (BootstrapSpinEditProperties)base.PropertiesSpinEdit;
        protected override SpinEditProperties CreateSpinProperties() => new BootstrapSpinEditProperties();
    }

    public class BootstrapGridViewComboBoxColumn : GridViewDataComboBoxColumn
    {
        public new BootstrapComboBoxProperties PropertiesComboBox => (BootstrapComboBoxProperties)base.PropertiesComboBox;
        protected override ComboBoxProperties CreateComboProperties() => new BootstrapComboBoxProperties();
    }

    public class BootstrapGridViewDateColumn : GridViewDataDateColumn
    {
        public new BootstrapDateEditProperties PropertiesDateEdit => (BootstrapDateEditProperties)base.PropertiesDateEdit;
        protected override DateEditProperties CreateDateProperties() => new BootstrapDateEditProperties();
    }

    public class BootstrapGridViewCheckColumn : GridViewDataCheckColumn
    {
        public new BootstrapCheckBoxProperties PropertiesCheckEdit => (BootstrapCheckBoxProperties)base.PropertiesCheckEdit;
        protected override CheckBoxProperties CreateCheckProperties() => new BootstrapCheckBoxProperties();
    }

    public class BootstrapGridViewBandColumn : GridViewBandColumn
    {
        public new BootstrapGridViewColumnCollection Columns => (BootstrapGridViewColumnCollection)base.Columns;
        protected override GridViewColumnCollection CreateColumns() => new BootstrapGridViewColumnCollection(null, this);
        public BootstrapGridViewColumnCssClasses CssClasses => CssInternal;
    }

    public class BootstrapGridViewCommandColumnCustomButton : GridViewCommandColumnCustomButton { }

    public class BootstrapGridViewCommandColumnCustomButtonCollection : GridViewCommandColumnCustomButtonCollection { }

    public class BootstrapGridViewCommandColumn : GridViewCommandColumn
    {
        public new BootstrapGridViewCommandColumnCustomButtonCollection CustomButtons => (BootstrapGridViewCommandColumnCustomButtonCollection)base.CustomButtons;
        protected override GridViewCommandColumnCustomButtonCollection CreateCustomButtons() => new BootstrapGridViewCommandColumnCustomButtonCollection();
        public BootstrapGridViewColumnCssClasses CssClasses => CssInternal;
    }

    public class BootstrapGridViewColumnCollection : GridViewColumnCollection
    {
        public BootstrapGridViewColumnCollection() { }
        internal BootstrapGridViewColumnCollection(ASPxGridView grid, GridViewColumn column) : base(grid, column) { }
    }

    // ---- settings ----
    public class BootstrapGridViewSettings : ASPxGridViewSettings { }
    public class BootstrapGridViewBehaviorSettings : ASPxGridViewBehaviorSettings { }
    public class BootstrapGridViewTextSettings : ASPxGridViewTextSettings { }
    public class BootstrapGridViewPagerSettings : ASPxGridViewPagerSettings { }
    public class BootstrapGridViewDataSecuritySettings : ASPxGridViewDataSecuritySettings { }
    public class BootstrapGridViewAdaptivitySettings : ASPxGridViewAdaptivitySettings { }
    public class BootstrapGridViewBatchEditSettings : GridViewBatchEditSettings { }

    public class BootstrapGridViewEditingSettings : ASPxGridViewEditingSettings
    {
        public new BootstrapGridViewBatchEditSettings BatchEditSettings => (BootstrapGridViewBatchEditSettings)base.BatchEditSettings;
        protected override GridViewBatchEditSettings CreateBatchEditSettings() => new BootstrapGridViewBatchEditSettings();
    }

    public class BootstrapGridViewCommandButtonSettings : GridViewCommandButtonSettings { }

    public class BootstrapGridViewCommandButtonsSettings : ASPxGridViewCommandButtonSettings
    {
        protected override GridViewCommandButtonSettings CreateButton() => new BootstrapGridViewCommandButtonSettings();
        public new BootstrapGridViewCommandButtonSettings NewButton => (BootstrapGridViewCommandButtonSettings)base.NewButton;
        public new BootstrapGridViewCommandButtonSettings EditButton => (BootstrapGridViewCommandButtonSettings)base.EditButton;
        public new BootstrapGridViewCommandButtonSettings DeleteButton => (BootstrapGridViewCommandButtonSettings)base.DeleteButton;
        public new BootstrapGridViewCommandButtonSettings UpdateButton => (BootstrapGridViewCommandButtonSettings)base.UpdateButton;
        public new BootstrapGridViewCommandButtonSettings CancelButton => (BootstrapGridViewCommandButtonSettings)base.CancelButton;
        public new BootstrapGridViewCommandButtonSettings PreviewChangesButton => (BootstrapGridViewCommandButtonSettings)base.PreviewChangesButton;
        public new BootstrapGridViewCommandButtonSettings HidePreviewButton => (BootstrapGridViewCommandButtonSettings)base.HidePreviewButton;
    }

    public class BootstrapGridViewBootstrapSpecificSettings
    {
        public BootstrapSizing Sizing { get; set; }
        public bool Striped { get; set; }
    }

    public class BootstrapGridViewCssClasses
    {
        public string Control { get; set; } = "";
        public string Table { get; set; } = "";
        public string FocusedRow { get; set; } = "";
        public string FooterRow { get; set; } = "";
        public string HeaderRow { get; set; } = "";
        public string PanelBodyTop { get; set; } = "";
        public string PanelHeading { get; set; } = "";
    }

    public class BootstrapGridViewClientSideEvents : GridViewClientSideEvents { }

    public class BootstrapGridViewTemplates : GridViewTemplates { }

    public class BootstrapGridViewTemplateReplacement : ASPxGridViewTemplateReplacement { }

    // ---- toolbars ----
    public class BootstrapGridViewToolbarItem : GridViewToolbarItem
    {
        public BootstrapGridViewToolbarItem() { }
        public BootstrapGridViewToolbarItem(string text, string name) : base(text, name) { }
        public new BootstrapGridViewToolbarCommand Command { get => (BootstrapGridViewToolbarCommand)CommandValue; set => CommandValue = (int)value; }
        protected override GridViewToolbarItemCollection CreateItems() => new BootstrapGridViewToolbarItemCollection();
    }

    public class BootstrapGridViewToolbarItemCollection : GridViewToolbarItemCollection { }

    public class BootstrapGridViewToolbar : GridViewToolbar
    {
        public new BootstrapGridViewToolbarItemCollection Items => (BootstrapGridViewToolbarItemCollection)base.Items;
        protected override GridViewToolbarItemCollection CreateItems() => new BootstrapGridViewToolbarItemCollection();
    }

    public class BootstrapGridViewToolbarCollection : GridViewToolbarCollection
    {
        public new BootstrapGridViewToolbar FindByName(string name) => this.OfType<BootstrapGridViewToolbar>().FirstOrDefault(t => t.Name == name);
    }

    public class BootstrapGridViewToolbarItemClickEventArgs : ASPxGridToolbarItemClickEventArgs
    {
        public BootstrapGridViewToolbarItemClickEventArgs(GridToolbarItem item) : base(item) { }
    }

    public class BootstrapGridViewCustomCellMergeEventArgs : ASPxGridViewCustomCellMergeEventArgs
    {
    }
}
