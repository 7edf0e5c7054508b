// Stand-in for DevExpress (commercial, not served): menu / tree view / site map items and controls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;

namespace DevExpress.Web
{
    /// <summary>
    /// Imitates DevExpress menu items and the menu control. Items, whether added in code or read
    /// from a hierarchical data source by DataBind, render as nested lists of links. An item
    /// without a URL becomes a postback link, and RaisePostBackEvent walks its colon-separated
    /// index path back to the item before raising ItemClick.
    /// </summary>
    public class MenuItemImageProperties : ImageProperties { }

    /// <summary>A menu item (also the base of grid toolbar items): rendered as a link to NavigateUrl.</summary>
    public class MenuItem
    {
        public MenuItem() { }
        public MenuItem(string text, string name = null, string imageUrl = null, string navigateUrl = null, string target = null)
        { Text = text; Name = name ?? ""; NavigateUrl = navigateUrl ?? ""; Target = target ?? ""; Image.Url = imageUrl ?? ""; }
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public string NavigateUrl { get; set; } = "";
        public string Target { get; set; } = "";
        /// <summary>
        /// Never written out by this stub's rendering, so no tooltip appears, unlike DevExpress,
        /// which shows the item's ToolTip on hover.
        /// </summary>
        public string ToolTip { get; set; } = "";
        public bool Visible { get; set; } = true;
        public bool ClientVisible { get; set; } = true;
        /// <summary>
        /// Not read by this stub's rendering or postback handling, so a disabled item still renders
        /// as a working link and can raise ItemClick, unlike DevExpress, where a disabled item
        /// cannot be clicked.
        /// </summary>
        public bool Enabled { get; set; } = true;
        public bool BeginGroup { get; set; }
        public MenuItemImageProperties Image { get; } = new MenuItemImageProperties();
        public ITemplate Template { get; set; }
        public Style ItemStyle { get; } = new Style();
        public MenuItem Parent { get; internal set; }
        public int Index => Parent != null ? Parent.Items.IndexOf(this) : -1;
        MenuItemCollection items;
        public MenuItemCollection Items => items ?? (items = new MenuItemCollection(this));
        internal bool HasItems => items != null && items.Count > 0;
    }

    public class MenuItemCollection : Collection<MenuItem>
    {
        readonly MenuItem owner;
        public MenuItemCollection() { }
        public MenuItemCollection(MenuItem owner) { this.owner = owner; }
        public MenuItem Add(string text, string name = null, string imageUrl = null, string navigateUrl = null, string target = null)
        { var i = new MenuItem(text, name, imageUrl, navigateUrl, target); Add(i); return i; }
        public MenuItem FindByName(string name) => DxItems.Find(this, i => i.Name == name, i => i.HasItems ? i.Items : null);
        protected override void InsertItem(int index, MenuItem item) { item.Parent = owner; base.InsertItem(index, item); }
    }

    internal static class DxItems
    {
        /// <summary>Depth-first search through an item tree.</summary>
        internal static T Find<T>(IEnumerable<T> items, Func<T, bool> match, Func<T, IEnumerable<T>> children) where T : class
        {
            foreach (var i in items)
            {
                if (match(i)) return i;
                var sub = children(i);
                var found = sub == null ? null : Find(sub, match, children);
                if (found != null) return found;
            }
            return null;
        }
    }

    public class MenuItemEventArgs : EventArgs
    {
        public MenuItemEventArgs(MenuItem item) { Item = item; }
        public MenuItem Item { get; }
    }
    public delegate void MenuItemEventHandler(object source, MenuItemEventArgs e);

    public class MenuClientSideEvents : ClientSideEvents
    {
        public string ItemClick { get => GetEventHandler("ItemClick"); set => SetEventHandler("ItemClick", value); }
    }

    /// <summary>Template container of a menu item (Eval reads the MenuItem itself: Text, NavigateUrl, Name...).</summary>
    public class MenuItemTemplateContainer : Control, IDataItemContainer
    {
        public MenuItemTemplateContainer(MenuItem item) { Item = item; }
        public MenuItem Item { get; }
        public object DataItem => Item;
        int IDataItemContainer.DataItemIndex => Item.Index;
        int IDataItemContainer.DisplayIndex => Item.Index;
    }

    /// <summary>Reading hierarchical data (XmlDataSource, SiteMapDataSource) into items.</summary>
    internal static class DxHierarchy
    {
        internal static IHierarchicalEnumerable Select(Control owner, object dataSource, string dataSourceID)
        {
            var ds = !string.IsNullOrEmpty(dataSourceID) ? FindControl(owner, dataSourceID) as IHierarchicalDataSource : dataSource as IHierarchicalDataSource;
            return ds?.GetHierarchicalView("").Select();
        }
        static Control FindControl(Control owner, string id)
        {
            for (var c = owner.NamingContainer; c != null; c = c.NamingContainer)
                if (c.FindControl(id) is Control found) return found;
            return owner.Page?.FindControl(id);
        }
        /// <summary>A field of a hierarchy node: the named field, else the usual ones (Text / Title, NavigateUrl / Url, Name / Key).</summary>
        internal static string Get(object node, string field, params string[] defaults)
        {
            var data = node is IHierarchyData h ? h.Item : node;
            foreach (var f in string.IsNullOrEmpty(field) ? defaults : new[] { field })
            {
                object v = null;
                try { v = DataBinder.GetPropertyValue(data, f); } catch (HttpException) { }
                if (v == null && !ReferenceEquals(data, node)) try { v = DataBinder.GetPropertyValue(node, f); } catch (HttpException) { }
                if (v == null && data is System.Xml.XmlElement x && x.HasAttribute(f)) v = x.GetAttribute(f);
                if (v != null) return v.ToString();
            }
            return "";
        }
    }

    /// <summary>Menu: items (or items bound from a hierarchical data source) rendered as nested lists of links.
    /// An item without NavigateUrl posts back its index path and raises ItemClick.</summary>
    public class ASPxMenuBase : ASPxDataWebControlBase, IPostBackEventHandler
    {
        MenuItemCollection items;
        public MenuItemCollection Items => items ?? (items = new MenuItemCollection());
        public string TextField { get; set; } = "";
        public string NavigateUrlField { get; set; } = "";
        public string NameField { get; set; } = "";
        public string IconCssClassField { get; set; } = "";
        public string Target { get; set; } = "";
        public bool AllowSelectItem { get; set; }
        public bool ItemAutoWidth { get; set; }
        public DefaultBoolean ShowPopOutImages { get; set; } = DefaultBoolean.Default;
        public Orientation Orientation { get; set; }
        public ITemplate ItemTextTemplate { get; set; }
        public ITemplate SubMenuTemplate { get; set; }
        public MenuItem SelectedItem { get; set; }
        public MenuClientSideEvents ClientSideEvents => (MenuClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new MenuClientSideEvents();
        public event MenuItemEventHandler ItemClick;
        public event MenuItemEventHandler ItemDataBound;
        protected override bool RebindOnEveryRequest => true;

        protected virtual void RaiseItemClick(MenuItem item) => ItemClick?.Invoke(this, new MenuItemEventArgs(item));
        protected virtual void RaiseItemDataBound(MenuItem item) => ItemDataBound?.Invoke(this, new MenuItemEventArgs(item));
        protected virtual bool HasItemClick => ItemClick != null;

        public override void DataBind()
        {
            OnDataBinding(EventArgs.Empty);
            RequiresDataBinding = false;
            var data = DxHierarchy.Select(this, DataSource, DataSourceID);
            if (data != null) { Items.Clear(); Fill(Items, data); }
            BuildTemplates();
            base.DataBind(false);
            OnDataBound(EventArgs.Empty);
        }

        // ItemTextTemplate for every item, SubMenuTemplate for every item without child items: one container each,
        // bound with the item as its data item (built when the menu is bound, or at PreRender for unbound items).
        readonly Dictionary<MenuItem, MenuItemTemplateContainer> textTemplates = new Dictionary<MenuItem, MenuItemTemplateContainer>();
        readonly Dictionary<MenuItem, MenuItemTemplateContainer> subMenus = new Dictionary<MenuItem, MenuItemTemplateContainer>();
        bool templatesBuilt;
        void BuildTemplates()
        {
            Controls.Clear(); textTemplates.Clear(); subMenus.Clear();
            AddTemplates(Items);
            templatesBuilt = true;
        }
        void AddTemplates(MenuItemCollection list)
        {
            foreach (var item in list)
            {
                if (ItemTextTemplate != null) textTemplates[item] = Instantiate(ItemTextTemplate, item);
                if (item.HasItems) AddTemplates(item.Items);
                else if (SubMenuTemplate != null) subMenus[item] = Instantiate(SubMenuTemplate, item);
            }
        }
        MenuItemTemplateContainer Instantiate(ITemplate template, MenuItem item)
        {
            var c = new MenuItemTemplateContainer(item);
            template.InstantiateIn(c);
            Controls.Add(c);
            return c;
        }
        protected override void OnPreRender(EventArgs e)
        {
            base.OnPreRender(e);
            if (templatesBuilt || (ItemTextTemplate == null && SubMenuTemplate == null)) return;
            BuildTemplates();
            foreach (Control c in Controls) c.DataBind();
        }
        void Fill(MenuItemCollection target, IHierarchicalEnumerable data)
        {
            foreach (var node in data)
            {
                var item = new MenuItem
                {
                    Text = DxHierarchy.Get(node, TextField, "Text", "Title"),
                    NavigateUrl = DxHierarchy.Get(node, NavigateUrlField, "NavigateUrl", "Url"),
                    Name = DxHierarchy.Get(node, NameField, "Name", "Key")
                };
                target.Add(item);
                if (node is IHierarchyData h && h.HasChildren) Fill(item.Items, h.GetChildren());
                RaiseItemDataBound(item);
            }
        }

        void IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
        {
            EnsureDataBound();
            MenuItem item = null;
            var list = Items;
            foreach (var part in (eventArgument ?? "").Split(':'))
            {
                if (!int.TryParse(part, out int i) || i < 0 || i >= list.Count) return;
                item = list[i];
                list = item.Items;
            }
            if (item == null) return;
            if (AllowSelectItem) SelectedItem = item;
            RaiseItemClick(item);
        }

        protected override void RenderContents(HtmlTextWriter w) => RenderItems(w, Items, "");
        void RenderItems(HtmlTextWriter w, MenuItemCollection list, string path)
        {
            w.RenderBeginTag(HtmlTextWriterTag.Ul);
            for (int i = 0; i < list.Count; i++)
            {
                var item = list[i];
                if (!item.Visible) continue;
                string p = path.Length == 0 ? i.ToString() : path + ":" + i;
                if (!item.ClientVisible) w.AddStyleAttribute(HtmlTextWriterStyle.Display, "none");
                w.RenderBeginTag(HtmlTextWriterTag.Li);
                textTemplates.TryGetValue(item, out var text);
                DxLinks.Render(w, this, item.Text, item.NavigateUrl, item.Target.Length > 0 ? item.Target : Target, HasItemClick ? p : null, text);
                if (item.HasItems) RenderItems(w, item.Items, p);
                else if (subMenus.TryGetValue(item, out var sub)) sub.RenderControl(w);
                w.RenderEndTag();
            }
            w.RenderEndTag();
        }
    }

    public class ASPxMenu : ASPxMenuBase { }

    internal static class DxLinks
    {
        /// <summary>&lt;a href=NavigateUrl target=..&gt; or, with a postback argument, a postback link.</summary>
        internal static void Render(HtmlTextWriter w, Control owner, string text, string url, string target, string postBackArgument, Control content = null)
        {
            if (!string.IsNullOrEmpty(url)) w.AddAttribute(HtmlTextWriterAttribute.Href, owner.ResolveClientUrl(url));
            else if (postBackArgument != null && owner.Page != null)
                w.AddAttribute(HtmlTextWriterAttribute.Href, owner.Page.ClientScript.GetPostBackClientHyperlink(owner, postBackArgument));
            if (!string.IsNullOrEmpty(target)) w.AddAttribute(HtmlTextWriterAttribute.Target, target);
            w.RenderBeginTag(HtmlTextWriterTag.A);
            if (content != null) content.RenderControl(w);
            else w.WriteEncodedText(text ?? "");
            w.RenderEndTag();
        }
    }
}
