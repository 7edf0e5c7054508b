' Builds a master page nested in Root.master whose content section lays out a Bootstrap
' full-height grid: a main column holding the MainContent placeholder and a right-to-left side
' column holding a tree-view menu. The tree view and two XML data sources are created inside the
' deferred "Content" template next to the placeholder, and each one is stored in a base-class
' field as it is built. Both data sources read the same menu file, whose path comes from a global
' resource. The constructor caches the string resource. FrameworkInitialize sets the parent master
' and registers the template, which the parent runs later. Without a content-page template, the
' placeholder receives only whitespace.
Imports DortenorWA.userControls
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
    Public Class main_master
        Inherits Global.MainMaster

        Private __Template_MainContent As ITemplate
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Main.master"
            ' The resource is cached in shared fields on first construction, so later instances
            ' skip the read.
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
            MyBase.ContentPlaceHolders.Add("maincontent")
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <TemplateContainer(GetType(Global.MainMaster))>
        <TemplateInstanceAttribute(TemplateInstance.Single)>
        Public Overridable Property Template_MainContent As ITemplate
            Get
                Return __Template_MainContent
            End Get
            Set(value As ITemplate)
                __Template_MainContent = value
            End Set
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlMainContent() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            ' The base-class field is assigned first, so base code can reach the placeholder as
            ' soon as this template has run.
            MainContent = placeHolder
            placeHolder.TemplateControl = Me
            placeHolder.ID = "MainContent"
            ' When ContentTemplates exists, this assignment replaces the field with the
            ' "MainContent" entry, which may be Nothing, so a template set through the property
            ' earlier is lost.
            If MyBase.ContentTemplates IsNot Nothing Then __Template_MainContent = CType(MyBase.ContentTemplates("MainContent"), ITemplate)
            If __Template_MainContent IsNot Nothing Then
                MyBase.InstantiateInContentPlaceHolder(placeHolder, __Template_MainContent)
            Else
                Dim parser As IParserAccessor = placeHolder
                ' With no content-page template the placeholder is not left empty; it renders this
                ' whitespace literal instead.
                parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     " & vbCrLf & vbTab & vbCrLf & "                     "))
            End If
            Return placeHolder
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlNavBarClientSideEvents(events As TreeViewClientSideEvents)
            ' For a top-level node, this client handler records whether the node is expanded,
            ' collapses the whole tree and then sets the opposite state. Clicking a closed group
            ' therefore opens it alone, while clicking an open group leaves every group closed.
            ' For any other node it shows the client object ASPxLoadingPanel1, which must exist on
            ' the page.
            events.NodeClick = "function(s, e) {" & vbCrLf & "       // alert(e.node.parent);" & vbCrLf & "        if(e.node.parent ==null)" & vbCrLf & "        {" & vbCrLf & "        var expanded = e.node.GetExpanded();" & vbCrLf & "        s.CollapseAll();" & vbCrLf & "    e.node.SetExpanded(!expanded);" & vbCrLf & "    }" & vbCrLf & "        else{" & vbCrLf & "        ASPxLoadingPanel1.Show();" & vbCrLf & "        }" & vbCrLf & "        }" & vbCrLf & "        "
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlNavBarCssClasses(classes As BootstrapTreeViewCssClasses)
            ' This runs after the inline CssClasses settings in __BuildControlASPxNavBar2, so
            ' these values win: Node ends as "p-0 mt-1" rather than "p-0 m-0".
            classes.NodeList = "p-0 m-0"
            classes.Node = "p-0 mt-1"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlNavBarLoadingPanel(settings As TreeViewSettingsLoadingPanel)
            ' The loading indicator appears next to the node being processed instead of over the
            ' whole tree.
            settings.Mode = TreeViewLoadingPanelMode.ShowNearNode
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxNavBar2() As BootstrapTreeView
            Dim navBar As New BootstrapTreeView()
            ASPxNavBar2 = navBar
            navBar.TemplateControl = Me
            ' The skin is applied before the properties below are set, so the explicit settings
            ' that follow take precedence over skin values.
            navBar.ApplyStyleSheetSkin(Me.Page)
            navBar.ApplyStyleSheetThemeInternal()
            navBar.ID = "ASPxNavBar2"
            navBar.ClientInstanceName = "ASPxNavBar2"
            ' Invisible on the server, so the tree produces no markup even though it is fully
            ' configured and wired.
            navBar.Visible = False
            ' The data source is looked up by ID when the tree binds, after the whole template
            ' exists, so it can be added to the tree later, as XmlDataSourceRight is below.
            navBar.DataSourceID = "XmlDataSourceRight"
            CType(navBar, IAttributeAccessor).SetAttribute("OnItemClick", "ASPxNavBar2_ItemClick")
            CType(navBar, IAttributeAccessor).SetAttribute("OnItemDataBound", "ASPxNavBar1_ItemDataBound")
            navBar.AllowSelectNode = True
            navBar.CssClasses.Control = "p-0 m-0"
            navBar.CssClasses.NodeList = "p-0 m-0"
            navBar.CssClasses.Node = "p-0 m-0"
            ' Node links open in the frame or window named ifMainContent.
            navBar.Target = "ifMainContent"
            navBar.EnableTheming = False
            navBar.EnableClientSideAPI = True
            __BuildControlNavBarClientSideEvents(CType(navBar, ASPxTreeView).ClientSideEvents)
            __BuildControlNavBarCssClasses(navBar.CssClasses)
            __BuildControlNavBarLoadingPanel(CType(navBar, ASPxTreeView).SettingsLoadingPanel)
            ' Removing before adding guarantees the base handler is subscribed to this instance
            ' exactly once.
            RemoveHandler navBar.DataBound, AddressOf MyBase.ASPxNavBar2_DataBound
            AddHandler navBar.DataBound, AddressOf MyBase.ASPxNavBar2_DataBound
            Return navBar
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlXmlDataSourceLeft() As XmlDataSource
            Dim dataSource As New XmlDataSource()
            XmlDataSourceLeft = dataSource
            dataSource.TemplateControl = Me
            dataSource.ID = "XmlDataSourceLeft"
            dataSource.XPath = "/menu/*"
            ' The file path comes from the global resource "side_menu" in "Resource", so it can
            ' vary with the UI culture; CurrentCulture only governs how the value is turned into a
            ' string.
            dataSource.DataFile = Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "side_menu"), CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlXmlDataSourceRight() As XmlDataSource
            Dim dataSource As New XmlDataSource()
            XmlDataSourceRight = dataSource
            dataSource.TemplateControl = Me
            dataSource.ID = "XmlDataSourceRight"
            dataSource.XPath = "/menu/*"
            ' This is the same file and XPath as the left source; the tree view binds to this one
            ' through its DataSourceID.
            dataSource.DataFile = Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "side_menu"), CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(container As Control)
            Dim parser As IParserAccessor = container
            ' Children render in the order they are added: the grid's opening markup, the
            ' placeholder, the side-column opening, the tree view, the closing markup, then both
            ' data sources.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "   " & vbCrLf & vbCrLf & "    <div class=""container-fluid h-100 p-0 m-0"">" & vbCrLf & "        <div class=""row w-100 h-100 p-0 m-0"">" & vbCrLf & "             " & vbCrLf & "            <div class=""col-12 w-100 h-100 border py-0 m-0 px-1"">" & vbCrLf & "                " & vbCrLf & "                 "))
            Dim mainPlaceHolder As ContentPlaceHolder = __BuildControlMainContent()
            parser.AddParsedSubObject(mainPlaceHolder)
            ' This literal closes the main column and opens the right-to-left side column with id
            ' right_menu, which receives the tree view.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "           " & vbCrLf & "            <div class=""col-auto border p-0 m-0"" dir=""rtl"" id=""right_menu"">" & vbCrLf & "                 " & vbCrLf & vbCrLf & "                <!--" & vbCrLf))
            Dim navBar As BootstrapTreeView = __BuildControlASPxNavBar2()
            parser.AddParsedSubObject(navBar)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "-->" & vbCrLf & "                    " & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "            " & vbCrLf & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    " & vbCrLf & vbCrLf))
            Dim leftSource As XmlDataSource = __BuildControlXmlDataSourceLeft()
            parser.AddParsedSubObject(leftSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & vbCrLf))
            Dim rightSource As XmlDataSource = __BuildControlXmlDataSourceRight()
            parser.AddParsedSubObject(rightSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(master As main_master)
            ' The whole content section is handed to Root.master; nothing in this master renders
            ' unless the parent instantiates its "Content" template.
            master.MasterPageFile = "~/Root.master"
            MyBase.AddContentTemplate("Content", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The pointer is set before __BuildControlTree so that resource-based literals resolve
            ' during building.
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
