' Builds a master page nested in Root2.master whose content section holds a navbar with two
' Bootstrap menus, a full-size splitter whose pane "ContentCenter" hosts the MainContent
' placeholder, and two XML data sources over ~/App_Data/SideMenu.xml. FrameworkInitialize sets the
' parent master and registers a deferred template. When the parent runs that template,
' __BuildControlContent2 assembles the pieces in render order through small helpers, each setting
' one style or settings object, and each built control is stored in a base-class field. The
' navbar's opening markup is read from the string resource cached on first construction. A
' splitter client event keeps a grid named ASPxGridView1 as tall as the pane.
Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Utils
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
    Public Class main2_master
        Inherits Global.MainMaster2

        Private __Template_MainContent As ITemplate
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Main2.master"
            ' The resource is read by the first instance and held in shared fields for every later
            ' one.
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

        ''' <summary>
        ''' The declared container is the splitter because the placeholder is built inside the
        ''' splitter's content pane rather than directly in the master.
        ''' </summary>
        <TemplateContainer(GetType(ASPxSplitter))>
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
        Private Sub __BuildControlMenuCssClasses(classes As BootstrapMenuCssClasses)
            ' Bootstrap's pull-right class floats the menu to the right edge of its container.
            classes.Control = "pull-right"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlMenuSettingsBootstrap(settings As BootstrapMenuBootstrapSpecificSettings)
            ' NavbarMode renders the menu in Bootstrap navbar form.
            settings.NavbarMode = True
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxMenu1() As BootstrapMenu
            Dim menu As New BootstrapMenu()
            ' The base-class field is set before configuration so base code can use the menu once
            ' the template has run.
            ASPxMenu1 = menu
            menu.TemplateControl = Me
            menu.ApplyStyleSheetSkin(Me.Page)
            menu.ApplyStyleSheetThemeInternal()
            menu.ID = "ASPxMenu1"
            menu.Width = New Unit(100.0, UnitType.Percentage)
            menu.ClientInstanceName = "ASPxMenu1"
            ' The data source ID is resolved when the menu binds, after the whole template tree
            ' exists, not at this point.
            menu.DataSourceID = "XmlDataSourceHeader"
            __BuildControlMenuCssClasses(menu.CssClasses)
            __BuildControlMenuSettingsBootstrap(menu.SettingsBootstrap)
            ' Removing before adding leaves exactly one subscription of the base handler on this
            ' menu.
            RemoveHandler menu.ItemDataBound, AddressOf MyBase.ASPxMenu1_ItemDataBound
            AddHandler menu.ItemDataBound, AddressOf MyBase.ASPxMenu1_ItemDataBound
            Return menu
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlNavBarCssClasses(classes As BootstrapMenuCssClasses)
            classes.Control = "pull-right"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlNavBarSettingsBootstrap(settings As BootstrapMenuBootstrapSpecificSettings)
            settings.NavbarMode = True
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxNavBar2() As BootstrapMenu
            Dim navBar As New BootstrapMenu()
            ASPxNavBar2 = navBar
            navBar.TemplateControl = Me
            navBar.ApplyStyleSheetSkin(Me.Page)
            navBar.ApplyStyleSheetThemeInternal()
            navBar.ID = "ASPxNavBar2"
            navBar.DataSourceID = "XmlDataSourceRight"
            navBar.ItemAutoWidth = False
            ' Items stack vertically, and automatic item widths are turned off.
            navBar.Orientation = Orientation.Vertical
            navBar.ClientInstanceName = "ASPxNavBar2"
            __BuildControlNavBarCssClasses(navBar.CssClasses)
            __BuildControlNavBarSettingsBootstrap(navBar.SettingsBootstrap)
            ' Same remove-then-add pattern as ASPxMenu1, so the base handler fires once per bound
            ' item.
            RemoveHandler navBar.ItemDataBound, AddressOf MyBase.ASPxNavBar2_ItemDataBound
            AddHandler navBar.ItemDataBound, AddressOf MyBase.ASPxNavBar2_ItemDataBound
            Return navBar
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlSplitterClientSideEvents(events As SplitterClientSideEvents)
            ' This client handler acts only when the resized pane is named "ContentCenter" and a
            ' global ASPxGridView1 exists. It then sets the grid's height to the pane's client
            ' height, so a pane resized to 600 px yields a 600 px grid. Renaming the pane in
            ' __BuildControlContentCenterPane silently disables this.
            events.PaneResized = "function(s, e) { " & vbCrLf & "            if(window.ASPxGridView1 && e.pane.name == 'ContentCenter')" & vbCrLf & "                ASPxGridView1.SetHeight(e.pane.GetClientHeight());" & vbCrLf & "            }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlPanePaddings(panePaddings As Paddings)
            ' Splitter-wide pane style: zero padding here and zero border below, so pane content
            ' sits flush against the pane edges.
            panePaddings.Padding = New Unit(0.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlPaneBorder(paneBorder As BorderWrapper)
            paneBorder.BorderWidth = New Unit(0.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlPaneStyle(style As SplitterPaneStyle)
            __BuildControlPanePaddings(style.Paddings)
            __BuildControlPaneBorder(style.Border)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlSplitterStyles(styles As SplitterStyles)
            __BuildControlPaneStyle(styles.Pane)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContentCenterPaneStyle(style As SplitterPaneStyle)
            ' The center pane also gets the contentPane class, on top of the splitter-wide pane
            ' style.
            style.CssClass = "contentPane"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlSeparatorBorder(separatorBorder As BorderWrapper)
            ' The separator gets a 1 px border; __BuildControlSeparatorStyle then sets the top
            ' border alone to 0 px.
            separatorBorder.BorderWidth = New Unit(1.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlSeparatorBorderTop(borderTop As Border)
            borderTop.BorderWidth = New Unit(0.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlSeparatorStyle(style As SplitterSeparatorStyle)
            __BuildControlSeparatorBorder(style.Border)
            __BuildControlSeparatorBorderTop(style.BorderTop)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContentCenterSeparator(separator As SplitterSeparators)
            ' DefaultBoolean.True forces the separator to be shown instead of leaving it to the
            ' default.
            separator.Visible = DefaultBoolean.True
            __BuildControlSeparatorStyle(separator.SeparatorStyle)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlMainContent() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            ' The field is assigned before the template is instantiated, so base code can reach
            ' the placeholder afterwards.
            MainContent = placeHolder
            placeHolder.ID = "MainContent"
            ' When ContentTemplates exists, the "MainContent" entry replaces the field even if it
            ' is Nothing, discarding any template set through the property.
            If MyBase.ContentTemplates IsNot Nothing Then __Template_MainContent = CType(MyBase.ContentTemplates("MainContent"), ITemplate)
            If __Template_MainContent IsNot Nothing Then MyBase.InstantiateInContentPlaceHolder(placeHolder, __Template_MainContent)
            Return placeHolder
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlContentCenterContentControl() As SplitterContentControl
            Dim contentControl As New SplitterContentControl()
            contentControl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = contentControl
            ' The placeholder is wrapped in a Bootstrap container div inside the pane's content
            ' control.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""container"">" & vbCrLf & "                        "))
            Dim mainPlaceHolder As ContentPlaceHolder = __BuildControlMainContent()
            parser.AddParsedSubObject(mainPlaceHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                    "))
            Return contentControl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContentCenterContent(content As ContentControlCollection)
            ' Adding the control to the pane's content collection makes the placeholder render
            ' inside the splitter pane.
            Dim contentControl As SplitterContentControl = __BuildControlContentCenterContentControl()
            content.Add(contentControl)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlContentCenterPane() As SplitterPane
            Dim pane As New SplitterPane()
            ' This name must stay "ContentCenter" to match the PaneResized script.
            pane.Name = "ContentCenter"
            ' Auto shows scrollbars only when the content overflows the pane.
            pane.ScrollBars = ScrollBars.Auto
            ' This names the iframe the pane uses when it loads a content URL, giving links a
            ' fixed target name.
            pane.ContentUrlIFrameName = "contentUrlPane"
            __BuildControlContentCenterPaneStyle(pane.PaneStyle)
            __BuildControlContentCenterSeparator(pane.Separator)
            __BuildControlContentCenterContent(pane.ContentCollection)
            Return pane
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlPanes(panes As SplitterPaneCollection)
            Dim pane As SplitterPane = __BuildControlContentCenterPane()
            ' This is the splitter's single pane.
            panes.Add(pane)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlContentSplitter() As ASPxSplitter
            Dim splitter As New ASPxSplitter()
            ContentSplitter = splitter
            splitter.TemplateControl = Me
            splitter.ApplyStyleSheetSkin(Me.Page)
            splitter.ApplyStyleSheetThemeInternal()
            splitter.ID = "ContentSplitter"
            ' 100% width and height make the splitter fill its container, so pane sizes, and
            ' through PaneResized the grid height, follow the page layout.
            splitter.Width = New Unit(100.0, UnitType.Percentage)
            splitter.Height = New Unit(100.0, UnitType.Percentage)
            __BuildControlSplitterClientSideEvents(splitter.ClientSideEvents)
            __BuildControlSplitterStyles(splitter.Styles)
            __BuildControlPanes(splitter.Panes)
            Return splitter
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlXmlDataSourceLeft() As XmlDataSource
            Dim dataSource As New XmlDataSource()
            XmlDataSourceLeft = dataSource
            dataSource.TemplateControl = Me
            dataSource.ID = "XmlDataSourceLeft"
            ' Both XML sources read this fixed app-relative file with the same XPath; ASPxNavBar2
            ' binds to the right one.
            dataSource.DataFile = "~/App_Data/SideMenu.xml"
            dataSource.XPath = "/menu/*"
            Return dataSource
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlXmlDataSourceRight() As XmlDataSource
            Dim dataSource As New XmlDataSource()
            XmlDataSourceRight = dataSource
            dataSource.TemplateControl = Me
            dataSource.ID = "XmlDataSourceRight"
            dataSource.DataFile = "~/App_Data/SideMenu.xml"
            dataSource.XPath = "/menu/*"
            Return dataSource
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(container As Control)
            Dim parser As IParserAccessor = container
            ' The opening markup comes from the string resource cached by the constructor.
            ' SetStringResourcePointer in FrameworkInitialize must therefore run before the parent
            ' instantiates this template.
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(16211, 1628, True))
            Dim menu As BootstrapMenu = __BuildControlASPxMenu1()
            parser.AddParsedSubObject(menu)
            ' This closes the block holding ASPxMenu1 and opens the collapsible right-to-left div2
            ' that receives the vertical menu.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </div>" & vbCrLf & vbCrLf & "        " & vbCrLf & "    <div class=""collapse navbar-collapse menuContainer2""  id=""div2""  dir=""rtl"">                              " & vbCrLf & "                            " & vbCrLf & "       "))
            Dim navBar As BootstrapMenu = __BuildControlASPxNavBar2()
            parser.AddParsedSubObject(navBar)
            ' This closes div2 and the nav element, so the splitter renders after the navbar, not
            ' inside it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         </div>" & vbCrLf & "</nav>" & vbCrLf & "                        " & vbCrLf & "           " & vbCrLf & vbCrLf & vbCrLf & "    "))
            Dim splitter As ASPxSplitter = __BuildControlContentSplitter()
            parser.AddParsedSubObject(splitter)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf))
            ' The data sources come last in the tree; the menus still find them because
            ' DataSourceID lookups happen at binding time.
            Dim leftSource As XmlDataSource = __BuildControlXmlDataSourceLeft()
            parser.AddParsedSubObject(leftSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & vbCrLf))
            Dim rightSource As XmlDataSource = __BuildControlXmlDataSourceRight()
            parser.AddParsedSubObject(rightSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(master As main2_master)
            ' The content section is given to Root2.master, which decides where "Content" renders.
            master.MasterPageFile = "~/Root2.master"
            MyBase.AddContentTemplate("Content", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The pointer must precede __BuildControlTree, because the resource-based literal in
            ' __BuildControlContent2 depends on it.
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
