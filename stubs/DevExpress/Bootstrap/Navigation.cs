// Stand-in for DevExpress (commercial, not served): Bootstrap menu, tree view and accordion (derived from the ASPx
// menu / tree view / nav bar; CSS settings stored).
using System;
using System.Web.UI;
using DevExpress.Web;

namespace DevExpress.Web.Bootstrap
{
    // ---- menu ----
    public class BootstrapMenuCssClasses
    {
        public string Control { get; set; } = "";
        public string Menu { get; set; } = "";
        public string MenuItem { get; set; } = "";
        public string SubMenuItem { get; set; } = "";
    }
    public class BootstrapMenuBootstrapSpecificSettings { public bool NavbarMode { get; set; } }
    public class BootstrapMenuItemEventArgs : MenuItemEventArgs
    {
        public BootstrapMenuItemEventArgs(MenuItem item) : base(item) { }
    }
    public delegate void BootstrapMenuItemEventHandler(object sender, BootstrapMenuItemEventArgs e);

    public class BootstrapMenu : ASPxMenu
    {
        public BootstrapMenuCssClasses CssClasses { get; } = new BootstrapMenuCssClasses();
        public BootstrapMenuBootstrapSpecificSettings SettingsBootstrap { get; } = new BootstrapMenuBootstrapSpecificSettings();
        public new event BootstrapMenuItemEventHandler ItemClick;
        public new event BootstrapMenuItemEventHandler ItemDataBound;
        protected override void RaiseItemClick(MenuItem item) { base.RaiseItemClick(item); ItemClick?.Invoke(this, new BootstrapMenuItemEventArgs(item)); }
        protected override void RaiseItemDataBound(MenuItem item) { base.RaiseItemDataBound(item); ItemDataBound?.Invoke(this, new BootstrapMenuItemEventArgs(item)); }
        protected override bool HasItemClick => base.HasItemClick || ItemClick != null;
    }

    // ---- tree view ----
    public class BootstrapTreeViewCssClasses
    {
        public string Control { get; set; } = "";
        public string Node { get; set; } = "";
        public string NodeList { get; set; } = "";
    }
    public class BootstrapTreeViewNode : TreeViewNode
    {
        public new BootstrapTreeViewNodeCollection Nodes => (BootstrapTreeViewNodeCollection)base.Nodes;
        protected override TreeViewNodeCollection CreateNodes() => new BootstrapTreeViewNodeCollection();
    }
    public class BootstrapTreeViewNodeCollection : TreeViewNodeCollection
    {
        public new BootstrapTreeViewNode this[int index] => (BootstrapTreeViewNode)base[index];
    }
    public class BootstrapTreeViewNodeEventArgs : EventArgs
    {
        /// <summary>
        /// Nothing sets Node in this stub, so it is always null. The library's event args carry the
        /// node the event is about.
        /// </summary>
        public BootstrapTreeViewNode Node { get; }
    }
    public class BootstrapTreeViewVirtualModeCreateChildrenEventArgs : TreeViewVirtualModeCreateChildrenEventArgs
    {
        public BootstrapTreeViewVirtualModeCreateChildrenEventArgs(string nodeName) : base(nodeName) { }
    }
    public class BootstrapTreeView : ASPxTreeView
    {
        public BootstrapTreeViewCssClasses CssClasses { get; } = new BootstrapTreeViewCssClasses();
        public new BootstrapTreeViewNodeCollection Nodes => (BootstrapTreeViewNodeCollection)base.Nodes;
        protected override TreeViewNodeCollection CreateNodes() => new BootstrapTreeViewNodeCollection();
        protected override TreeViewNode CreateNode() => new BootstrapTreeViewNode();
        public new BootstrapTreeViewNode SelectedNode { get => base.SelectedNode as BootstrapTreeViewNode; set => base.SelectedNode = value; }
    }

    // ---- accordion (nav bar) ----
    public class BootstrapAccordionCssClasses
    {
        public string Control { get; set; } = "";
        public string GroupContent { get; set; } = "";
        public string GroupHeader { get; set; } = "";
        public string Item { get; set; } = "";
    }
    public class BootstrapAccordionItem : NavBarItem
    {
        public string IconCssClass { get; set; } = "";
    }
    public class BootstrapAccordionItemCollection : Collection<BootstrapAccordionItem> { }
    public class BootstrapAccordionGroup
    {
        public string Text { get; set; } = "";
        public string Name { get; set; } = "";
        public bool Visible { get; set; } = true;
        public BootstrapAccordionItemCollection Items { get; } = new BootstrapAccordionItemCollection();
    }
    public class BootstrapAccordionGroupCollection : Collection<BootstrapAccordionGroup> { }
    public class BootstrapAccordionItemEventArgs : NavBarItemEventArgs
    {
    }

    /// <summary>Accordion: groups with a header and their items as links.</summary>
    public class BootstrapAccordion : ASPxWebControl
    {
        public BootstrapAccordionGroupCollection Groups { get; } = new BootstrapAccordionGroupCollection();
        public ITemplate GroupHeaderTemplate { get; set; }
        public bool AllowSelectItem { get; set; }
        public BootstrapAccordionCssClasses CssClasses { get; } = new BootstrapAccordionCssClasses();
        public NavBarClientSideEvents ClientSideEvents => (NavBarClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new NavBarClientSideEvents();
        /// <summary>
        /// This stub renders each visible group as a plain div with an h6 header and a list of
        /// links. GroupHeaderTemplate, AllowSelectItem, CssClasses and item icons are not applied
        /// here, unlike the library's accordion, which uses them when it renders.
        /// </summary>
        protected override void RenderContents(HtmlTextWriter w)
        {
            for (int g = 0; g < Groups.Count; g++)
            {
                var group = Groups[g];
                if (!group.Visible) continue;
                w.RenderBeginTag(HtmlTextWriterTag.Div);
                w.RenderBeginTag(HtmlTextWriterTag.H6); w.WriteEncodedText(group.Text); w.RenderEndTag();
                w.RenderBeginTag(HtmlTextWriterTag.Ul);
                for (int i = 0; i < group.Items.Count; i++)
                {
                    var item = group.Items[i];
                    if (!item.Visible) continue;
                    w.RenderBeginTag(HtmlTextWriterTag.Li);
                    DxLinks.Render(w, this, item.Text, item.NavigateUrl, item.Target, null);
                    w.RenderEndTag();
                }
                w.RenderEndTag();
                w.RenderEndTag();
            }
        }
    }
}
