' Builds, binds and renders the Default2 page on top of _Default2 and the Root3.master master
' page. The constructor fills the shared string resource and file dependency fields once.
' FrameworkInitialize then sets the master, attaches the MainContent template and turns on request
' validation. __BuildControlContent creates five XML sources over HomeMenu.xml, the top menu, five
' repeaters linked to those sources by ID, two labels, a button and a keyboard user control, in a
' fixed order. __RenderContent writes static markup around those children by index, and each
' repeater row fills its literal slots from the current XML element's attributes when it binds.
Imports DortenorWA.userControls
Namespace Global.ASP

    ''' <summary>
    ''' Page handler served for ~/Default2.aspx. It inherits _Default2, so the base class's
    ''' ItemClick and update_link_Click handlers receive events from controls created here.
    ''' IRequiresSessionState gives its requests read-write session state.
    ''' </summary>
    Public Class default2_aspx
        Inherits Global._Default2
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by every instance in the application domain. Once it is True, the constructor
        ''' skips reading the resource and building the dependency list, so that work happens on the
        ''' first construction only.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Block of static markup shared by all instances. FrameworkInitialize points each instance
        ''' at it, and WriteUTF8ResourceString in __RenderContent copies ranges out of it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the three virtual paths listed in the constructor. FrameworkInitialize
        ''' adds it to every instance as the files this page depends on.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Default2.aspx"
            ' The first instance fills both shared fields and sets the flag last; any later
            ' instance reuses what is already there.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' dependencies(2) declares three slots, indices 0 to 2: the page, its master and
                ' the keyboard user control it embeds.
                Dim dependencies(2) As String
                dependencies(0) = "~/Default2.aspx"
                dependencies(1) = "~/Root3.master"
                dependencies(2) = "~/userControls/info_keyboard.ascx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Typed view of the request's profile. CType throws InvalidCastException if the profile
        ''' object is some other type, and a Nothing profile comes back as Nothing.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Typed view of the running application object as global_asax, with the same cast rule as
        ''' Profile.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Source for the accounts column. It selects the child elements of the Menu whose Name
        ''' attribute is '-1' in HomeMenu.xml, giving one repeater row per child. If no Menu carries
        ''' that name, the XPath matches nothing and the repeater renders no rows.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlxmlDataSource1() As System.Web.UI.WebControls.XmlDataSource
            Dim source As New System.Web.UI.WebControls.XmlDataSource()
            ' Stored in the page field before any property is set, so the field and the control in
            ' the tree are the same object.
            Me.xmlDataSource1 = source
            source.TemplateControl = Me
            ' This ID links the source to the accounts repeater's DataSourceID; renaming either
            ' side alone leaves the repeater without a source.
            source.ID = "xmlDataSource1"
            source.DataFile = "~/App_Data/HomeMenu.xml"
            source.XPath = "//Menus/Menu[@Name='-1']/*"
            Return source
        End Function

        ''' <summary>
        ''' Source for the stores column, Menu Name '-2'. It is built like xmlDataSource1 and
        ''' differs only in ID and XPath.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlxmlDataSource2() As System.Web.UI.WebControls.XmlDataSource
            Dim source As New System.Web.UI.WebControls.XmlDataSource()
            Me.xmlDataSource2 = source
            source.TemplateControl = Me
            source.ID = "xmlDataSource2"
            source.DataFile = "~/App_Data/HomeMenu.xml"
            source.XPath = "//Menus/Menu[@Name='-2']/*"
            Return source
        End Function

        ''' <summary>
        ''' Source for the production column, Menu Name '-3'.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlxmlDataSource3() As System.Web.UI.WebControls.XmlDataSource
            Dim source As New System.Web.UI.WebControls.XmlDataSource()
            Me.xmlDataSource3 = source
            source.TemplateControl = Me
            source.ID = "xmlDataSource3"
            source.DataFile = "~/App_Data/HomeMenu.xml"
            source.XPath = "//Menus/Menu[@Name='-3']/*"
            Return source
        End Function

        ''' <summary>
        ''' Source for the settings column, Menu Name '-4'. The source numbers do not follow the
        ''' column order: settings uses 4, production 3, sales 5, stores 2 and accounts 1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlxmlDataSource4() As System.Web.UI.WebControls.XmlDataSource
            Dim source As New System.Web.UI.WebControls.XmlDataSource()
            Me.xmlDataSource4 = source
            source.TemplateControl = Me
            source.ID = "xmlDataSource4"
            source.DataFile = "~/App_Data/HomeMenu.xml"
            source.XPath = "//Menus/Menu[@Name='-4']/*"
            Return source
        End Function

        ''' <summary>
        ''' Source for the sales column, Menu Name '-5'.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlxmlDataSource5() As System.Web.UI.WebControls.XmlDataSource
            Dim source As New System.Web.UI.WebControls.XmlDataSource()
            Me.xmlDataSource5 = source
            source.TemplateControl = Me
            source.ID = "xmlDataSource5"
            source.DataFile = "~/App_Data/HomeMenu.xml"
            source.XPath = "//Menus/Menu[@Name='-5']/*"
            Return source
        End Function

        ''' <summary>
        ''' Content of each top menu item's text template. DataBoundLiteralControl(3, 2) holds three
        ''' static pieces and two bound slots that render alternately: static 0, slot 0, static 1,
        ''' slot 1, static 2. For an item with Name "9" and Text "A", the result is &lt;span
        ''' class="dott p-0 m-0 9"&gt;A&lt;/span&gt;.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As System.Web.UI.DataBoundLiteralControl
            Dim literal As New System.Web.UI.DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & StrDup(8, vbTab) & "<span class=""")
            literal.SetStaticString(1, """>")
            literal.SetStaticString(2, "</span>" & vbCrLf & StrDup(7, vbTab))
            ' The slots stay empty until DataBinding fires on the literal, which happens when the
            ' menu data-binds the instantiated template.
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control3
            Return literal
        End Function

        ''' <summary>
        ''' Fills the two slots from the menu item that owns the template. The cast to
        ''' MenuItemTemplateContainer holds because the literal is only created through the menu's
        ''' ItemTextTemplate; used in another container it would throw InvalidCastException.
        ''' </summary>
        Public Sub __DataBind__control3(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim container As DevExpress.Web.MenuItemTemplateContainer = CType(literal.BindingContainer, DevExpress.Web.MenuItemTemplateContainer)
            ' The item's Name is appended as a CSS class, so names such as "8" and "9", which the
            ' base click handler switches on, also become class names. Convert.ToString of a
            ' String returns it unchanged, so the culture argument has no effect.
            literal.SetDataBoundString(0, System.Convert.ToString("dott p-0 m-0 " & container.Item.Name, System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(container.Item.Text, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Template build callback: each call creates a new literal and adds it to the given
        ''' container, so every instantiated item has its own slots.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
            Dim literal As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control3()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapMenuBootstrapSpecificSettings)
            __ctrl.NavbarMode = False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.MenuClientSideEvents)
            __ctrl.ItemClick = "function(s,e){" & vbCrLf & StrDup(5, vbTab) & "//show_menu();" & vbCrLf & StrDup(5, vbTab) & "}"
        End Sub

        ''' <summary>
        ''' Applies the Bootstrap p-0 m-0 utilities to the menu's control, menu and item elements,
        ''' removing their padding and margin.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapMenuCssClasses)
            __ctrl.Control = "p-0 m-0"
            __ctrl.Menu = "p-0 m-0"
            __ctrl.MenuItem = "p-0 m-0"
        End Sub

        ''' <summary>
        ''' Creates the top menu rendered at Controls index 5 of the content container. Each item's
        ''' text goes through the ItemTextTemplate built by __BuildControl__control2, and ItemClick
        ''' is routed to the base class handler.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxRadioButtonList2() As DevExpress.Web.Bootstrap.BootstrapMenu
            Dim menu As New DevExpress.Web.Bootstrap.BootstrapMenu()
            Me.ASPxRadioButtonList2 = menu
            menu.TemplateControl = Me
            ' Skin and stylesheet theme are applied before the explicit settings below, so those
            ' settings take precedence over skin values.
            menu.ApplyStyleSheetSkin(Me)
            menu.ApplyStyleSheetThemeInternal()
            menu.ItemTextTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            menu.ID = "ASPxRadioButtonList2"
            ' Client script reaches this menu under the name topMenu, not its server ID.
            menu.ClientInstanceName = "topMenu"
            ' RepeatDirection is passed as a plain attribute through IAttributeAccessor, not as a
            ' typed menu property.
            CType(menu, System.Web.UI.IAttributeAccessor).SetAttribute("RepeatDirection", "Horizontal")
            menu.AllowSelectItem = True
            menu.ItemAutoWidth = False
            menu.ShowPopOutImages = DevExpress.Utils.DefaultBoolean.True
            Me.__BuildControl__control4(menu.SettingsBootstrap)
            Me.__BuildControl__control5(CType(menu, DevExpress.Web.ASPxMenuBase).ClientSideEvents)
            Me.__BuildControl__control6(menu.CssClasses)
            ' Removing before adding keeps exactly one subscription even if the builder runs again
            ' for the same object; RemoveHandler for a handler not yet attached does nothing.
            RemoveHandler menu.ItemClick, AddressOf MyBase.ASPxRadioButtonList2_ItemClick
            AddHandler menu.ItemClick, AddressOf MyBase.ASPxRadioButtonList2_ItemClick
            Return menu
        End Function

        ''' <summary>
        ''' Row markup for the settings repeater. DataBoundLiteralControl(10, 9) alternates ten
        ''' static pieces with nine slots. The slots are the row div's class and style, the badge's
        ''' class and number, the text anchor's onclick, class and text, and then the icon anchor's
        ''' onclick and class. The icon anchor sits inside the text anchor. Any slot added or
        ''' removed needs a matching static piece, since the two counts fix the alternation.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As System.Web.UI.DataBoundLiteralControl
            Dim literal As New System.Web.UI.DataBoundLiteralControl(10, 9)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & vbCrLf & StrDup(7, vbTab) & "<div class='")
            literal.SetStaticString(1, "'" & vbCrLf & StrDup(8, vbTab) & "style='")
            literal.SetStaticString(2, "'>" & vbCrLf & StrDup(8, vbTab) & "<div class=""col-auto"">" & vbCrLf & StrDup(9, vbTab) & "<span class='")
            literal.SetStaticString(3, "'>")
            literal.SetStaticString(4, "</span>" & vbCrLf & StrDup(9, vbTab) & "<a" & vbCrLf & StrDup(10, vbTab) & "onclick=""")
            literal.SetStaticString(5, """" & vbCrLf & StrDup(10, vbTab) & "style=""cursor: pointer""" & vbCrLf & StrDup(10, vbTab) & "class='")
            literal.SetStaticString(6, "'>" & vbCrLf & StrDup(10, vbTab))
            literal.SetStaticString(7, vbCrLf & StrDup(10, vbTab) & "<span>" & vbCrLf & StrDup(11, vbTab) & "<a onclick=""")
            literal.SetStaticString(8, """" & vbCrLf & StrDup(12, vbTab) & "style=""cursor: pointer; position: relative;""" & vbCrLf & StrDup(12, vbTab) & "class='")
            literal.SetStaticString(9, "'>" & vbCrLf & StrDup(12, vbTab) & "</a>" & vbCrLf & StrDup(10, vbTab) & "</span>" & vbCrLf & vbCrLf & StrDup(9, vbTab) & "</a>" & vbCrLf & StrDup(8, vbTab) & "</div>" & vbCrLf & vbCrLf & vbCrLf & StrDup(7, vbTab) & "</div>" & vbCrLf & StrDup(6, vbTab))
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control9
            Return literal
        End Function

        ''' <summary>
        ''' Fills a settings row from the current XML element. Eval reads the attributes p, cnt,
        ''' NavigateUrl, NavigateUrl2, IconCssClass and Text through the page's current data item,
        ''' which is the row's element while the repeater binds.
        ''' </summary>
        Public Sub __DataBind__control9(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            ' The get_visible result decides the row class and is also written as the row's style
            ' in slot 1. When it is the empty string, align-items-center is added; otherwise the
            ' row keeps d-flex justify-content-end m-0 p-0 without it.
            literal.SetDataBoundString(0, System.Convert.ToString("row list-group-item list-group-item-action " & If(Me.get_visible(Me.Eval("p")).Equals(""), "d-flex justify-content-end m-0 p-0 align-items-center", "d-flex justify-content-end m-0 p-0"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(Me.get_visible(Me.Eval("p")), System.Globalization.CultureInfo.CurrentCulture))
            ' The badge turns red only when cnt's text is exactly "15". A cnt of " 15" or "015"
            ' gets bg-info here, even though Integer.Parse in the next slot reads both as 15.
            literal.SetDataBoundString(2, System.Convert.ToString(If(Me.Eval("cnt").ToString() = "15", "badge bg-danger rounded-pill", "badge bg-info rounded-pill"), System.Globalization.CultureInfo.CurrentCulture))
            ' Integer.Parse throws FormatException for an empty or non-numeric cnt and
            ' OverflowException outside the Int32 range; either exception propagates out of the
            ' repeater's binding.
            literal.SetDataBoundString(3, System.Convert.ToString(Me.get_counter(Integer.Parse(Me.Eval("cnt").ToString())), System.Globalization.CultureInfo.CurrentCulture))
            ' The text anchor goes to NavigateUrl2 and the icon anchor in slot 7 goes to
            ' NavigateUrl, so one row can open two different pages. The URL sits inside single
            ' quotes within a double-quoted onclick, so the URL values must not contain either
            ' quote character.
            literal.SetDataBoundString(4, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl2") & "';", System.Globalization.CultureInfo.CurrentCulture))
            ' An empty IconCssClass adds px-0 to the text anchor; slot 8 then gets only the fixed
            ' classes, with a leading space.
            literal.SetDataBoundString(5, System.Convert.ToString(If(Me.Eval("IconCssClass").Equals(""), "btn stretched-link  px-0", "btn stretched-link"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(6, System.Convert.ToString(Me.Eval("Text"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(7, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl") & "';", System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(8, System.Convert.ToString(Me.Eval("IconCssClass") & " text-dark btn m-0 p-0 fa-2x stretched-link", System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template callback for the settings repeater; it creates a new literal per row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As System.Web.UI.Control)
            Dim literal As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control9()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        ''' <summary>
        ''' Settings repeater at Controls index 6, bound by DataSourceID to xmlDataSource4. With
        ''' DataSourceID set, the repeater binds itself during the page lifecycle. It looks the ID
        ''' up through its naming containers, which works because the sources are siblings in the
        ''' same content container.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As System.Web.UI.WebControls.Repeater
            Dim repeater As New System.Web.UI.WebControls.Repeater()
            repeater.TemplateControl = Me
            repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            repeater.DataSourceID = "xmlDataSource4"
            Return repeater
        End Function

        ''' <summary>
        ''' Row markup for the production repeater. Unlike the settings row, the badge class is
        ''' fixed to bg-info in static piece 2, so there is one slot fewer and every later slot
        ''' index shifts down by one.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As System.Web.UI.DataBoundLiteralControl
            Dim literal As New System.Web.UI.DataBoundLiteralControl(9, 8)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & vbCrLf & StrDup(7, vbTab) & "<div class='")
            literal.SetStaticString(1, "'" & vbCrLf & StrDup(8, vbTab) & "style='")
            literal.SetStaticString(2, "'>" & vbCrLf & StrDup(8, vbTab) & "<div class=""col-auto"">" & vbCrLf & StrDup(9, vbTab) & "<span class=""badge bg-info rounded-pill"">")
            literal.SetStaticString(3, "</span>" & vbCrLf & StrDup(9, vbTab) & "<a" & vbCrLf & StrDup(10, vbTab) & "onclick=""")
            literal.SetStaticString(4, """" & vbCrLf & StrDup(10, vbTab) & "style=""cursor: pointer""" & vbCrLf & StrDup(10, vbTab) & "class='")
            literal.SetStaticString(5, "'>" & vbCrLf & StrDup(10, vbTab))
            literal.SetStaticString(6, vbCrLf & StrDup(10, vbTab) & "<span>" & vbCrLf & StrDup(11, vbTab) & "<a" & vbCrLf & StrDup(12, vbTab) & "onclick=""")
            literal.SetStaticString(7, """" & vbCrLf & StrDup(12, vbTab) & "style=""cursor: pointer; position: relative;""" & vbCrLf & StrDup(12, vbTab) & "class='")
            literal.SetStaticString(8, "'></span>" & vbCrLf & vbCrLf & StrDup(9, vbTab) & "</a>" & vbCrLf & StrDup(8, vbTab) & "</div>" & vbCrLf & vbCrLf & vbCrLf & StrDup(7, vbTab) & "</div>" & vbCrLf & StrDup(6, vbTab))
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control12
            Return literal
        End Function

        ''' <summary>
        ''' Reads the same attributes as the settings row. When get_visible returns "", the class is
        ''' "row list-group-item list-group-item-action d-flex justify-content-end m-0 p-0
        ''' align-items-center". Any other value gives "row list-group-item list-group-item-action "
        ''' with a trailing space and no d-flex classes.
        ''' </summary>
        Public Sub __DataBind__control12(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            literal.SetDataBoundString(0, System.Convert.ToString("row list-group-item list-group-item-action " & If(Me.get_visible(Me.Eval("p")).Equals(""), "d-flex justify-content-end m-0 p-0 align-items-center", ""), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(Me.get_visible(Me.Eval("p")), System.Globalization.CultureInfo.CurrentCulture))
            ' Same Integer.Parse rule as the settings row: a cnt that is not an integer stops
            ' binding.
            literal.SetDataBoundString(2, System.Convert.ToString(Me.get_counter(Integer.Parse(Me.Eval("cnt").ToString())), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl2") & "';", System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, System.Convert.ToString(If(Me.Eval("IconCssClass").Equals(""), "btn stretched-link  px-0", "btn stretched-link"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, System.Convert.ToString(Me.Eval("Text"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(6, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl") & "';", System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(7, System.Convert.ToString(Me.Eval("IconCssClass") & " text-dark btn m-0 p-0 fa-2x stretched-link", System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template callback for the production repeater.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.Control)
            Dim literal As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control12()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        ''' <summary>
        ''' Production repeater at Controls index 7, bound to xmlDataSource3.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As System.Web.UI.WebControls.Repeater
            Dim repeater As New System.Web.UI.WebControls.Repeater()
            repeater.TemplateControl = Me
            repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            repeater.DataSourceID = "xmlDataSource3"
            Return repeater
        End Function

        ''' <summary>
        ''' Row markup for the sales repeater, with the same shape as the stores row. The row div's
        ''' class is fixed, so slot 0 holds only the style, and the badge is absolutely positioned
        ''' and always bg-info. In the inner anchor, class comes before onclick, which reverses the
        ''' slot order used by the other templates.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As System.Web.UI.DataBoundLiteralControl
            Dim literal As New System.Web.UI.DataBoundLiteralControl(8, 7)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & vbCrLf & StrDup(7, vbTab) & "<div class=""row list-group-item list-group-item-action m-0 p-0""" & vbCrLf & StrDup(8, vbTab) & "style='")
            literal.SetStaticString(1, "'>" & vbCrLf & StrDup(8, vbTab) & "<div class=""col d-flex flex-row align-items-center"">" & vbCrLf & StrDup(9, vbTab) & "<span class=""badge bg-info rounded-pill position-absolute top-50  translate-middle-y"">")
            literal.SetStaticString(2, "</span>" & vbCrLf & StrDup(9, vbTab) & "<a" & vbCrLf & StrDup(10, vbTab) & "onclick=""")
            literal.SetStaticString(3, """" & vbCrLf & StrDup(10, vbTab) & "style=""cursor: pointer""" & vbCrLf & StrDup(10, vbTab) & "class='")
            literal.SetStaticString(4, "'>" & vbCrLf & StrDup(10, vbTab) & vbCrLf & StrDup(10, vbTab) & vbCrLf & StrDup(10, vbTab))
            literal.SetStaticString(5, vbCrLf & StrDup(10, vbTab) & "<span>" & vbCrLf & vbCrLf & StrDup(11, vbTab) & "<a" & vbCrLf & StrDup(12, vbTab) & "class='")
            literal.SetStaticString(6, "'" & vbCrLf & StrDup(12, vbTab) & "onclick=""")
            literal.SetStaticString(7, """" & vbCrLf & StrDup(12, vbTab) & "style=""cursor: pointer; position: relative;""></span>" & vbCrLf & vbCrLf & StrDup(9, vbTab) & "</a>" & vbCrLf & StrDup(8, vbTab) & "</div>" & vbCrLf & vbCrLf & vbCrLf & StrDup(7, vbTab) & "</div>" & vbCrLf & StrDup(6, vbTab))
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control15
            Return literal
        End Function

        ''' <summary>
        ''' Fills a sales row. Slot 3 is the text anchor's flex class, slot 5 is the icon class
        ''' without text-dark, and slot 6 is the icon anchor's NavigateUrl onclick, matching the
        ''' class-then-onclick order of the static pieces.
        ''' </summary>
        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            literal.SetDataBoundString(0, System.Convert.ToString(Me.get_visible(Me.Eval("p")), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(Me.get_counter(Integer.Parse(Me.Eval("cnt").ToString())), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl2") & "';", System.Globalization.CultureInfo.CurrentCulture))
            ' An empty IconCssClass adds px-0 to the flex anchor; otherwise the anchor gets the
            ' same classes without it.
            literal.SetDataBoundString(3, System.Convert.ToString(If(Me.Eval("IconCssClass").Equals(""), "btn stretched-link  d-flex flex-row flex-grow-1 justify-content-end px-0", "btn stretched-link  d-flex flex-row flex-grow-1 justify-content-end"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, System.Convert.ToString(Me.Eval("Text"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, System.Convert.ToString(Me.Eval("IconCssClass") & "  btn m-0 p-0 fa-2x stretched-link", System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(6, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl") & "';", System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template callback for the sales repeater.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As System.Web.UI.Control)
            Dim literal As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control15()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        ''' <summary>
        ''' Sales repeater at Controls index 8, bound to xmlDataSource5.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As System.Web.UI.WebControls.Repeater
            Dim repeater As New System.Web.UI.WebControls.Repeater()
            repeater.TemplateControl = Me
            repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
            repeater.DataSourceID = "xmlDataSource5"
            Return repeater
        End Function

        ''' <summary>
        ''' Row markup for the stores repeater. It has the same static pieces and slot order as the
        ''' sales row apart from whitespace, and is kept separately, so a layout change to one row
        ''' does not carry over to the other.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As System.Web.UI.DataBoundLiteralControl
            Dim literal As New System.Web.UI.DataBoundLiteralControl(8, 7)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & vbCrLf & StrDup(7, vbTab) & "<div class=""row list-group-item list-group-item-action m-0 p-0""" & vbCrLf & StrDup(8, vbTab) & "style='")
            literal.SetStaticString(1, "'>" & vbCrLf & StrDup(8, vbTab) & "<div class=""col d-flex flex-row align-items-center"">" & vbCrLf & StrDup(9, vbTab) & "<span class=""badge bg-info rounded-pill position-absolute top-50  translate-middle-y"">")
            literal.SetStaticString(2, "</span>" & vbCrLf & StrDup(9, vbTab) & "<a" & vbCrLf & StrDup(10, vbTab) & "onclick=""")
            literal.SetStaticString(3, """" & vbCrLf & StrDup(10, vbTab) & "style=""cursor: pointer""" & vbCrLf & StrDup(10, vbTab) & "class='")
            literal.SetStaticString(4, "'>" & vbCrLf & StrDup(10, vbTab) & vbCrLf & StrDup(10, vbTab))
            literal.SetStaticString(5, vbCrLf & StrDup(10, vbTab) & "<span>" & vbCrLf & vbCrLf & StrDup(11, vbTab) & "<a" & vbCrLf & StrDup(12, vbTab) & "class='")
            literal.SetStaticString(6, "'" & vbCrLf & StrDup(12, vbTab) & "onclick=""")
            literal.SetStaticString(7, """" & vbCrLf & StrDup(12, vbTab) & "style=""cursor: pointer; position: relative;""></span>" & vbCrLf & vbCrLf & StrDup(9, vbTab) & "</a>" & vbCrLf & StrDup(8, vbTab) & "</div>" & vbCrLf & vbCrLf & vbCrLf & StrDup(7, vbTab) & "</div>" & vbCrLf & StrDup(6, vbTab))
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control18
            Return literal
        End Function

        ''' <summary>
        ''' Fills a stores row exactly as the sales row is filled.
        ''' </summary>
        Public Sub __DataBind__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            literal.SetDataBoundString(0, System.Convert.ToString(Me.get_visible(Me.Eval("p")), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(Me.get_counter(Integer.Parse(Me.Eval("cnt").ToString())), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl2") & "';", System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, System.Convert.ToString(If(Me.Eval("IconCssClass").Equals(""), "btn stretched-link  d-flex flex-row flex-grow-1 justify-content-end px-0", "btn stretched-link  d-flex flex-row flex-grow-1 justify-content-end"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, System.Convert.ToString(Me.Eval("Text"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, System.Convert.ToString(Me.Eval("IconCssClass") & "  btn m-0 p-0 fa-2x stretched-link", System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(6, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl") & "';", System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template callback for the stores repeater.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As System.Web.UI.Control)
            Dim literal As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control18()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        ''' <summary>
        ''' Stores repeater at Controls index 9, bound to xmlDataSource2.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As System.Web.UI.WebControls.Repeater
            Dim repeater As New System.Web.UI.WebControls.Repeater()
            repeater.TemplateControl = Me
            repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
            repeater.DataSourceID = "xmlDataSource2"
            Return repeater
        End Function

        ''' <summary>
        ''' Row markup for the accounts repeater. It has the same slots as the production row, but
        ''' its inner div uses col instead of col-auto.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As System.Web.UI.DataBoundLiteralControl
            Dim literal As New System.Web.UI.DataBoundLiteralControl(9, 8)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & vbCrLf & StrDup(7, vbTab) & "<div class='")
            literal.SetStaticString(1, "'" & vbCrLf & StrDup(8, vbTab) & "style='")
            literal.SetStaticString(2, "'>" & vbCrLf & StrDup(8, vbTab) & "<div class=""col"">" & vbCrLf & StrDup(9, vbTab) & "<span class=""badge bg-info rounded-pill"">")
            literal.SetStaticString(3, "</span>" & vbCrLf & StrDup(9, vbTab) & "<a" & vbCrLf & StrDup(10, vbTab) & "onclick=""")
            literal.SetStaticString(4, """" & vbCrLf & StrDup(10, vbTab) & "style=""cursor: pointer""" & vbCrLf & StrDup(10, vbTab) & "class='")
            literal.SetStaticString(5, "'>" & vbCrLf & StrDup(10, vbTab))
            literal.SetStaticString(6, vbCrLf & StrDup(10, vbTab) & "<span>" & vbCrLf & StrDup(11, vbTab) & "<a" & vbCrLf & StrDup(12, vbTab) & "onclick=""")
            literal.SetStaticString(7, """" & vbCrLf & StrDup(12, vbTab) & "style=""cursor: pointer; position: relative;""" & vbCrLf & StrDup(12, vbTab) & "class='")
            literal.SetStaticString(8, "'>" & vbCrLf & StrDup(12, vbTab) & "</a>" & vbCrLf & StrDup(12, vbTab) & "</span>" & vbCrLf & vbCrLf & StrDup(9, vbTab) & "</a>" & vbCrLf & StrDup(8, vbTab) & "</div>" & vbCrLf & vbCrLf & vbCrLf & StrDup(7, vbTab) & "</div>" & vbCrLf & StrDup(6, vbTab))
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control21
            Return literal
        End Function

        ''' <summary>
        ''' Fills an accounts row like the production row; the only difference in output is a single
        ''' space in the class used for an empty IconCssClass.
        ''' </summary>
        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim container As System.Web.UI.WebControls.RepeaterItem = CType(literal.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            literal.SetDataBoundString(0, System.Convert.ToString("row list-group-item list-group-item-action " & If(Me.get_visible(Me.Eval("p")).Equals(""), "d-flex justify-content-end m-0 p-0 align-items-center", ""), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(Me.get_visible(Me.Eval("p")), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, System.Convert.ToString(Me.get_counter(Integer.Parse(Me.Eval("cnt").ToString())), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl2") & "';", System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, System.Convert.ToString(If(Me.Eval("IconCssClass").Equals(""), "btn stretched-link px-0", "btn stretched-link"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, System.Convert.ToString(Me.Eval("Text"), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(6, System.Convert.ToString("javascript:show_loading(); window.location = '" & Me.Eval("NavigateUrl") & "';", System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(7, System.Convert.ToString(Me.Eval("IconCssClass") & " text-dark btn m-0 p-0 fa-2x stretched-link", System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template callback for the accounts repeater.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As System.Web.UI.Control)
            Dim literal As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control21()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        ''' <summary>
        ''' Accounts repeater at Controls index 10, bound to xmlDataSource1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As System.Web.UI.WebControls.Repeater
            Dim repeater As New System.Web.UI.WebControls.Repeater()
            repeater.TemplateControl = Me
            repeater.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
            repeater.DataSourceID = "xmlDataSource1"
            Return repeater
        End Function

        ''' <summary>
        ''' Support label at Controls index 11, starting with empty text. FontUnit wraps a 16-pixel
        ''' Unit, so the font size is 16px.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlapp_support() As DevExpress.Web.ASPxLabel
            Dim label As New DevExpress.Web.ASPxLabel()
            Me.app_support = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ApplyStyleSheetThemeInternal()
            label.ID = "app_support"
            label.Text = ""
            label.Font.Size = New System.Web.UI.WebControls.FontUnit(New System.Web.UI.WebControls.Unit(16.0R, System.Web.UI.WebControls.UnitType.Pixel))
            Return label
        End Function

        ''' <summary>
        ''' Update button at Controls index 12. With Visible set to False it renders nothing until
        ''' code makes it visible. Its Click goes to the base class's update_link_Click.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdate_link() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim button As New DevExpress.Web.Bootstrap.BootstrapButton()
            Me.update_link = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "update_link"
            button.Text = "تحديث النظام"
            button.Font.Bold = False
            button.Visible = False
            RemoveHandler button.Click, AddressOf MyBase.update_link_Click
            AddHandler button.Click, AddressOf MyBase.update_link_Click
            Return button
        End Function

        ''' <summary>
        ''' Version label at Controls index 13, hidden on the server. __RenderContent also wraps it
        ''' in a div with display:none, so setting Visible alone does not show it in the browser.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlapp_ver() As DevExpress.Web.ASPxLabel
            Dim label As New DevExpress.Web.ASPxLabel()
            Me.app_ver = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ApplyStyleSheetThemeInternal()
            label.ID = "app_ver"
            label.Text = ""
            label.Visible = False
            label.Font.Italic = True
            Return label
        End Function

        ''' <summary>
        ''' Keyboard user control at Controls index 14. It is created with New, so
        ''' InitializeAsUserControl ties it to this page to set up its own content.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlinfo_keyboard() As usercontrols_info_keyboard_ascx
            Dim keyboard As New usercontrols_info_keyboard_ascx()
            Me.info_keyboard = keyboard
            keyboard.InitializeAsUserControl(Me.Page)
            keyboard.ID = "info_keyboard"
            Return keyboard
        End Function

        ''' <summary>
        ''' Builds the MainContent template. The order of AddParsedSubObject calls fixes each
        ''' child's index: sources 0 to 4, menu 5, repeaters 6 to 10 (settings, production, sales,
        ''' stores, accounts), support label 11, update button 12, version label 13 and keyboard 14.
        ''' __RenderContent renders by these indices, so inserting or moving a child shifts every
        ''' later one into the wrong place.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent(ByVal __ctrl As System.Web.UI.Control)
            Dim source1 As System.Web.UI.WebControls.XmlDataSource = Me.__BuildControlxmlDataSource1()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(source1)
            Dim source2 As System.Web.UI.WebControls.XmlDataSource = Me.__BuildControlxmlDataSource2()
            parser.AddParsedSubObject(source2)
            Dim source3 As System.Web.UI.WebControls.XmlDataSource = Me.__BuildControlxmlDataSource3()
            parser.AddParsedSubObject(source3)
            Dim source4 As System.Web.UI.WebControls.XmlDataSource = Me.__BuildControlxmlDataSource4()
            parser.AddParsedSubObject(source4)
            Dim source5 As System.Web.UI.WebControls.XmlDataSource = Me.__BuildControlxmlDataSource5()
            parser.AddParsedSubObject(source5)
            Dim topMenu As DevExpress.Web.Bootstrap.BootstrapMenu = Me.__BuildControlASPxRadioButtonList2()
            parser.AddParsedSubObject(topMenu)
            Dim settingsRepeater As System.Web.UI.WebControls.Repeater = Me.__BuildControl__control7()
            parser.AddParsedSubObject(settingsRepeater)
            Dim productionRepeater As System.Web.UI.WebControls.Repeater = Me.__BuildControl__control10()
            parser.AddParsedSubObject(productionRepeater)
            Dim salesRepeater As System.Web.UI.WebControls.Repeater = Me.__BuildControl__control13()
            parser.AddParsedSubObject(salesRepeater)
            Dim storesRepeater As System.Web.UI.WebControls.Repeater = Me.__BuildControl__control16()
            parser.AddParsedSubObject(storesRepeater)
            Dim accountsRepeater As System.Web.UI.WebControls.Repeater = Me.__BuildControl__control19()
            parser.AddParsedSubObject(accountsRepeater)
            Dim supportLabel As DevExpress.Web.ASPxLabel = Me.__BuildControlapp_support()
            parser.AddParsedSubObject(supportLabel)
            Dim updateButton As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlupdate_link()
            parser.AddParsedSubObject(updateButton)
            Dim versionLabel As DevExpress.Web.ASPxLabel = Me.__BuildControlapp_ver()
            parser.AddParsedSubObject(versionLabel)
            Dim keyboard As usercontrols_info_keyboard_ascx = Me.__BuildControlinfo_keyboard()
            parser.AddParsedSubObject(keyboard)
            ' From here the container renders through __RenderContent rather than its own child
            ' loop, so a child appears only if that method renders its index.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__RenderContent))
        End Sub

        ''' <summary>
        ''' Writes the content area from ranges of the shared string resource and inline literals,
        ''' rendering each child at its fixed index. parameterContainer is the MainContent container
        ''' filled by __BuildControlContent.
        ''' </summary>
        Private Sub __RenderContent(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            ' Copies a range of static markup from the shared resource by offset and length; the
            ' range only makes sense against the resource block set in FrameworkInitialize.
            Me.WriteUTF8ResourceString(__w, 7937, 6265, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & StrDup(2, vbTab))
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & StrDup(2, vbTab))
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & StrDup(2, vbTab))
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & StrDup(2, vbTab))
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 14202, 620, True)
            ' The top menu renders inside the navigation markup whose closing tags follow.
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write(vbCrLf & StrDup(5, vbTab) & "</div>" & vbCrLf & StrDup(4, vbTab) & "</div>" & vbCrLf & StrDup(3, vbTab) & "</nav>" & vbCrLf & vbCrLf & StrDup(2, vbTab) & "</div>" & vbCrLf & vbCrLf & vbTab & "</div>" & vbCrLf & vbCrLf & vbCrLf & vbTab & "<div class=""row align-items-start text-end align-top p-0 m-0 w-100""" & vbCrLf & StrDup(2, vbTab) & vbCrLf & StrDup(2, vbTab) & ">" & vbCrLf & vbCrLf & StrDup(2, vbTab) & "<div class=""col""" & vbCrLf & StrDup(3, vbTab))
            ' A column is hidden with style="display: none" when get_p_visible returns False for
            ' its key; its repeater is still built, bound and rendered. The keys are "5" for
            ' settings, "4" for production, "2;3" for sales and stores, and "1" for accounts.
            If Not Me.get_p_visible("5", True) Then __w.Write(vbCrLf & StrDup(3, vbTab) & "style=""display: none""" & vbCrLf & StrDup(3, vbTab))
            __w.Write(">" & vbCrLf & StrDup(3, vbTab) & vbCrLf & StrDup(3, vbTab) & "<div class=""list-group"">" & vbCrLf & StrDup(4, vbTab) & "<a href=""#"" class=""list-group-item active"">إعدادات النظام</a>" & vbCrLf & vbCrLf & vbCrLf & StrDup(4, vbTab) & "<div class=""list-group-item list-group-flush m-0 p-0"">" & vbCrLf & StrDup(5, vbTab))
            ' Settings rows.
            parameterContainer.Controls(6).RenderControl(__w)
            __w.Write(vbCrLf & StrDup(4, vbTab) & "</div>" & vbCrLf & StrDup(3, vbTab) & "</div>" & vbCrLf & StrDup(2, vbTab) & "</div>" & vbCrLf & StrDup(2, vbTab) & "<div class=""col""" & vbCrLf & StrDup(3, vbTab))
            If Not Me.get_p_visible("4", True) Then __w.Write(vbCrLf & StrDup(3, vbTab) & "style=""display: none""" & vbCrLf & StrDup(3, vbTab))
            __w.Write(">" & vbCrLf & StrDup(3, vbTab) & "<div class=""list-group"" >" & vbCrLf & StrDup(4, vbTab) & "<a href=""#"" class=""list-group-item active"">الإنتاج والتصنيع</a>" & vbCrLf & vbCrLf & StrDup(4, vbTab) & "<div class=""list-group-item list-group-flush m-0 p-0"">" & vbCrLf & StrDup(5, vbTab))
            ' Production rows.
            parameterContainer.Controls(7).RenderControl(__w)
            __w.Write(vbCrLf & StrDup(4, vbTab) & "</div>" & vbCrLf & vbCrLf & StrDup(3, vbTab) & "</div>" & vbCrLf & StrDup(2, vbTab) & "</div>" & vbCrLf & StrDup(2, vbTab) & "<div class=""col""" & vbCrLf & StrDup(3, vbTab))
            ' Sales and stores pass the same key "2;3", so they are always shown or hidden
            ' together.
            If Not Me.get_p_visible("2;3", True) Then __w.Write(vbCrLf & StrDup(3, vbTab) & "style=""display: none""" & vbCrLf & StrDup(3, vbTab))
            __w.Write(">" & vbCrLf & StrDup(3, vbTab) & "<div class=""list-group"">" & vbCrLf & StrDup(4, vbTab) & "<a href=""#"" class=""list-group-item active"">المبيعات والمشتريات</a>" & vbCrLf & vbCrLf & vbCrLf & StrDup(4, vbTab) & "<div class=""list-group-item list-group-flush m-0 p-0"">" & vbCrLf & StrDup(5, vbTab))
            ' Sales rows.
            parameterContainer.Controls(8).RenderControl(__w)
            __w.Write(vbCrLf & StrDup(4, vbTab) & "</div>" & vbCrLf & vbCrLf & StrDup(3, vbTab) & "</div>" & vbCrLf & StrDup(2, vbTab) & "</div>" & vbCrLf & StrDup(2, vbTab) & "<div class=""col""" & vbCrLf & StrDup(3, vbTab))
            If Not Me.get_p_visible("2;3", True) Then __w.Write(vbCrLf & StrDup(3, vbTab) & "style=""display: none""" & vbCrLf & StrDup(3, vbTab))
            __w.Write(">" & vbCrLf & StrDup(3, vbTab) & "<div class=""list-group"">" & vbCrLf & StrDup(4, vbTab) & "<a href=""#"" class=""list-group-item active"">المخازن</a>" & vbCrLf & vbCrLf & vbCrLf & StrDup(4, vbTab) & "<div class=""list-group-item list-group-flush m-0 p-0"">" & vbCrLf & StrDup(5, vbTab))
            ' Stores rows.
            parameterContainer.Controls(9).RenderControl(__w)
            __w.Write(vbCrLf & StrDup(4, vbTab) & "</div>" & vbCrLf & vbCrLf & StrDup(3, vbTab) & "</div>" & vbCrLf & StrDup(2, vbTab) & "</div>" & vbCrLf & StrDup(2, vbTab) & "<div class=""col""" & vbCrLf & StrDup(3, vbTab))
            If Not Me.get_p_visible("1", True) Then __w.Write(vbCrLf & StrDup(3, vbTab) & "style=""display: none""" & vbCrLf & StrDup(3, vbTab))
            __w.Write(">" & vbCrLf & vbCrLf & StrDup(3, vbTab) & "<div class=""list-group"">" & vbCrLf & StrDup(4, vbTab) & "<a href=""#"" class=""list-group-item active""" & vbCrLf & StrDup(5, vbTab) & ">الحسابات</a>" & vbCrLf & vbCrLf & StrDup(4, vbTab) & "<div class=""list-group-item list-group-flush m-0 p-0"">" & vbCrLf & StrDup(5, vbTab))
            ' Accounts rows, followed by another resource range that holds the markup up to the
            ' support label.
            parameterContainer.Controls(10).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 14822, 720, True)
            ' Support label, then the update button.
            parameterContainer.Controls(11).RenderControl(__w)
            __w.Write(vbCrLf & StrDup(3, vbTab))
            parameterContainer.Controls(12).RenderControl(__w)
            ' The wrapper written here carries style="display:none", so the version label at index
            ' 13 stays hidden in the browser even when it is visible on the server.
            __w.Write(vbCrLf & StrDup(2, vbTab) & "</div>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & "</div>" & vbCrLf & StrDup(2, vbTab) & vbCrLf & vbTab & "<div class=""col-12 d-flex justify-content-center w-100 p-0 m-0""" & vbCrLf & StrDup(2, vbTab) & "style=""display:none""" & vbCrLf & StrDup(2, vbTab) & ">" & vbCrLf & StrDup(2, vbTab))
            parameterContainer.Controls(13).RenderControl(__w)
            __w.Write(vbCrLf & vbTab & "</div>" & vbCrLf & "-->" & vbCrLf & "<div class=""row fixed-bottom m-0 p-0""  >" & vbCrLf & vbTab & vbCrLf & StrDup(3, vbTab) & "<div class=""col-12 d-flex justify-content-start p-1 m-1"">" & vbCrLf & StrDup(2, vbTab))
            ' The keyboard control renders in a row fixed to the bottom of the viewport; the last
            ' resource range closes the remaining markup.
            parameterContainer.Controls(14).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 15542, 669, True)
        End Sub

        ''' <summary>
        ''' Sets the master page, runs InitializeCulture before any child is created, and registers
        ''' the MainContent template. The name MainContent must match a ContentPlaceHolder ID in
        ''' Root3.master, or ASP.NET rejects the page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As default2_aspx)
            __ctrl.MasterPageFile = "~/Root3.master"
            Me.InitializeCulture()
            Me.AddContentTemplate("MainContent", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' A lone line break is the page's only direct child; everything visible goes through
            ' the content template.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' The base runs first, the resource pointer is set before the tree is built and rendered,
        ''' and the dependencies come from the shared field the constructor filled.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation: form, query string and cookie values are checked when
            ' first read and throw HttpRequestValidationException for potentially dangerous input.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1555304560
        End Function

        ''' <summary>
        ''' Passes the request to the Page pipeline unchanged; the override only makes the
        ''' IHttpHandler implementation explicit on this class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class

End Namespace
