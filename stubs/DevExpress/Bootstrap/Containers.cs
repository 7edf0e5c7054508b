// Stand-in for DevExpress (commercial, not served): Bootstrap containers (callback panel, popup, form layout with
// groups and items, page control). Each derives from its ASPx counterpart; CSS settings are stored.
using System;
using System.Web.UI;
using DevExpress.Web;

namespace DevExpress.Web.Bootstrap
{
    public class BootstrapCallbackPanelClientSideEvents : CallbackPanelClientSideEvents { }

    public class BootstrapCallbackPanel : ASPxCallbackPanel
    {
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
        public ContentControlCollection ContentCollection => PanelCollection;
        public new BootstrapCallbackPanelClientSideEvents ClientSideEvents => (BootstrapCallbackPanelClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new BootstrapCallbackPanelClientSideEvents();
    }

    public class BootstrapPopupControl : ASPxPopupControl
    {
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
    }

    // ---- form layout ----
    public class BootstrapFormLayoutCssClasses
    {
        public string Control { get; set; } = "";
        public string Item { get; set; } = "";
        public string ItemCaption { get; set; } = "";
        public string ItemControl { get; set; } = "";
        public string ItemHelpText { get; set; } = "";
    }
    public class BootstrapLayoutItemCaptionSettings
    {
        public FormLayoutHorizontalAlign HorizontalAlign { get; set; }
        public BootstrapLayoutItemCaptionPosition Position { get; set; }
    }
    public class BootstrapLayoutGroupItemSettings
    {
        public FormLayoutHorizontalAlign HorizontalAlign { get; set; }
    }

    public class BootstrapLayoutItemCollection : LayoutItemCollection
    {
        internal BootstrapLayoutItemCollection(LayoutGroup group) : base(group) { }
        internal BootstrapLayoutItemCollection(ASPxFormLayout layout) : base(layout) { }
    }

    public class BootstrapLayoutItem : LayoutItem
    {
        public int ColSpanMd { get; set; }
        public int ColSpanSm { get; set; }
        public BootstrapLayoutItemCaptionSettings CaptionSettings { get; } = new BootstrapLayoutItemCaptionSettings();
    }

    public class BootstrapLayoutGroup : LayoutGroup
    {
        public int ColSpanMd { get; set; }
        public int ColSpanSm { get; set; }
        public BootstrapLayoutGroupDecoration Decoration { get; set; }
        public BootstrapControlCssClasses CssClasses { get; } = new BootstrapControlCssClasses();
        public BootstrapLayoutItemCaptionSettings SettingsItemCaptions { get; } = new BootstrapLayoutItemCaptionSettings();
        public new BootstrapLayoutItemCollection Items => (BootstrapLayoutItemCollection)base.Items;
        protected override LayoutItemCollection CreateItems() => new BootstrapLayoutItemCollection(this);
    }

    /// <summary>Event args of the BootstrapLayoutItemDataBound expando handler (design_edit).</summary>
    public class BootstrapLayoutItemDataBindingEventArgs : EventArgs
    {
    }

    public class BootstrapFormLayout : ASPxFormLayout
    {
        public FormLayoutType LayoutType { get; set; }
        public BootstrapFormLayoutCssClasses CssClasses { get; } = new BootstrapFormLayoutCssClasses();
        public BootstrapLayoutItemCaptionSettings SettingsItemCaptions { get; } = new BootstrapLayoutItemCaptionSettings();
        public BootstrapLayoutGroupItemSettings SettingsItems { get; } = new BootstrapLayoutGroupItemSettings();
        public new BootstrapLayoutItemCollection Items => (BootstrapLayoutItemCollection)base.Items;
        protected override LayoutItemCollection CreateItems() => new BootstrapLayoutItemCollection(this);
    }

    // ---- page control ----
    public class BootstrapPageControlCssClasses
    {
        public string Tab { get; set; } = "";
    }
    public class BootstrapTabPage
    {
        ContentControlCollection contents;
        public ContentControlCollection ContentCollection => contents ?? (contents = new ContentControlCollection());
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public bool Visible { get; set; } = true;
    }
    public class BootstrapTabPageCollection : Collection<BootstrapTabPage>
    {
        readonly Control host;
        internal BootstrapTabPageCollection(Control host) { this.host = host; }
        protected override void InsertItem(int index, BootstrapTabPage item) { base.InsertItem(index, item); item.ContentCollection.SetHost(host); }
    }
    /// <summary>
    /// Carries no data in this stub, unlike DevExpress, whose cancel args name the tab that is
    /// about to become active.
    /// </summary>
    public class TabControlCancelEventArgs : System.ComponentModel.CancelEventArgs
    {
    }
    public delegate void TabControlCancelEventHandler(object source, TabControlCancelEventArgs e);

    /// <summary>Tab pages: every page is rendered (the inactive ones hidden); the tab headers are links that post back
    /// the page index (ActiveTabChanging, cancelable).</summary>
    public class BootstrapPageControl : ASPxWebControl, IPostBackEventHandler
    {
        BootstrapTabPageCollection pages;
        public BootstrapTabPageCollection TabPages => pages ?? (pages = new BootstrapTabPageCollection(this));
        public int ActiveTabIndex { get => (int?)ViewState["ActiveTabIndex"] ?? 0; set => ViewState["ActiveTabIndex"] = value; }
        public TabAlign TabAlign { get; set; }
        public BootstrapPageControlCssClasses CssClasses { get; } = new BootstrapPageControlCssClasses();
        public event TabControlCancelEventHandler ActiveTabChanging;

        void IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
        {
            if (!int.TryParse(eventArgument, out int i) || i < 0 || i >= TabPages.Count) return;
            var args = new TabControlCancelEventArgs();
            ActiveTabChanging?.Invoke(this, args);
            if (!args.Cancel) ActiveTabIndex = i;
        }
        /// <summary>
        /// CssClasses and TabAlign are stored but never read here. The stub renders bare ul, li, a
        /// and div elements, whereas DevExpress renders Bootstrap nav-tab markup with those classes
        /// and that alignment applied.
        /// </summary>
        protected override void RenderContents(HtmlTextWriter w)
        {
            w.RenderBeginTag(HtmlTextWriterTag.Ul);
            for (int i = 0; i < TabPages.Count; i++)
            {
                if (!TabPages[i].Visible) continue;
                w.RenderBeginTag(HtmlTextWriterTag.Li);
                if (Page != null) w.AddAttribute(HtmlTextWriterAttribute.Href, Page.ClientScript.GetPostBackClientHyperlink(this, i.ToString()));
                w.RenderBeginTag(HtmlTextWriterTag.A);
                w.WriteEncodedText(TabPages[i].Text);
                w.RenderEndTag();
                w.RenderEndTag();
            }
            w.RenderEndTag();
            for (int i = 0; i < TabPages.Count; i++)
            {
                if (!TabPages[i].Visible) continue;
                if (i != ActiveTabIndex) w.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
                w.RenderBeginTag(HtmlTextWriterTag.Div);
                TabPages[i].ContentCollection.RenderAll(w);
                w.RenderEndTag();
            }
        }
    }
}
