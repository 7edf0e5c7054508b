// Stand-in for DevExpress (commercial, not served): menu / tree view / site map items and controls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;

namespace DevExpress.Web
{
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
        public string ToolTip { get; set; } = "";
        public bool Visible { get; set; } = true;
        public bool ClientVisible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public bool BeginGroup { get; set; }
        public MenuItemImageProperties Image { get; } = new MenuItemImageProperties();
        public ITemplate Template { get; set; }
        public object DataItem { get; set; }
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
        public MenuItem FindByText(string text) => DxItems.Find(this, i => i.Text == text, i => i.HasItems ? i.Items : null);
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
}
