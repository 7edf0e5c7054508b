// Stand-in for DevExpress (commercial, not served): grid toolbars (GridToolbarItem, GridViewToolbar*).
using System.Linq;

namespace DevExpress.Web
{
    public class GridToolbarItem : MenuItem
    {
        public GridToolbarItem() { }
        public GridToolbarItem(string text, string name) : base(text, name) { }
        public string CssClass { get; set; } = "";
        public string IconCssClass { get; set; } = "";
        public GridToolbarItemDisplayMode DisplayMode { get; set; }
        /// <summary>The command number (GridViewToolbarCommand / BootstrapGridViewToolbarCommand share their numbers).</summary>
        internal int CommandValue;
    }

    public class GridViewToolbarItem : GridToolbarItem
    {
        GridViewToolbarItemCollection items;
        public GridViewToolbarItem() { }
        public GridViewToolbarItem(string text, string name) : base(text, name) { }
        public GridViewToolbarCommand Command { get => (GridViewToolbarCommand)CommandValue; set => CommandValue = (int)value; }
        public new GridViewToolbarItemCollection Items => items ?? (items = CreateItems());
        protected virtual GridViewToolbarItemCollection CreateItems() => new GridViewToolbarItemCollection();
        internal bool HasChildItems => items != null && items.Count > 0;
    }

    public class GridViewToolbarItemCollection : Collection<GridViewToolbarItem>
    {
        public GridViewToolbarItem FindByName(string name) => Find(this, name);
        internal static GridViewToolbarItem Find(System.Collections.Generic.IEnumerable<GridViewToolbarItem> items, string name)
        {
            foreach (var i in items)
            {
                if (i.Name == name) return i;
                if (i.HasChildItems && Find(i.Items, name) is GridViewToolbarItem c) return c;
            }
            return null;
        }
    }

    public class GridToolbarAdaptivitySettings
    {
        public bool EnableCollapseRootItemsToIcons { get; set; }
    }

    public class GridViewToolbar
    {
        GridViewToolbarItemCollection items;
        public string Name { get; set; } = "";
        public string CssClass { get; set; } = "";
        public bool Visible { get; set; } = true;
        public bool ShowInsidePanel { get; set; }
        public GridToolbarPosition Position { get; set; }
        public GridToolbarAdaptivitySettings SettingsAdaptivity { get; } = new GridToolbarAdaptivitySettings();
        public GridViewToolbarItemCollection Items => items ?? (items = CreateItems());
        protected virtual GridViewToolbarItemCollection CreateItems() => new GridViewToolbarItemCollection();
    }

    public class GridViewToolbarCollection : Collection<GridViewToolbar>
    {
        /// <summary>Finds an item by name in every toolbar.</summary>
        internal GridViewToolbarItem FindItem(string name) =>
            this.Select(t => GridViewToolbarItemCollection.Find(t.Items, name)).FirstOrDefault(i => i != null);
    }
}
