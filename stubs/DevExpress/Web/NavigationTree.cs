// Stand-in for DevExpress (commercial, not served): tree view, nav bar, site map control and site map data source.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using DevExpress.Utils;

namespace DevExpress.Web
{
    // ---- tree view ----
    public class TreeViewClientSideEvents : ClientSideEvents
    {
        public string NodeClick { get => GetEventHandler("NodeClick"); set => SetEventHandler("NodeClick", value); }
    }
    public class TreeViewSettingsLoadingPanel { public TreeViewLoadingPanelMode Mode { get; set; } }

    public class TreeViewNode
    {
        public TreeViewNode() { }
        /// <summary>
        /// The imageUrl argument is dropped in this stub, whereas the DevExpress node takes it as
        /// its image URL.
        /// </summary>
        public TreeViewNode(string text, string name = null, string imageUrl = null, string navigateUrl = null) { Text = text; Name = name ?? ""; NavigateUrl = navigateUrl ?? ""; }
        public string Text { get; set; } = "";
        public string Name { get; set; } = "";
        public string NavigateUrl { get; set; } = "";
        public string Target { get; set; } = "";
        public string CssClass { get; set; } = "";
        public string TextCssClass { get; set; } = "";
        public bool Expanded { get; set; }
        public bool Visible { get; set; } = true;
        TreeViewNodeCollection nodes;
        public TreeViewNodeCollection Nodes => nodes ?? (nodes = CreateNodes());
        protected virtual TreeViewNodeCollection CreateNodes() => new TreeViewNodeCollection();
        internal bool HasNodes => nodes != null && nodes.Count > 0;
    }
    public class TreeViewNodeCollection : Collection<TreeViewNode> { }

    public class TreeViewVirtualNode : TreeViewNode
    {
        public TreeViewVirtualNode(string name, string text) : base(text, name) { }
        /// <summary>
        /// IsLeaf is stored but never read when rendering here; DevExpress uses it to mark a
        /// virtual node that has no children, so that node gets no expand button.
        /// </summary>
        public bool IsLeaf { get; set; }
    }
    public class TreeViewVirtualModeCreateChildrenEventArgs : EventArgs
    {
        public TreeViewVirtualModeCreateChildrenEventArgs(string nodeName) { NodeName = nodeName; }
        /// <summary>Name of the node whose children are wanted; "" for the root.</summary>
        public string NodeName { get; }
        public List<TreeViewVirtualNode> Children { get; set; } = new List<TreeViewVirtualNode>();
    }
    public delegate void TreeViewVirtualModeCreateChildrenEventHandler(object source, TreeViewVirtualModeCreateChildrenEventArgs e);

    /// <summary>Tree view: nodes (or nodes bound from a hierarchical data source) rendered as nested lists of links.
    /// In virtual mode the root nodes come from VirtualModeCreateChildren; a client callback with a node's Name
    /// answers with that node's children (html = the &lt;ul&gt; of the children).</summary>
    public class ASPxTreeView : ASPxDataWebControlBase
    {
        TreeViewNodeCollection nodes;
        public TreeViewNodeCollection Nodes => nodes ?? (nodes = CreateNodes());
        protected virtual TreeViewNodeCollection CreateNodes() => new TreeViewNodeCollection();
        /// <summary>
        /// SelectedNode, AllowSelectNode, EnableClientSideAPI and SettingsLoadingPanel are only
        /// stored in this stub; its rendering never highlights a selected node or shows a loading
        /// panel as DevExpress does.
        /// </summary>
        public TreeViewNode SelectedNode { get; set; }
        public string Target { get; set; } = "";
        public string TextField { get; set; } = "";
        public string NavigateUrlField { get; set; } = "";
        public string NameField { get; set; } = "";
        public bool AllowSelectNode { get; set; }
        public bool EnableClientSideAPI { get; set; }
        public TreeViewSettingsLoadingPanel SettingsLoadingPanel { get; } = new TreeViewSettingsLoadingPanel();
        public TreeViewClientSideEvents ClientSideEvents => (TreeViewClientSideEvents)GetClientSideEvents();
        protected override ClientSideEventsBase CreateClientSideEvents() => new TreeViewClientSideEvents();
        public event TreeViewVirtualModeCreateChildrenEventHandler VirtualModeCreateChildren;
        protected override bool RebindOnEveryRequest => true;
        protected virtual TreeViewNode CreateNode() => new TreeViewNode();

        public override void DataBind()
        {
            OnDataBinding(EventArgs.Empty);
            RequiresDataBinding = false;
            var data = DxHierarchy.Select(this, DataSource, DataSourceID);
            if (data != null) { Nodes.Clear(); Fill(Nodes, data); }
            base.DataBind(false);
            OnDataBound(EventArgs.Empty);
        }
        void Fill(TreeViewNodeCollection target, IHierarchicalEnumerable data)
        {
            foreach (var n in data)
            {
                var node = CreateNode();
                node.Text = DxHierarchy.Get(n, TextField, "Text", "Title");
                node.NavigateUrl = DxHierarchy.Get(n, NavigateUrlField, "NavigateUrl", "Url");
                node.Name = DxHierarchy.Get(n, NameField, "Name", "Key");
                target.Add(node);
                if (n is IHierarchyData h && h.HasChildren) Fill(node.Nodes, h.GetChildren());
            }
        }

        List<TreeViewVirtualNode> VirtualChildren(string name)
        {
            var args = new TreeViewVirtualModeCreateChildrenEventArgs(name ?? "");
            VirtualModeCreateChildren(this, args);
            return args.Children ?? new List<TreeViewVirtualNode>();
        }
        protected override string RaiseCallback(string parameter)
        {
            if (VirtualModeCreateChildren == null) return RenderToString();
            var sw = new System.IO.StringWriter();
            using (var w = new HtmlTextWriter(sw)) RenderNodes(w, VirtualChildren(parameter));
            return sw.ToString();
        }
        protected override void RenderContents(HtmlTextWriter w)
        {
            if (VirtualModeCreateChildren != null && Nodes.Count == 0) RenderNodes(w, VirtualChildren(""));
            else RenderNodes(w, Nodes);
        }
        void RenderNodes(HtmlTextWriter w, IEnumerable<TreeViewNode> list)
        {
            w.RenderBeginTag(HtmlTextWriterTag.Ul);
            foreach (var n in list)
            {
                if (!n.Visible) continue;
                if (n.Name.Length > 0) w.AddAttribute("data-name", n.Name);
                if (n.CssClass.Length > 0) w.AddAttribute(HtmlTextWriterAttribute.Class, n.CssClass);
                w.RenderBeginTag(HtmlTextWriterTag.Li);
                DxLinks.Render(w, this, n.Text, n.NavigateUrl, n.Target.Length > 0 ? n.Target : Target, null);
                if (n.HasNodes) RenderNodes(w, n.Nodes);
                w.RenderEndTag();
            }
            w.RenderEndTag();
        }
    }

    // ---- nav bar ----
    public class NavBarClientSideEvents : ClientSideEvents
    {
        public string ItemClick { get => GetEventHandler("ItemClick"); set => SetEventHandler("ItemClick", value); }
    }
    public class NavBarItem
    {
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public string NavigateUrl { get; set; } = "";
        public string Target { get; set; } = "";
        public bool Visible { get; set; } = true;
        public bool Selected { get; set; }
    }
    public class NavBarItemEventArgs : EventArgs
    {
        /// <summary>
        /// Item has no setter and so stays null in this stub, unlike DevExpress, where it holds the
        /// item the event concerns.
        /// </summary>
        public NavBarItem Item { get; }
    }

    // ---- site map ----
    public class SiteMapColumn
    {
        public string CssClass { get; set; } = "";
        public Paddings Paddings { get; } = new Paddings();
    }
    public class SiteMapColumnCollection : Collection<SiteMapColumn> { }
    public class ColumnSeparatorStyle
    {
        public Paddings Paddings { get; } = new Paddings();
        public Unit Width { get; set; }
    }
    public class LevelProperties
    {
        public string CssClass { get; set; } = "";
        public Border BorderBottom { get; } = new Border();
        public Paddings ChildNodesPaddings { get; } = new Paddings();
        public Paddings NodePaddings { get; } = new Paddings();
        public Unit NodeSpacing { get; set; }
        public VerticalAlign VerticalAlign { get; set; }
    }

    /// <summary>Template container of a site map node (Eval reads the SiteMapNode).</summary>
    public class NodeTemplateContainer : Control, IDataItemContainer
    {
        public NodeTemplateContainer(SiteMapNode node, int index) { Node = node; ItemIndex = index; }
        public SiteMapNode Node { get; }
        public int ItemIndex { get; }
        public object DataItem => Node;
        int IDataItemContainer.DataItemIndex => ItemIndex;
        int IDataItemContainer.DisplayIndex => ItemIndex;
    }

    /// <summary>Site map data source (System.Web's SiteMapDataSource: SiteMapProvider, StartingNodeUrl).</summary>
    public class ASPxSiteMapDataSource : SiteMapDataSource { }

    /// <summary>Site map: the nodes of its data source, each (with its child nodes after it) through NodeTemplate
    /// (instantiated when bound) or as a link with its child nodes.</summary>
    public class ASPxSiteMapControl : ASPxDataWebControlBase
    {
        public ITemplate NodeTemplate { get; set; }
        /// <summary>
        /// Columns, DefaultLevelProperties, ColumnSeparatorStyle, Border and Paddings are kept but
        /// never read when rendering here, so nodes come out as one nested list rather than the
        /// styled columns DevExpress lays out.
        /// </summary>
        public SiteMapColumnCollection Columns { get; } = new SiteMapColumnCollection();
        public LevelProperties DefaultLevelProperties { get; } = new LevelProperties();
        public ColumnSeparatorStyle ColumnSeparatorStyle { get; } = new ColumnSeparatorStyle();
        public BorderWrapper Border { get; } = new BorderWrapper();
        public Paddings Paddings { get; } = new Paddings();
        protected override bool RebindOnEveryRequest => true;
        List<SiteMapNode> topNodes = new List<SiteMapNode>();

        public override void DataBind()
        {
            OnDataBinding(EventArgs.Empty);
            RequiresDataBinding = false;
            topNodes = (DxHierarchy.Select(this, DataSource, DataSourceID)?.Cast<object>() ?? Enumerable.Empty<object>())
                .Select(n => (n as IHierarchyData)?.Item ?? n).OfType<SiteMapNode>().ToList();
            Controls.Clear();
            if (NodeTemplate != null) AddNodes(topNodes);
            base.DataBind(false);
            OnDataBound(EventArgs.Empty);
        }
        /// <summary>NodeTemplate for every node, each level after its parent (the template is common to all levels).</summary>
        void AddNodes(IEnumerable<SiteMapNode> nodes)
        {
            foreach (var n in nodes)
            {
                var c = new NodeTemplateContainer(n, Controls.Count);
                NodeTemplate.InstantiateIn(c);
                Controls.Add(c);
                if (n.HasChildNodes) AddNodes(n.ChildNodes.Cast<SiteMapNode>());
            }
        }
        protected override void RenderContents(HtmlTextWriter w)
        {
            if (NodeTemplate != null) { RenderChildren(w); return; }
            RenderNodes(w, topNodes);
        }
        void RenderNodes(HtmlTextWriter w, IEnumerable<SiteMapNode> nodes)
        {
            w.RenderBeginTag(HtmlTextWriterTag.Ul);
            foreach (var n in nodes)
            {
                w.RenderBeginTag(HtmlTextWriterTag.Li);
                DxLinks.Render(w, this, n.Title, n.Url, null, null);
                if (n.HasChildNodes) RenderNodes(w, n.ChildNodes.Cast<SiteMapNode>());
                w.RenderEndTag();
            }
            w.RenderEndTag();
        }
    }
}
