// Stand-in for DevExpress (commercial, not served): containers (content controls, panel, callback panel, popup,
// form layout, splitter) and their style holders. They render their children; client-only settings are stored.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;

namespace DevExpress.Web
{
    // ---- style holders (stored only) ----
    public class Paddings
    {
        public Unit Padding { get; set; }
        public Unit PaddingTop { get; set; }
        public Unit PaddingBottom { get; set; }
    }
    public class Border
    {
        public Unit BorderWidth { get; set; }
    }
    public class BorderWrapper : Border { }
    public class AppearanceStyleBase
    {
        public string CssClass { get; set; } = "";
        public Color BackColor { get; set; }
        public Paddings Paddings { get; } = new Paddings();
        public BorderWrapper Border { get; } = new BorderWrapper();
        public Border BorderTop { get; } = new Border();
        public Border BorderBottom { get; } = new Border();
    }
    public class PopupWindowContentStyle : AppearanceStyleBase { }
    public class SplitterPaneStyle : AppearanceStyleBase { }
    public class SplitterSeparatorStyle : AppearanceStyleBase { }
    public class SplitterStyles { public SplitterPaneStyle Pane { get; } = new SplitterPaneStyle(); }
    public class SplitterSeparators
    {
        public DefaultBoolean Visible { get; set; } = DefaultBoolean.Default;
        public SplitterSeparatorStyle SeparatorStyle { get; } = new SplitterSeparatorStyle();
    }

    // ---- content controls ----
    /// <summary>Holds parsed children (IParserAccessor of Control) and renders them.</summary>
    public class ContentControl : Control { }
    public class PanelContent : ContentControl { }
    public class PopupControlContentControl : ContentControl { }
    public class SplitterContentControl : ContentControl { }

    /// <summary>Content controls of a control or of an item; each added one becomes a child of the host control
    /// (at once, or when the item reaches its control).</summary>
    public class ContentControlCollection : Collection<ContentControl>
    {
        Control host;
        public ContentControlCollection() { }
        public ContentControlCollection(Control host) { this.host = host; }
        internal void SetHost(Control newHost)
        {
            host = newHost;
            foreach (var c in this) if (c.Parent != host) host.Controls.Add(c);
        }
        protected override void InsertItem(int index, ContentControl item)
        {
            base.InsertItem(index, item);
            if (host != null && item.Parent != host) host.Controls.Add(item);
        }
        internal void RenderAll(HtmlTextWriter w) { foreach (var c in this) c.RenderControl(w); }
    }
    public class PanelCollection : ContentControlCollection
    {
        public PanelCollection(Control host) : base(host) { }
    }

    // ---- panels ----
    public class ASPxPanelContainerBase : ASPxWebControl
    {
        PanelCollection panels;
        public PanelCollection PanelCollection => panels ?? (panels = new PanelCollection(this));
    }

    public class ASPxPanel : ASPxPanelContainerBase
    {
        /// <summary>
        /// In this stub DefaultButton is only stored and nothing is rendered for it, whereas the
        /// DevExpress panel uses it to click that button when Enter is pressed inside the panel.
        /// </summary>
        public string DefaultButton { get; set; } = "";
    }

    public class CallbackPanelClientSideEvents : ClientSideEvents { }

    /// <summary>Panel whose client callback raises Callback(e.Parameter) and answers with the re-rendered panel.</summary>
    public class ASPxCallbackPanel : ASPxPanel
    {
        public CallbackPanelClientSideEvents ClientSideEvents => (CallbackPanelClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new CallbackPanelClientSideEvents();
        public event CallbackEventHandlerBase Callback;
        protected override string RaiseCallback(string parameter)
        {
            Callback?.Invoke(this, new CallbackEventArgsBase(parameter));
            return RenderToString();
        }
    }

    // ---- popup ----
    public class PopupControlClientSideEvents : ClientSideEvents
    {
        public string PopUp { get => GetEventHandler("PopUp"); set => SetEventHandler("PopUp", value); }
        public string Shown { get => GetEventHandler("Shown"); set => SetEventHandler("Shown", value); }
    }

    /// <summary>Popup window: rendered in place (hidden unless ShowOnPageLoad) with header, content and footer.</summary>
    public class ASPxPopupControlBase : ASPxWebControl
    {
        ContentControlCollection contents;
        public ContentControlCollection ContentCollection => contents ?? (contents = new ContentControlCollection(this));
        public string HeaderText { get; set; } = "";
        public string FooterText { get; set; } = "";
        public bool ShowOnPageLoad { get => (bool?)ViewState["ShowOnPageLoad"] ?? false; set => ViewState["ShowOnPageLoad"] = value; }
        public bool ShowHeader { get; set; } = true;
        public bool ShowFooter { get; set; }
        /// <summary>
        /// Modal, AllowDragging, CloseOnEscape, CloseAction, PopupAnimationType and the two
        /// alignment settings are never read by this stub's rendering, so no overlay, dragging,
        /// escape closing, animation or positioning happens, unlike the DevExpress popup, which
        /// applies them in the browser.
        /// </summary>
        public bool Modal { get; set; }
        public bool AllowDragging { get; set; }
        public bool CloseOnEscape { get; set; }
        public bool EnableHierarchyRecreation { get; set; }
        public CloseAction CloseAction { get; set; }
        public AnimationType PopupAnimationType { get; set; }
        public PopupHorizontalAlign PopupHorizontalAlign { get; set; }
        public PopupVerticalAlign PopupVerticalAlign { get; set; }
        public string PopupElementCssSelector { get; set; } = "";
        public string ContentUrl { get; set; } = "";
        public ITemplate HeaderTemplate { get; set; }
        public ITemplate FooterTemplate { get; set; }
        Control header, footer;

        protected override void OnInit(EventArgs e)
        {
            base.OnInit(e);
            if (HeaderTemplate != null) { header = new Control(); HeaderTemplate.InstantiateIn(header); Controls.AddAt(0, header); }
            if (FooterTemplate != null) { footer = new Control(); FooterTemplate.InstantiateIn(footer); Controls.Add(footer); }
        }
        protected override void AddAttributesToRender(HtmlTextWriter w)
        {
            base.AddAttributesToRender(w);
            // This stub hides the popup with an inline display:none where it stands in the page,
            // and with ShowOnPageLoad it renders as an ordinary visible block in normal flow, not
            // as the floating window the DevExpress popup shows.
            if (!ShowOnPageLoad && ClientVisible) w.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
        }
        protected override void RenderContents(HtmlTextWriter w)
        {
            if (header != null) header.RenderControl(w);
            else if (ShowHeader && HeaderText.Length > 0) { w.RenderBeginTag(HtmlTextWriterTag.H5); w.WriteEncodedText(HeaderText); w.RenderEndTag(); }
            if (ContentUrl.Length > 0)
            {
                w.AddAttribute(HtmlTextWriterAttribute.Src, ResolveClientUrl(ContentUrl));
                w.RenderBeginTag(HtmlTextWriterTag.Iframe); w.RenderEndTag();
            }
            foreach (Control c in Controls) if (c != header && c != footer) c.RenderControl(w);
            if (footer != null && ShowFooter) footer.RenderControl(w);
            else if (ShowFooter && FooterText.Length > 0) { w.RenderBeginTag(HtmlTextWriterTag.Div); w.WriteEncodedText(FooterText); w.RenderEndTag(); }
        }
    }

    public class ASPxPopupControl : ASPxPopupControlBase
    {
        public PopupControlClientSideEvents ClientSideEvents => (PopupControlClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new PopupControlClientSideEvents();
        public PopupWindowContentStyle ContentStyle { get; } = new PopupWindowContentStyle();
    }

    // ---- form layout ----
    /// <summary>Layout items and groups (not controls): their content controls are children of the layout control.</summary>
    public abstract class LayoutItemBase
    {
        public string Caption { get; set; } = "";
        public string Name { get; set; } = "";
        public bool Visible { get; set; } = true;
        public bool ClientVisible { get; set; } = true;
        /// <summary>
        /// HorizontalAlign is stored only; Render never reads it, so it does not align the item as
        /// it does in DevExpress.
        /// </summary>
        public FormLayoutHorizontalAlign HorizontalAlign { get; set; }
        internal Control Host { get; private set; }
        internal virtual void Attach(Control host) => Host = host;
        internal abstract void Render(HtmlTextWriter w, ASPxFormLayout layout);
        internal virtual IEnumerable<LayoutItemBase> Descendants() { yield return this; }
    }

    public class LayoutItemCollection : Collection<LayoutItemBase>
    {
        readonly LayoutGroup ownerGroup; readonly ASPxFormLayout ownerLayout;
        public LayoutItemCollection() { }
        internal LayoutItemCollection(LayoutGroup group) { ownerGroup = group; }
        internal LayoutItemCollection(ASPxFormLayout layout) { ownerLayout = layout; }
        Control Host => (Control)ownerLayout ?? ownerGroup?.Host;
        protected override void InsertItem(int index, LayoutItemBase item)
        {
            base.InsertItem(index, item);
            if (Host != null) item.Attach(Host);
        }
        public LayoutItemBase FindByName(string name) => this.SelectMany(i => i.Descendants()).FirstOrDefault(i => i.Name == name);
    }

    public class LayoutItem : LayoutItemBase
    {
        ContentControlCollection contents;
        public ContentControlCollection ContentCollection => contents ?? (contents = new ContentControlCollection());
        public string FieldName { get; set; } = "";
        public DefaultBoolean ShowCaption { get; set; } = DefaultBoolean.Default;
        public bool BeginRow { get; set; }
        internal override void Attach(Control host) { base.Attach(host); ContentCollection.SetHost(host); }
        /// <summary>The controls placed in the item.</summary>
        public ControlCollection Controls => ContentCollection.Count > 0 ? ContentCollection[0].Controls : new ContentControl().Controls;
        /// <summary>The first control placed in the item (the item's editor).</summary>
        public Control GetNestedControl() =>
            ContentCollection.SelectMany(c => c.Controls.Cast<Control>()).FirstOrDefault(c => !(c is LiteralControl));
        internal override void Render(HtmlTextWriter w, ASPxFormLayout layout)
        {
            if (!Visible) return;
            if (!ClientVisible) w.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
            w.RenderBeginTag(HtmlTextWriterTag.Div);
            if (ShowCaption != DefaultBoolean.False && Caption.Length > 0)
            {
                w.RenderBeginTag(HtmlTextWriterTag.Label);
                w.WriteEncodedText(Caption + (layout.ShowItemCaptionColon ? ":" : ""));
                w.RenderEndTag();
            }
            ContentCollection.RenderAll(w);
            w.RenderEndTag();
        }
    }

    public class LayoutGroup : LayoutItemBase
    {
        LayoutItemCollection items;
        public LayoutItemCollection Items => items ?? (items = CreateItems());
        protected virtual LayoutItemCollection CreateItems() => new LayoutItemCollection(this);
        internal override void Attach(Control host) { base.Attach(host); foreach (var i in Items) i.Attach(host); }
        internal override IEnumerable<LayoutItemBase> Descendants() => new[] { this }.Concat(Items.SelectMany(i => i.Descendants()));
        internal override void Render(HtmlTextWriter w, ASPxFormLayout layout)
        {
            if (!Visible) return;
            if (!ClientVisible) w.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
            w.RenderBeginTag(HtmlTextWriterTag.Fieldset);
            if (Caption.Length > 0) { w.RenderBeginTag(HtmlTextWriterTag.Legend); w.WriteEncodedText(Caption); w.RenderEndTag(); }
            foreach (var i in Items) i.Render(w, layout);
            w.RenderEndTag();
        }
    }

    public class LayoutItemDataBoundEventArgs : EventArgs
    {
        public LayoutItemDataBoundEventArgs(LayoutItem item, object value) { LayoutItem = item; NestedControlValue = value; }
        public LayoutItem LayoutItem { get; }
        public object NestedControlValue { get; }
    }
    public delegate void LayoutItemDataBoundEventHandler(object sender, LayoutItemDataBoundEventArgs e);

    /// <summary>
    /// AdaptivityMode is stored only and does not change the stub's output, which never adapts the
    /// layout to the browser width as the DevExpress form layout does.
    /// </summary>
    public class FormLayoutAdaptivitySettings { public FormLayoutAdaptivityMode AdaptivityMode { get; set; } }

    /// <summary>Form layout: renders its groups and items; bound to a data source it takes the first row as DataItem
    /// (for Eval in its items), puts each item's FieldName value into the item's editor and raises LayoutItemDataBound.</summary>
    public class ASPxFormLayout : ASPxDataWebControlBase, IDataItemContainer, INamingContainer
    {
        LayoutItemCollection items;
        public LayoutItemCollection Items => items ?? (items = CreateItems());
        protected virtual LayoutItemCollection CreateItems() => new LayoutItemCollection(this);
        public bool ShowItemCaptionColon { get; set; } = true;
        public FormLayoutAdaptivitySettings SettingsAdaptivity { get; } = new FormLayoutAdaptivitySettings();
        public object DataItem { get; private set; }
        public event LayoutItemDataBoundEventHandler LayoutItemDataBound;
        int IDataItemContainer.DataItemIndex => 0;
        int IDataItemContainer.DisplayIndex => 0;

        public LayoutItemBase FindItemOrGroupByName(string name) => Items.FindByName(name);

        protected override void PerformDataBinding(IEnumerable data)
        {
            DataItem = data?.Cast<object>().FirstOrDefault();
        }
        protected override void OnDataBound(EventArgs e)
        {
            if (DataItem != null)
                foreach (var item in Items.SelectMany(i => i.Descendants()).OfType<LayoutItem>().Where(i => i.FieldName.Length > 0))
                {
                    var value = DxData.GetValue(DataItem, item.FieldName);
                    if (value is DBNull) value = null;
                    if (item.GetNestedControl() is ASPxEditBase editor) editor.Value = value;
                    LayoutItemDataBound?.Invoke(this, new LayoutItemDataBoundEventArgs(item, value));
                }
            base.OnDataBound(e);
        }
        protected override void RenderContents(HtmlTextWriter w) { foreach (var i in Items) i.Render(w, this); }
    }

    // ---- splitter ----
    public class SplitterClientSideEvents : ClientSideEvents
    {
        public string PaneResized { get => GetEventHandler("PaneResized"); set => SetEventHandler("PaneResized", value); }
    }

    /// <summary>A pane: its content controls, nested panes, or an iframe (named ContentUrlIFrameName) showing ContentUrl.</summary>
    public class SplitterPane
    {
        ContentControlCollection contents;
        SplitterPaneCollection panes;
        public ContentControlCollection ContentCollection => contents ?? (contents = new ContentControlCollection());
        public SplitterPaneCollection Panes => panes ?? (panes = new SplitterPaneCollection());
        public string Name { get; set; } = "";
        public string ContentUrl { get; set; } = "";
        public string ContentUrlIFrameName { get; set; } = "";
        /// <summary>
        /// AutoHeight, ScrollBars and PaneStyle are not used by Render in this stub, so a pane gets
        /// no sizing, scrolling or styling from them, unlike a DevExpress splitter pane.
        /// </summary>
        public bool AutoHeight { get; set; }
        public ScrollBars ScrollBars { get; set; }
        public bool Visible { get; set; } = true;
        public SplitterPaneStyle PaneStyle { get; } = new SplitterPaneStyle();
        public SplitterSeparators Separator { get; } = new SplitterSeparators();
        internal void Attach(Control host) { ContentCollection.SetHost(host); foreach (var p in Panes) p.Attach(host); }
        internal void Render(HtmlTextWriter w, Control owner)
        {
            if (!Visible) return;
            if (Name.Length > 0) w.AddAttribute("data-pane", Name);
            w.RenderBeginTag(HtmlTextWriterTag.Div);
            if (ContentUrlIFrameName.Length > 0 || ContentUrl.Length > 0)
            {
                if (ContentUrlIFrameName.Length > 0) w.AddAttribute(HtmlTextWriterAttribute.Name, ContentUrlIFrameName);
                w.AddAttribute(HtmlTextWriterAttribute.Src, ContentUrl.Length > 0 ? owner.ResolveClientUrl(ContentUrl) : "about:blank");
                w.RenderBeginTag(HtmlTextWriterTag.Iframe); w.RenderEndTag();
            }
            ContentCollection.RenderAll(w);
            foreach (var p in Panes) p.Render(w, owner);
            w.RenderEndTag();
        }
    }
    public class SplitterPaneCollection : Collection<SplitterPane>
    {
        Control host;
        internal void SetHost(Control h) { host = h; foreach (var p in this) p.Attach(h); }
        protected override void InsertItem(int index, SplitterPane item) { base.InsertItem(index, item); if (host != null) item.Attach(host); }
    }

    public class ASPxSplitter : ASPxWebControl
    {
        SplitterPaneCollection panes;
        public SplitterPaneCollection Panes { get { if (panes == null) { panes = new SplitterPaneCollection(); panes.SetHost(this); } return panes; } }
        /// <summary>
        /// Orientation, AllowResize, FullscreenMode and SeparatorVisible do not affect this stub's
        /// output, where panes are only nested divs written in order, whereas the DevExpress
        /// splitter lays out, separates and resizes its panes according to them.
        /// </summary>
        public Orientation Orientation { get; set; }
        public bool AllowResize { get; set; } = true;
        public bool FullscreenMode { get; set; }
        public bool SeparatorVisible { get; set; } = true;
        public bool EnableHierarchyRecreation { get; set; }
        public SplitterStyles Styles { get; } = new SplitterStyles();
        public SplitterClientSideEvents ClientSideEvents => (SplitterClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new SplitterClientSideEvents();
        protected override void RenderContents(HtmlTextWriter w) { foreach (var p in Panes) p.Render(w, this); }
    }
}
