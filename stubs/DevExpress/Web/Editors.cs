// Stand-in for DevExpress (commercial, not served): DevExpress.Web editors. Each renders a plain HTML input named by
// its UniqueID and reads the posted value back (IPostBackDataHandler).
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;

namespace DevExpress.Web
{
    /// <summary>
    /// Editor controls keep their value in view state and render it into markup, and on postback
    /// they take the last value posted under their UniqueID; ASPxEdit also adds itself to
    /// Page.Validators at init, so that Page.Validate checks required fields and raises Validation.
    /// Spin and date editors turn posted text into a decimal or DateTime and compare the
    /// re-formatted text to report a change. Button editors, the combo box and the buttons read a
    /// separate "$B" field to raise ButtonClick after the data-changed pass.
    /// </summary>
    public class ValidationEventArgs : EventArgs
    {
        public ValidationEventArgs(bool isValid, string errorText) { IsValid = isValid; ErrorText = errorText; }
        public bool IsValid { get; set; }
        public string ErrorText { get; set; }
    }

    public class ButtonEditClickEventArgs : EventArgs
    {
        public ButtonEditClickEventArgs(int buttonIndex) { ButtonIndex = buttonIndex; }
        public int ButtonIndex { get; }
    }
    public delegate void ButtonEditClickEventHandler(object source, ButtonEditClickEventArgs e);

    /// <summary>Base of all editors (also of the static ones: label, hyperlink).</summary>
    public class ASPxEditBase : ASPxWebControl
    {
        public ASPxEditBase() : base(HtmlTextWriterTag.Span) { }
        public virtual object Value { get => ViewState["Value"]; set => ViewState["Value"] = value is DBNull ? null : value; }
        public bool ReadOnly { get => (bool?)ViewState["ReadOnly"] ?? false; set => ViewState["ReadOnly"] = value; }
    }

    /// <summary>Editor with a posted value, validation, caption and help text.</summary>
    public class ASPxEdit : ASPxEditBase, IPostBackDataHandler, IValidator
    {
        public string Caption { get; set; } = "";
        public EditorCaptionSettings CaptionSettings { get; } = new EditorCaptionSettings();
        public string HelpText { get; set; } = "";
        public EditorHelpTextSettings HelpTextSettings { get; } = new EditorHelpTextSettings();
        public string NullText { get; set; } = "";
        public bool AutoPostBack { get; set; }
        public bool IsValid { get; set; } = true;
        public string ErrorText { get => (string)ViewState["ErrorText"] ?? ""; set => ViewState["ErrorText"] = value; }
        public event EventHandler<ValidationEventArgs> Validation;

        ValidationSettings validationSettings;
        public ValidationSettings ValidationSettings => validationSettings ?? (validationSettings = CreateValidationSettings());
        protected virtual ValidationSettings CreateValidationSettings() => new ValidationSettings();

        /// <summary>The text of the value as the input shows and posts it.</summary>
        protected virtual string GetInputValue() => DxRender.ToStr(Value);
        /// <summary>Takes a posted string; returns true when the value changed.</summary>
        protected virtual bool LoadPostedValue(string posted)
        {
            var old = GetInputValue();
            Value = posted;
            return old != GetInputValue();
        }
        protected bool IsEmptyValue => Value == null || (Value is string s && s.Length == 0);

        bool IPostBackDataHandler.LoadPostData(string postDataKey, NameValueCollection postCollection) => LoadPostData(postCollection);
        void IPostBackDataHandler.RaisePostDataChangedEvent() => RaisePostDataChanged();
        protected virtual bool LoadPostData(NameValueCollection post)
        {
            var posted = post.GetValues(UniqueID);
            return posted != null && LoadPostedValue(posted[posted.Length - 1]);
        }
        protected virtual void RaisePostDataChanged() { }

        // ---- validation (joins Page.Validate) ----
        protected override void OnInit(EventArgs e) { base.OnInit(e); Page?.Validators.Add(this); }
        protected override void OnUnload(EventArgs e) { Page?.Validators.Remove(this); base.OnUnload(e); }
        public virtual bool Validate()
        {
            var rf = ValidationSettings.RequiredField;
            // Only ValidationSettings.RequiredField is applied here, unlike DevExpress, whose
            // editors also apply the other validation rules in ValidationSettings, such as a
            // regular expression.
            bool valid = !(rf.IsRequired && IsEmptyValue);
            var args = new ValidationEventArgs(valid, valid ? "" : (rf.ErrorText.Length > 0 ? rf.ErrorText : ValidationSettings.ErrorText));
            Validation?.Invoke(this, args);
            IsValid = args.IsValid;
            if (!IsValid) ErrorText = args.ErrorText;
            return IsValid;
        }
        void IValidator.Validate()
        {
            // Page.Validate("") reaches the editors (Page.GetValidators gives non-BaseValidator validators only to group "").
            if (Visible && Enabled) Validate();
        }
        string IValidator.ErrorMessage { get => ErrorText; set => ErrorText = value; }

        // ---- rendering ----
        protected override void RenderContents(HtmlTextWriter w)
        {
            if (!string.IsNullOrEmpty(Caption))
            {
                w.AddAttribute(HtmlTextWriterAttribute.For, ClientID + "_I");
                w.RenderBeginTag(HtmlTextWriterTag.Label);
                w.WriteEncodedText(Caption);
                w.RenderEndTag();
            }
            RenderEditor(w);
            if (!IsValid && !string.IsNullOrEmpty(ErrorText)) RenderText(w, "error", ErrorText);
            if (!string.IsNullOrEmpty(HelpText)) RenderText(w, "help", HelpText);
        }
        static void RenderText(HtmlTextWriter w, string cls, string text)
        {
            w.AddAttribute(HtmlTextWriterAttribute.Class, cls);
            w.RenderBeginTag(HtmlTextWriterTag.Span);
            w.WriteEncodedText(text);
            w.RenderEndTag();
        }
        protected virtual void RenderEditor(HtmlTextWriter w) => RenderInput(w, "text", GetInputValue());
        /// <summary>The input named by UniqueID (id ClientID_I) with the common attributes.</summary>
        protected void RenderInput(HtmlTextWriter w, string type, string value)
        {
            DxRender.Input(w, type, UniqueID, ClientID + "_I", value,
                "placeholder", string.IsNullOrEmpty(NullText) ? null : NullText,
                "readonly", ReadOnly ? "readonly" : null,
                "disabled", !Enabled || !ClientEnabled ? "disabled" : null,
                "onchange", AutoPostBack && Page != null ? Page.ClientScript.GetPostBackEventReference(this, "") : null);
        }
    }

    // ---------------- text editors ----------------
    public class ASPxTextEdit : ASPxEdit
    {
        public virtual string Text { get => DxRender.ToStr(Value); set => Value = value; }
        /// <summary>
        /// DisplayFormatString is not used to format the shown text in this stub, unlike
        /// DevExpress, which formats the displayed value with it. Only the date editor reads it, as
        /// one more format to parse.
        /// </summary>
        public string DisplayFormatString { get; set; } = "";
    }

    public class ASPxTextBoxBase : ASPxTextEdit
    {
    }

    public class ASPxTextBox : ASPxTextBoxBase
    {
        public bool Password { get; set; }
        public TextBoxClientSideEvents ClientSideEvents => (TextBoxClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new TextBoxClientSideEvents();
        protected override void RenderEditor(HtmlTextWriter w) => RenderInput(w, Password ? "password" : "text", Password ? "" : GetInputValue());
    }


    /// <summary>Text editor with buttons; a pressed button posts UniqueID$B = its index and raises ButtonClick.</summary>
    public class ASPxButtonEditBase : ASPxTextBoxBase
    {
        internal readonly DxEditButtons EditButtons;
        public ASPxButtonEditBase() { EditButtons = new DxEditButtons(this, CreateButtons); }
        public EditButtonCollection Buttons => EditButtons.Buttons;
        protected virtual EditButtonCollection CreateButtons() => new EditButtonCollection();
        public event ButtonEditClickEventHandler ButtonClick { add => EditButtons.Click += value; remove => EditButtons.Click -= value; }
        protected override bool LoadPostData(NameValueCollection post) => base.LoadPostData(post) | EditButtons.Load(post);
        protected override void RaisePostDataChanged() { base.RaisePostDataChanged(); EditButtons.Raise(); }
        protected override void RenderEditor(HtmlTextWriter w) { base.RenderEditor(w); EditButtons.Render(w); }
    }

    /// <summary>The buttons of a button editor or combo box.</summary>
    internal sealed class DxEditButtons
    {
        readonly Control owner; readonly Func<EditButtonCollection> create;
        EditButtonCollection buttons; int clicked = -1;
        internal DxEditButtons(Control owner, Func<EditButtonCollection> create) { this.owner = owner; this.create = create; }
        internal EditButtonCollection Buttons => buttons ?? (buttons = create());
        internal event ButtonEditClickEventHandler Click;
        internal bool Load(NameValueCollection post) { clicked = int.TryParse(post[owner.UniqueID + "$B"], out var i) ? i : -1; return clicked >= 0; }
        internal void Raise() { if (clicked >= 0) Click?.Invoke(owner, new ButtonEditClickEventArgs(clicked)); clicked = -1; }
        internal void Render(HtmlTextWriter w)
        {
            if (Click == null || buttons == null) return;
            for (int i = 0; i < buttons.Count; i++)
            {
                var b = buttons[i];
                if (!b.Visible) continue;
                w.AddAttribute(HtmlTextWriterAttribute.Type, "submit");
                w.AddAttribute(HtmlTextWriterAttribute.Name, owner.UniqueID + "$B");
                w.AddAttribute(HtmlTextWriterAttribute.Value, i.ToString());
                if (!b.ClientVisible) w.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
                w.RenderBeginTag(HtmlTextWriterTag.Button);
                w.WriteEncodedText(string.IsNullOrEmpty(b.Text) ? "…" : b.Text);
                w.RenderEndTag();
            }
        }
    }

    public class ASPxButtonEdit : ASPxButtonEditBase
    {
        public ButtonEditClientSideEvents ClientSideEvents => (ButtonEditClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new ButtonEditClientSideEvents();
    }

    /// <summary>Number editor: Number / Value (decimal), Text in invariant culture ("" when empty).</summary>
    public class ASPxSpinEdit : ASPxButtonEditBase
    {
        public decimal MinValue { get; set; }
        public decimal MaxValue { get; set; }
        public decimal Increment { get; set; } = 1m;
        public SpinEditClientSideEvents ClientSideEvents => (SpinEditClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new SpinEditClientSideEvents();

        public override object Value
        {
            get => base.Value;
            set => base.Value = value == null || value is DBNull || (value is string s && s.Trim().Length == 0) ? null : (object)Clamp(ToDecimal(value));
        }
        public decimal Number { get => Value == null ? 0m : (decimal)Value; set => Value = value; }
        public override string Text
        {
            get => Value == null ? "" : ((decimal)Value).ToString(CultureInfo.InvariantCulture);
            set => Value = ParseNumber(value);
        }
        static decimal ToDecimal(object v) => v is string s ? ParseNumber(s) ?? 0m : Convert.ToDecimal(v, CultureInfo.InvariantCulture);
        static decimal? ParseNumber(string s)
        {
            if (string.IsNullOrWhiteSpace(s)) return null;
            if (decimal.TryParse(s, NumberStyles.Number, CultureInfo.InvariantCulture, out var d)) return d;
            if (decimal.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, out d)) return d;
            return null;
        }
        decimal Clamp(decimal d) => MinValue < MaxValue ? Math.Min(MaxValue, Math.Max(MinValue, d)) : d;
        protected override string GetInputValue() => Text;
        protected override bool LoadPostedValue(string posted)
        {
            var old = Text;
            Value = ParseNumber(posted);
            return old != Text;
        }
    }

    /// <summary>Date editor: Date / Value (DateTime); Text and the input use EditFormatString (default yyyy-MM-dd).</summary>
    public class ASPxDateEdit : ASPxButtonEditBase
    {
        public string EditFormatString { get; set; } = "";
        public EditFormat EditFormat { get; set; }
        public DateEditClientSideEvents ClientSideEvents => (DateEditClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new DateEditClientSideEvents();

        public override object Value
        {
            get => base.Value;
            set => base.Value = value == null || value is DBNull ? null : value is DateTime d ? d : (object)ParseDate(Convert.ToString(value, CultureInfo.InvariantCulture));
        }
        public DateTime Date { get => Value == null ? DateTime.MinValue : (DateTime)Value; set => Value = value; }
        string Format => !string.IsNullOrEmpty(EditFormatString) ? EditFormatString : EditFormat == EditFormat.DateTime ? "yyyy-MM-dd HH:mm" : "yyyy-MM-dd";
        public override string Text
        {
            get => Value == null ? "" : ((DateTime)Value).ToString(Format, CultureInfo.InvariantCulture);
            set => Value = ParseDate(value);
        }
        DateTime? ParseDate(string s)
        {
            if (string.IsNullOrWhiteSpace(s)) return null;
            var formats = new[] { Format, DisplayFormatString, "yyyy-MM-dd", "yyyy-MM-ddTHH:mm", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd HH:mm:ss", "dd/MM/yyyy" }
                .Where(f => f.Length > 1).ToArray();
            if (DateTime.TryParseExact(s.Trim(), formats, CultureInfo.InvariantCulture, DateTimeStyles.None, out var d)) return d;
            if (DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d;
            if (DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out d)) return d;
            return null;
        }
        protected override string GetInputValue() => Text;
        protected override bool LoadPostedValue(string posted)
        {
            var old = Text;
            Value = ParseDate(posted);
            return old != Text;
        }
    }

    // ---------------- check box ----------------
    /// <summary>Check box: a hidden input and a checkbox share the UniqueID ("U" always posted, "C" when checked).</summary>
    public class ASPxCheckBox : ASPxEdit
    {
        public string Text { get; set; } = "";
        public Type ValueType { get; set; }
        public string ValueCheckedString { get; set; }
        public string ValueUncheckedString { get; set; }
        public CheckEditClientSideEvents ClientSideEvents => (CheckEditClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new CheckEditClientSideEvents();

        public bool Checked { get => (bool?)ViewState["Checked"] ?? false; set => ViewState["Checked"] = value; }
        /// <summary>
        /// Any CheckState other than Checked becomes unchecked here, so Indeterminate is lost,
        /// unlike DevExpress, whose check box can keep a grayed state when AllowGrayed is set.
        /// </summary>
        public CheckState CheckState { get => Checked ? CheckState.Checked : CheckState.Unchecked; set => Checked = value == CheckState.Checked; }
        public override object Value
        {
            get => ValueCheckedString == null ? (object)Checked : DxData.Convert(Checked ? ValueCheckedString : ValueUncheckedString, ValueType);
            set => Checked = value is bool b ? b : ValueCheckedString != null ? DxRender.ToStr(value) == ValueCheckedString
                : DxData.Convert(DxRender.ToStr(value), typeof(bool)) as bool? ?? false;
        }
        protected override bool LoadPostData(NameValueCollection post)
        {
            var posted = post.GetValues(UniqueID);
            if (posted == null) return false;
            bool old = Checked;
            Checked = posted.Contains("C");
            return old != Checked;
        }
        protected override void RenderEditor(HtmlTextWriter w)
        {
            DxRender.Input(w, "hidden", UniqueID, null, "U");
            DxRender.Input(w, "checkbox", UniqueID, ClientID + "_I", "C",
                "checked", Checked ? "checked" : null,
                "disabled", ReadOnly || !Enabled || !ClientEnabled ? "disabled" : null,
                "onclick", AutoPostBack && Page != null ? Page.ClientScript.GetPostBackEventReference(this, "") : null);
            if (Text.Length > 0)
            {
                w.AddAttribute(HtmlTextWriterAttribute.For, ClientID + "_I");
                w.RenderBeginTag(HtmlTextWriterTag.Label);
                w.WriteEncodedText(Text);
                w.RenderEndTag();
            }
        }
    }

    // ---------------- static editors ----------------
    public class ASPxStaticEdit : ASPxEditBase
    {
        public StaticEditClientSideEvents ClientSideEvents => (StaticEditClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new StaticEditClientSideEvents();
    }

    public class ASPxLabel : ASPxStaticEdit
    {
        public string Text { get => (string)ViewState["Text"] ?? ""; set => ViewState["Text"] = value; }
        public bool EncodeHtml { get; set; } = true;
        public override object Value { get => Text; set => Text = DxRender.ToStr(value); }
        protected override void RenderContents(HtmlTextWriter w) { if (EncodeHtml) w.WriteEncodedText(Text); else w.Write(Text); }
    }

    public class ASPxHyperLink : ASPxStaticEdit
    {
        public ASPxHyperLink() { }
        public string Text { get => (string)ViewState["Text"] ?? ""; set => ViewState["Text"] = value; }
        public string NavigateUrl { get => (string)ViewState["NavigateUrl"] ?? ""; set => ViewState["NavigateUrl"] = value; }
        public string Target { get; set; } = "";
        public string Cursor { get; set; } = "";
        public override object Value { get => Text; set => Text = DxRender.ToStr(value); }
        protected override HtmlTextWriterTag TagKey => HtmlTextWriterTag.A;
        protected override void AddAttributesToRender(HtmlTextWriter w)
        {
            base.AddAttributesToRender(w);
            if (NavigateUrl.Length > 0 && Enabled) w.AddAttribute(HtmlTextWriterAttribute.Href, ResolveClientUrl(NavigateUrl));
            if (Target.Length > 0) w.AddAttribute(HtmlTextWriterAttribute.Target, Target);
        }
        protected override void RenderContents(HtmlTextWriter w) => w.WriteEncodedText(Text);
    }

    /// <summary>A hint is a client-only popup: its settings are stored, nothing is rendered.</summary>
    public class ASPxHint : ASPxWebControl
    {
        public string Content { get; set; } = "";
        public string TargetSelector { get; set; } = "";
        public string Title { get; set; } = "";
        protected override void Render(HtmlTextWriter writer) { }
    }

    // ---------------- button ----------------
    public class ButtonClientSideEvents : ClientSideEvents
    {
        public string Click { get => GetEventHandler("Click"); set => SetEventHandler("Click", value); }
    }

    /// <summary>Button: posts back (submit input named by UniqueID, or __doPostBack) and raises Click / Command.
    /// With AutoPostBack = false it is a client-only button.</summary>
    public class ASPxButton : ASPxWebControl, IPostBackEventHandler
    {
        public ASPxButton() : base(HtmlTextWriterTag.Input) { }
        public string Text { get => (string)ViewState["Text"] ?? ""; set => ViewState["Text"] = value; }
        public bool AutoPostBack { get; set; } = true;
        public bool UseSubmitBehavior { get; set; } = true;
        public bool CausesValidation { get; set; } = true;
        public string ValidationGroup { get; set; } = "";
        public string CommandName { get; set; } = "";
        public string CommandArgument { get; set; } = "";
        /// <summary>
        /// GroupName is stored but never read, unlike DevExpress, where buttons that share a group
        /// name act as a set of toggle buttons.
        /// </summary>
        public string GroupName { get; set; } = "";
        public ButtonClientSideEvents ClientSideEvents => (ButtonClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new ButtonClientSideEvents();
        public event EventHandler Click;
        public event CommandEventHandler Command;

        void IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
        {
            if (CausesValidation) Page?.Validate(ValidationGroup);
            Click?.Invoke(this, EventArgs.Empty);
            var args = new CommandEventArgs(CommandName, CommandArgument);
            Command?.Invoke(this, args);
            RaiseBubbleEvent(this, args);
        }

        protected override void AddAttributesToRender(HtmlTextWriter w)
        {
            bool submit = AutoPostBack && UseSubmitBehavior;
            w.AddAttribute(HtmlTextWriterAttribute.Type, submit ? "submit" : "button");
            w.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID);
            w.AddAttribute(HtmlTextWriterAttribute.Value, Text);
            if (AutoPostBack && !UseSubmitBehavior && Page != null)
                w.AddAttribute(HtmlTextWriterAttribute.Onclick, Page.ClientScript.GetPostBackEventReference(this, ""));
            if (!ClientEnabled) w.AddAttribute(HtmlTextWriterAttribute.Disabled, "disabled");
            base.AddAttributesToRender(w);
        }
        protected override void RenderContents(HtmlTextWriter w) { }
    }

    // ---------------- upload ----------------
    public class UploadedFile
    {
        readonly HttpPostedFile file;
        public UploadedFile(HttpPostedFile file) { this.file = file; }
        public string FileName => file == null ? "" : System.IO.Path.GetFileName(file.FileName);
        public long ContentLength => file?.ContentLength ?? 0;
        public void SaveAs(string fileName) => file.SaveAs(fileName);
    }

    public class FileUploadCompleteEventArgs : EventArgs
    {
        public FileUploadCompleteEventArgs(UploadedFile file) { UploadedFile = file; }
        public UploadedFile UploadedFile { get; }
        /// <summary>Sent back in the callback answer's js as "callbackData".</summary>
        public string CallbackData { get; set; } = "";
    }
    public delegate void FileUploadCompleteEventHandler(object sender, FileUploadCompleteEventArgs e);

    public class UploadControlValidationSettings
    {
        public string[] AllowedFileExtensions { get; set; } = new string[0];
        /// <summary>
        /// MaxFileSize and AllowedFileExtensions are stored, but ProcessUpload checks neither and
        /// hands every posted file to FileUploadComplete. DevExpress, by contrast, validates the
        /// file against these settings.
        /// </summary>
        public long MaxFileSize { get; set; }
    }

    /// <summary>File upload: an &lt;input type=file&gt; named by UniqueID. The file (multipart form field UniqueID) is
    /// taken on a postback or on a client callback to this control and given to FileUploadComplete.</summary>
    public class ASPxUploadControl : ASPxWebControl
    {
        public UploadControlUploadMode UploadMode { get; set; }
        public UploadControlClientSideEvents ClientSideEvents => (UploadControlClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new UploadControlClientSideEvents();
        UploadControlValidationSettings validationSettings;
        public UploadControlValidationSettings ValidationSettings => validationSettings ?? (validationSettings = CreateValidationSettings());
        protected virtual UploadControlValidationSettings CreateValidationSettings() => new UploadControlValidationSettings();
        public event FileUploadCompleteEventHandler FileUploadComplete;
        public UploadedFile UploadedFile { get; private set; }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            if (Page.IsPostBack && !Page.IsCallback) ProcessUpload();
        }
        protected override string RaiseCallback(string parameter)
        {
            var args = ProcessUpload();
            if (args != null) JSProperties["callbackData"] = args.CallbackData;
            return RenderToString();
        }
        FileUploadCompleteEventArgs ProcessUpload()
        {
            var posted = Context?.Request.Files[UniqueID];
            if (posted == null || posted.ContentLength == 0 && string.IsNullOrEmpty(posted.FileName)) return null;
            UploadedFile = new UploadedFile(posted);
            var args = new FileUploadCompleteEventArgs(UploadedFile);
            FileUploadComplete?.Invoke(this, args);
            return args;
        }
        protected override void RenderContents(HtmlTextWriter w) => DxRender.Input(w, "file", UniqueID, ClientID + "_I", null);
    }
}
