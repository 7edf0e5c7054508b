// Stand-in for DevExpress (commercial, not served): Bootstrap editors and buttons. Each derives from its ASPx
// counterpart (the code casts them so) and only adds typed settings; CSS classes and render options are stored.
using System;
using System.Collections.Generic;
using DevExpress.Web;

namespace DevExpress.Web.Bootstrap
{
    /// <summary>CSS class names of a Bootstrap control (stored only).</summary>
    public class BootstrapControlCssClasses
    {
        public string Control { get; set; } = "";
        public string Caption { get; set; } = "";
        public string Content { get; set; } = "";
        public string Icon { get; set; } = "";
        public string IconDropDownButton { get; set; } = "";
        public string Item { get; set; } = "";
        public string Group { get; set; } = "";
        public string GroupContainer { get; set; } = "";
        public string GroupContent { get; set; } = "";
        public string GroupHeader { get; set; } = "";
    }
    public class BootstrapBadge
    {
        public string Text { get; set; } = "";
        public string CssClass { get; set; } = "";
        public string IconCssClass { get; set; } = "";
    }
    public class BootstrapButtonBootstrapSpecificSettings : BootstrapButtonSettings
    {
    }
    public class BootstrapCustomControlSettings
    {
        public bool IsCustom { get; set; }
    }

    public class BootstrapTextBox : ASPxTextBox
    {
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapButtonEdit : ASPxButtonEdit
    {
        public BootstrapClearButton ClearButton { get; } = new BootstrapClearButton();
        public new BootstrapEditButtonCollection Buttons => (BootstrapEditButtonCollection)base.Buttons;
        protected override EditButtonCollection CreateButtons() => new BootstrapEditButtonCollection();
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapSpinEdit : ASPxSpinEdit
    {
        public BootstrapSpinButtons SpinButtons { get; } = new BootstrapSpinButtons();
        protected override EditButtonCollection CreateButtons() => new BootstrapEditButtonCollection();
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapDateEdit : ASPxDateEdit
    {
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapComboBox : ASPxComboBox
    {
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
        public BootstrapClearButton ClearButton { get; } = new BootstrapClearButton();
        protected override ComboBoxProperties CreateListProperties() => new BootstrapComboBoxProperties();
        public new BootstrapListEditItemCollection Items => (BootstrapListEditItemCollection)base.Items;
        public BootstrapListBoxFieldCollection Fields => ((BootstrapComboBoxProperties)ListProperties).Fields;
        public new BootstrapEditButtonCollection Buttons => (BootstrapEditButtonCollection)base.Buttons;
        protected override EditButtonCollection CreateButtons() => new BootstrapEditButtonCollection();
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapRadioButtonList : ASPxRadioButtonList
    {
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
        public BootstrapCustomControlSettings SettingsBootstrap { get; } = new BootstrapCustomControlSettings();
        protected override ComboBoxProperties CreateListProperties() => new BootstrapComboBoxProperties();
        public new BootstrapListEditItemCollection Items => (BootstrapListEditItemCollection)base.Items;
        public new BootstrapEditorValidationSettings ValidationSettings => (BootstrapEditorValidationSettings)base.ValidationSettings;
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapCheckBox : ASPxCheckBox
    {
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
        public BootstrapBadge Badge { get; } = new BootstrapBadge();
        protected override ValidationSettings CreateValidationSettings() => new BootstrapEditorValidationSettings();
    }

    public class BootstrapHyperLink : ASPxHyperLink
    {
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
    }

    public class BootstrapButton : ASPxButton
    {
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
        public BootstrapBadge Badge { get; } = new BootstrapBadge();
        public BootstrapButtonBootstrapSpecificSettings SettingsBootstrap { get; } = new BootstrapButtonBootstrapSpecificSettings();
    }

    // ---- upload ----
    public class BootstrapUploadControlValidationSettings : UploadControlValidationSettings { }
    public class BootstrapUploadAdvancedModeSettings
    {
        public bool EnableDragAndDrop { get; set; }
        public bool EnableFileList { get; set; }
    }
    public class BootstrapUploadButtonProperties
    {
        public string Text { get; set; } = "";
        public string IconCssClass { get; set; } = "";
    }
    public class BootstrapBrowseButtonProperties : BootstrapUploadButtonProperties
    {
        public BootstrapButtonSettings SettingsBootstrap { get; } = new BootstrapButtonSettings();
    }
    public class BootstrapUploadControl : ASPxUploadControl
    {
        public bool AutoStartUpload { get; set; }
        public BootstrapUploadAdvancedModeSettings AdvancedModeSettings { get; } = new BootstrapUploadAdvancedModeSettings();
        public BootstrapBrowseButtonProperties BrowseButton { get; } = new BootstrapBrowseButtonProperties();
        public BootstrapUploadButtonProperties UploadButton { get; } = new BootstrapUploadButtonProperties();
        public new BootstrapUploadControlValidationSettings ValidationSettings => (BootstrapUploadControlValidationSettings)base.ValidationSettings;
        protected override UploadControlValidationSettings CreateValidationSettings() => new BootstrapUploadControlValidationSettings();
    }

    // ---- floating action button (client-only: stored, rendered as nothing) ----
    public class BootstrapFABActionBase
    {
        public string ContextName { get; set; } = "";
        public string Text { get; set; } = "";
        public string IconCssClass { get; set; } = "";
    }
    public class BootstrapFABAction : BootstrapFABActionBase { public string ActionName { get; set; } = ""; }
    public class BootstrapFABActionItem
    {
        public string ActionName { get; set; } = "";
        public string Text { get; set; } = "";
        public string IconCssClass { get; set; } = "";
    }
    public class BootstrapFABActionItemCollection : Collection<BootstrapFABActionItem> { }
    public class BootstrapFABActionGroup : BootstrapFABActionBase
    {
        public string CollapseIconCssClass { get; set; } = "";
        public BootstrapFABActionItemCollection Items { get; } = new BootstrapFABActionItemCollection();
    }
    public class BootstrapFABActionCollection : Collection<BootstrapFABActionBase> { }
    public class BootstrapFloatingActionButton : ASPxWebControl
    {
        public string ContainerCssSelector { get; set; } = "";
        public string InitialActionContext { get; set; } = "";
        public int VerticalMargin { get; set; }
        public BootstrapFABActionCollection Items { get; } = new BootstrapFABActionCollection();
        public FloatingActionButtonClientSideEvents ClientSideEvents => (FloatingActionButtonClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new FloatingActionButtonClientSideEvents();
        /// <summary>
        /// Writes no markup in this stub, whereas DevExpress renders the floating action button and
        /// its actions for its client script.
        /// </summary>
        protected override void Render(System.Web.UI.HtmlTextWriter writer) { }
    }
}

namespace DevExpress.Web
{
    public class FloatingActionButtonClientSideEvents : ClientSideEvents
    {
        public string ActionItemClick { get => GetEventHandler("ActionItemClick"); set => SetEventHandler("ActionItemClick", value); }
        public string ActionCollapsing { get => GetEventHandler("ActionCollapsing"); set => SetEventHandler("ActionCollapsing", value); }
    }
}
