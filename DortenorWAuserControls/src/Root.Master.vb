' Builds the control tree for the site's root master page. The tree has an HTML head with
' metadata, a title taken from the app_name setting, stylesheet and script bundles and a theme
' stylesheet. The body's form then holds a title link, a login area, a data-bound top menu and the
' content placeholder that content pages fill. FrameworkInitialize starts the build through
' __BuildControlTree, which calls one builder per element and appends each result to its parent in
' markup order, so the position of a call is the element's position in the HTML. Plain markup
' becomes literal controls, and some of it is read from a string resource that the constructor
' loads once and shares across instances. The top menu binds to an XML file, and each item's
' submenu hosts a site map control that, at data-binding time, gets its source from the item's
' NavigateUrl and renders each node through a six-slot HTML template.
Imports DortenorWA.userControls
Imports System.Configuration
Imports System.Globalization
Imports System.Web
Imports System.Web.Optimization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace Global.ASP
''' <summary>
''' Event handlers and helpers called through MyBase (HeadLoginStatus_LoggingOut,
''' ASPxMenu1_ItemDataBound, ASPxSiteMapControl1_DataBinding, get_visible, GetDataSource) come from
''' RootMaster.
''' </summary>
Public Class root_master
	Inherits Global.RootMaster

	''' <summary>
	''' Backing store for Template_Content. __BuildControlContent overwrites it with the content
	''' page's "Content" template whenever ContentTemplates is set, so a value assigned through the
	''' property survives only when there are no content templates.
	''' </summary>
	Private __Template_Content As ITemplate
	''' <summary>
	''' Shared by every instance. The first constructor call reads the string resource and later
	''' instances reuse it. FrameworkInitialize points each instance at it before any resource-based
	''' literal is created.
	''' </summary>
	Private Shared __initialized As Boolean
	Private Shared __stringResource As Object

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.AppRelativeVirtualPath = "~/Root.master"
		' The flag is set only after the read returns, so if the read throws, the flag stays unset
		' and the next instance tries again.
		If Not __initialized Then
			__stringResource = MyBase.ReadStringResource()
			__initialized = True
		End If
		' Registers the placeholder name that content pages target. The matching
		' ContentPlaceHolder control is created in __BuildControlContent.
		MyBase.ContentPlaceHolders.Add("content")
	End Sub

	''' <summary>
	''' Typed shortcuts to the request's profile and application object. CType throws
	''' InvalidCastException if the context holds a different type.
	''' </summary>
	Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
		Get
			Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
		End Get
	End Property

	Protected ReadOnly Property ApplicationInstance() As global_asax
		Get
			Return CType(Me.Context.ApplicationInstance, global_asax)
		End Get
	End Property

	''' <summary>
	''' Single-instance templating means the content template is instantiated once per page, so
	''' controls inside it can be reached directly.
	''' </summary>
	<TemplateContainer(GetType(Global.RootMaster)),
	 TemplateInstanceAttribute(TemplateInstance.Single)>
	Public Overridable Property Template_Content() As ITemplate
		Get
			Return __Template_Content
		End Get
		Set(ByVal value As ITemplate)
			__Template_Content = value
		End Set
	End Property

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control3() As HtmlMeta
		Dim __ctrl As New HtmlMeta()
		' HtmlMeta has no charset property, so the attribute is written through
		' IAttributeAccessor.
		CType(__ctrl, IAttributeAccessor).SetAttribute("charset", "UTF-8")
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control4() As HtmlTitle
		Dim __ctrl As New HtmlTitle()
		' The title text comes from a render delegate rather than child controls, so the app_name
		' setting is read on every render.
		__ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control4))
		Return __ctrl
	End Function

	Private Sub __Render__control4(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
		' The setting is written as-is, without HTML encoding. A missing key returns Nothing, and
		' writing Nothing outputs no text.
		__w.Write(ConfigurationManager.AppSettings("app_name"))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control5() As HtmlLink
		Dim __ctrl As New HtmlLink()
		CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
		CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
		' In __BuildControl__control2 this link sits between literal HTML comment markers, so it
		' reaches the browser inside a comment and is not loaded.
		__ctrl.Href = "DX.ashx?cssfile=~/Content/Site.css"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control6() As PlaceHolder
		Dim __ctrl As New PlaceHolder()
		' Bundle tags are produced at render time, so the optimization framework decides on each
		' request whether to emit one bundled URL or the individual file URLs.
		__ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control6))
		Return __ctrl
	End Function

	Private Sub __Render__control6(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
		Dim writer1 As HtmlTextWriter = __w
		' The order matters: the three stylesheet bundles come first, then jQuery, popper and
		' bootstrap, in the order bootstrap's scripts need, and the global script last, so each
		' script loads after the ones listed before it.
		Dim bundles1(2) As String
		bundles1(0) = "~/bundles/styles_r"
		bundles1(1) = "~/bundles/styles"
		bundles1(2) = "~/bundles/styles_bootstrap"
		' Styles.Render returns an IHtmlString, and HtmlEncode(Object) passes an IHtmlString's
		' markup through unescaped, so real link tags are written rather than escaped text.
		writer1.Write(HttpUtility.HtmlEncode(CObj(Styles.Render(bundles1))))
		Dim writer2 As HtmlTextWriter = __w
		Dim bundles2(1) As String
		bundles2(0) = "~/Content/vendors/font-awesome/css/styles_r"
		bundles2(1) = "~/Content/bootstrap-icons/font/styles_r"
		writer2.Write(HttpUtility.HtmlEncode(CObj(Styles.Render(bundles2))))
		Dim writer3 As HtmlTextWriter = __w
		Dim bundles3(2) As String
		bundles3(0) = "~/bundles/js_jquery"
		bundles3(1) = "~/bundles/js_popper"
		bundles3(2) = "~/bundles/js_bootstrap"
		' Scripts render here inside the head, so they load before any of the body markup is
		' parsed.
		writer3.Write(HttpUtility.HtmlEncode(CObj(Scripts.Render(bundles3))))
		Dim writer4 As HtmlTextWriter = __w
		Dim bundles4(0) As String
		bundles4(0) = "~/bundles/js_global_js"
		writer4.Write(HttpUtility.HtmlEncode(CObj(Scripts.Render(bundles4))))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlthemeLink() As HtmlLink
		Dim __ctrl As New HtmlLink()
		' The link is stored in themeLink and given an ID, so it can be reached both by field and
		' by ID. It is added after the bundle placeholder, so its rules come later in the cascade
		' than the bootstrap bundle's and win at equal specificity.
		themeLink = __ctrl
		__ctrl.Href = "DX.ashx?cssfile=~/bootstrap-themes-master/dist.v5/purple/bootstrap.min.css"
		CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
		__ctrl.ID = "themeLink"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlthemeLink2() As HtmlLink
		Dim __ctrl As New HtmlLink()
		' Built and stored like themeLink, but __BuildControl__control2 surrounds it with literal
		' comment markers, so the browser does not load it even though the field still refers to
		' it.
		themeLink2 = __ctrl
		__ctrl.Href = "DX.ashx?cssfile=~/bootstrap-themes-master/dist.v5/blazing-berry/bootstrap.css"
		CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
		__ctrl.ID = "themeLink2"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control7() As HtmlLink
		Dim __ctrl As New HtmlLink()
		' This link and the bootstrap-icons link below are emitted between literal comment
		' markers, so the browser loads neither of them.
		__ctrl.Href = "~/Content/vendors/font-awesome/css/font-awesome.css"
		CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control8() As HtmlLink
		Dim __ctrl As New HtmlLink()
		__ctrl.Href = "~/Content/bootstrap-icons/font/bootstrap-icons.css"
		CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control9() As HtmlMeta
		Dim __ctrl As New HtmlMeta()
		__ctrl.Name = "viewport"
		__ctrl.Content = "width=device-width, initial-scale=1, shrink-to-fit=no"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control10() As HtmlMeta
		Dim __ctrl As New HtmlMeta()
		CType(__ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Page-Enter")
		__ctrl.Content = "blendTrans(Duration=0)"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control11() As HtmlMeta
		Dim __ctrl As New HtmlMeta()
		CType(__ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Page-Exit")
		__ctrl.Content = "blendTrans(Duration=0)"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control2() As HtmlHead
		' Children are appended through IParserAccessor in the order of these calls, which is also
		' their order in the rendered head.
		Dim __ctrl As New HtmlHead("head")
		Dim __ctrl1 As HtmlMeta = __BuildControl__control3()
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(__ctrl1)
		Dim __ctrl2 As HtmlTitle = __BuildControl__control4()
		__parser.AddParsedSubObject(__ctrl2)
		' This literal opens an HTML comment and the next literal closes it. The link added
		' between them only becomes active if it is moved outside that pair.
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & vbTab & vbCrLf & "    <!-- moved to styles_r" & vbCrLf & vbTab))
		Dim __ctrl3 As HtmlLink = __BuildControl__control5()
		__parser.AddParsedSubObject(__ctrl3)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "-->" & vbCrLf & vbTab & "<!-- moved to scripts_r" & vbCrLf & vbTab & "<script src=""DX.ashx?jsfile=~/Scripts/jquery-3.7.0.min.js""></script>" & vbCrLf & vbTab & vbTab & "-->" & vbCrLf & vbTab & vbCrLf & vbTab & vbCrLf & vbCrLf & vbTab))
		Dim __ctrl4 As PlaceHolder = __BuildControl__control6()
		__parser.AddParsedSubObject(__ctrl4)
		Dim __ctrl5 As HtmlLink = __BuildControlthemeLink()
		__parser.AddParsedSubObject(__ctrl5)
		' Opens a comment that the literal after themeLink2 closes, so only the first theme link
		' is active.
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & vbTab & "<!--" & vbCrLf & vbTab))
		Dim __ctrl6 As HtmlLink = __BuildControlthemeLink2()
		__parser.AddParsedSubObject(__ctrl6)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & "-->" & vbCrLf & vbTab & vbCrLf & vbTab & vbCrLf & vbTab & "<!-- moved to styles_r" & vbCrLf & vbTab))
		Dim __ctrl7 As HtmlLink = __BuildControl__control7()
		__parser.AddParsedSubObject(__ctrl7)
		Dim __ctrl8 As HtmlLink = __BuildControl__control8()
		__parser.AddParsedSubObject(__ctrl8)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "-->" & vbCrLf & vbCrLf & vbTab & "<!-- moved to scripts_r" & vbCrLf & vbTab & "<script src=""/Scripts/jquery.min.js""></script>" & vbCrLf & vbTab & "<script src=""/Scripts/popper.min.js""></script>" & vbCrLf & vbTab & "<script src=""/Scripts/bootstrap.min.js""></script>" & vbCrLf & vbTab & vbCrLf & vbTab & vbTab & "-->" & vbCrLf & vbCrLf & vbTab & vbCrLf & vbTab))
		Dim __ctrl9 As HtmlMeta = __BuildControl__control9()
		__parser.AddParsedSubObject(__ctrl9)
		Dim __ctrl10 As HtmlMeta = __BuildControl__control10()
		__parser.AddParsedSubObject(__ctrl10)
		Dim __ctrl11 As HtmlMeta = __BuildControl__control11()
		__parser.AddParsedSubObject(__ctrl11)
		' The final block of head markup is read from the shared string resource. This relies on
		' FrameworkInitialize having set the resource pointer before the tree is built.
		__parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(0, 3040, False))
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlTitleLink() As HtmlAnchor
		Dim __ctrl As New HtmlAnchor()
		TitleLink = __ctrl
		__ctrl.ID = "TitleLink"
		__ctrl.HRef = "~/"
		' Like the page title, the anchor text is the app_name setting, written unencoded on every
		' render.
		__ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderTitleLink))
		Return __ctrl
	End Function

	Private Sub __RenderTitleLink(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
		__w.Write(ConfigurationManager.AppSettings("app_name"))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control13() As HtmlAnchor
		Dim __ctrl As New HtmlAnchor()
		' TemplateControl is set so the ~ path resolves against this master page rather than
		' against the control that instantiates the template.
		__ctrl.TemplateControl = Me
		__ctrl.HRef = "~/Account/Login.aspx"
		__ctrl.ID = "loginLink"
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(New LiteralControl("دخــول"))
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control12(ByVal __ctrl As Control)
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
		Dim __ctrl1 As HtmlAnchor = __BuildControl__control13()
		__parser.AddParsedSubObject(__ctrl1)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control16() As LoginName
		Dim __ctrl As New LoginName()
		__ctrl.ApplyStyleSheetSkin(Me.Page)
		__ctrl.ID = "HeadLoginName"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control15() As HtmlAnchor
		Dim __ctrl As New HtmlAnchor()
		__ctrl.TemplateControl = Me
		__ctrl.HRef = "~/Default.aspx"
		' The click handler cancels the anchor's own navigation and loads the account management
		' page into the first frame of the window. The HRef to Default.aspx is followed only when
		' the script does not run.
		CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "event.preventDefault();window.frames[0].location = '/Account/Manage.aspx';")
		__ctrl.Title = "Manage your account"
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
		Dim __ctrl1 As LoginName = __BuildControl__control16()
		__parser.AddParsedSubObject(__ctrl1)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control17() As LoginStatus
		Dim __ctrl As New LoginStatus()
		__ctrl.TemplateControl = Me
		__ctrl.ApplyStyleSheetSkin(Me.Page)
		__ctrl.ID = "HeadLoginStatus"
		' Logging out redirects to the site root. Removing the base handler before adding it
		' leaves exactly one subscription.
		__ctrl.LogoutAction = LogoutAction.Redirect
		__ctrl.LogoutText = "خــروج"
		__ctrl.LogoutPageUrl = "~/"
		RemoveHandler __ctrl.LoggingOut, AddressOf MyBase.HeadLoginStatus_LoggingOut
		AddHandler __ctrl.LoggingOut, AddressOf MyBase.HeadLoginStatus_LoggingOut
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control14(ByVal __ctrl As Control)
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "المستخدم <span class=""bold"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
		Dim __ctrl1 As HtmlAnchor = __BuildControl__control15()
		__parser.AddParsedSubObject(__ctrl1)
		__parser.AddParsedSubObject(New LiteralControl("</span>! [" & vbCrLf & "                                        "))
		Dim __ctrl2 As LoginStatus = __BuildControl__control17()
		__parser.AddParsedSubObject(__ctrl2)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "]" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlHeadLoginView() As LoginView
		Dim __ctrl As New LoginView()
		HeadLoginView = __ctrl
		__ctrl.ApplyStyleSheetSkin(Me.Page)
		' The login view shows the anonymous template's login link or the logged-in template,
		' depending on whether the request is authenticated. Each template is built from the
		' builder methods above whenever it is instantiated.
		__ctrl.AnonymousTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
		__ctrl.LoggedInTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
		__ctrl.ID = "HeadLoginView"
		__ctrl.EnableViewState = False
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control21() As DataBoundLiteralControl
		' Seven static strings and six data-bound strings render alternately, starting and ending
		' with a static one: static 0, bound 0, static 1, and so on, through bound 5 and static 6.
		' Each bound slot therefore lands inside the attribute or element that its neighbouring
		' static strings open and close.
		Dim __ctrl As New DataBoundLiteralControl(7, 6)
		__ctrl.TemplateControl = Me
		__ctrl.SetStaticString(0, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & "<div " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "class='")
		__ctrl.SetStaticString(1, "'" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "style='")
		__ctrl.SetStaticString(2, "'" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & ">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col d-flex flex-row align-items-center justify-content-center m-0"" dir=""ltr"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<a " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "onclick=""")
		__ctrl.SetStaticString(3, """" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "style=""cursor: pointer""" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "class=""btn-sm text-black fw-normal text-center flex-grow-1""" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & ">")
		__ctrl.SetStaticString(4, "<span><a " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " class='")
		__ctrl.SetStaticString(5, "'" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "onclick=""")
		__ctrl.SetStaticString(6, """" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "style=""cursor: pointer;position: relative;""" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "></span>" & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "</a>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & " </div>" & vbCrLf & vbTab & vbTab & vbTab & " ")
		' The bound slots are filled only when the node template's container raises DataBinding.
		AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control21
		Return __ctrl
	End Function

	''' <summary>
	''' Example: for a node with p "x", url2 "/a", title "Home", IconCssClass "fa fa-home" and url
	''' "/b", the output is a div with class 'row list-group-item …' and a style taken from
	''' get_visible("x"). Inside it is an anchor with onclick="javascript:menu_item_click2('/a');"
	''' and text Home, followed by a span holding an anchor with class 'fa fa-home fa-2x m-0' and
	''' onclick="javascript:menu_item_click2( '/b');".
	''' </summary>
	Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
		Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
		Dim Container As DevExpress.Web.NodeTemplateContainer = CType(target.BindingContainer, DevExpress.Web.NodeTemplateContainer)
		target.SetDataBoundString(0, Convert.ToString("row list-group-item list-group-item-action m-0 py-1 px-2", CultureInfo.CurrentCulture))
		' A missing p value becomes an empty string before get_visible is called, and the helper's
		' result is written into the style attribute. The bracketed names are read through the
		' data item's indexer, while title and url are read as properties.
		target.SetDataBoundString(1, Convert.ToString(MyBase.get_visible(If(Me.Eval("[p]") Is Nothing, "", Me.Eval("[p]").ToString())), CultureInfo.CurrentCulture))
		' url2 and url go inside single-quoted script strings without escaping, so neither value
		' may contain a single quote.
		target.SetDataBoundString(2, Convert.ToString(String.Concat(CObj("javascript:menu_item_click2('"), Me.Eval("[url2]"), CObj("');")), CultureInfo.CurrentCulture))
		target.SetDataBoundString(3, Convert.ToString(Me.Eval("title"), CultureInfo.CurrentCulture))
		target.SetDataBoundString(4, Convert.ToString(String.Concat(Me.Eval("[IconCssClass]"), CObj(" fa-2x m-0")), CultureInfo.CurrentCulture))
		target.SetDataBoundString(5, Convert.ToString(String.Concat(CObj("javascript:menu_item_click2( '"), Me.Eval("url"), CObj("');")), CultureInfo.CurrentCulture))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control20(ByVal __ctrl As Control)
		Dim __ctrl1 As DataBoundLiteralControl = __BuildControl__control21()
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(__ctrl1)
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control23() As DevExpress.Web.SiteMapColumn
		Dim __ctrl As New DevExpress.Web.SiteMapColumn()
		__ctrl.CssClass = "p-0 m-0"
		__ctrl.Paddings.Padding = New Unit(0.0R, UnitType.Pixel)
		__ctrl.Paddings.PaddingTop = New Unit(0.0R, UnitType.Pixel)
		__ctrl.Paddings.PaddingBottom = New Unit(0.0R, UnitType.Pixel)
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.SiteMapColumnCollection)
		Dim __ctrl1 As DevExpress.Web.SiteMapColumn = __BuildControl__control23()
		__ctrl.Add(__ctrl1)
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.Paddings)
		__ctrl.Padding = New Unit(0.0R, UnitType.Pixel)
		__ctrl.PaddingTop = New Unit(0.0R, UnitType.Pixel)
		__ctrl.PaddingBottom = New Unit(0.0R, UnitType.Pixel)
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control25(ByVal __ctrl As DevExpress.Web.BorderWrapper)
		__ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control27(ByVal __ctrl As DevExpress.Web.Paddings)
		__ctrl.Padding = New Unit(0.0R, UnitType.Pixel)
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control26(ByVal __ctrl As DevExpress.Web.ColumnSeparatorStyle)
		__ctrl.Width = New Unit(0.0R, UnitType.Pixel)
		__BuildControl__control27(__ctrl.Paddings)
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.BorderWrapper)
		__ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControl__control19() As DevExpress.Web.ASPxSiteMapControl
		Dim __ctrl As New DevExpress.Web.ASPxSiteMapControl()
		__ctrl.TemplateControl = Me
		__ctrl.SkinID = "none"
		__ctrl.ApplyStyleSheetSkin(Me.Page)
		__ctrl.ApplyStyleSheetThemeInternal()
		' Every site map node renders through __BuildControl__control20, so the node's HTML comes
		' entirely from the six-slot literal rather than from the control's default node layout.
		__ctrl.NodeTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control20))
		__ctrl.EnableViewState = False
		__ctrl.ID = "ASPxSiteMapControl1"
		__ctrl.CssClass = "p-0 m-0"
		__ctrl.DefaultLevelProperties.CssClass = "p-0 m-0"
		__ctrl.DefaultLevelProperties.ChildNodesPaddings.Padding = New Unit(0.0R, UnitType.Pixel)
		__ctrl.DefaultLevelProperties.ChildNodesPaddings.PaddingTop = New Unit(0.0R, UnitType.Pixel)
		__ctrl.DefaultLevelProperties.ChildNodesPaddings.PaddingBottom = New Unit(0.0R, UnitType.Pixel)
		__ctrl.DefaultLevelProperties.NodePaddings.Padding = New Unit(0.0R, UnitType.Pixel)
		__ctrl.DefaultLevelProperties.NodePaddings.PaddingTop = New Unit(0.0R, UnitType.Pixel)
		__ctrl.DefaultLevelProperties.NodePaddings.PaddingBottom = New Unit(0.0R, UnitType.Pixel)
		__ctrl.DefaultLevelProperties.BorderBottom.BorderWidth = New Unit(0.0R, UnitType.Pixel)
		__ctrl.DefaultLevelProperties.NodeSpacing = New Unit(0.0R, UnitType.Pixel)
		__ctrl.DefaultLevelProperties.VerticalAlign = VerticalAlign.Middle
		__ctrl.Border.BorderWidth = New Unit(0.0R, UnitType.Pixel)
		' The control lays out right to left, but the node template's inner div sets dir=ltr, so
		' each node's own content lays out left to right.
		__ctrl.RightToLeft = DevExpress.Utils.DefaultBoolean.True
		__ctrl.Width = New Unit(100.0R, UnitType.Percentage)
		__ctrl.Height = New Unit(100.0R, UnitType.Percentage)
		' Applies one zero-padded column, zero outer padding, zero border width and a zero-width
		' column separator, so nodes sit edge to edge.
		__BuildControl__control22(__ctrl.Columns)
		__BuildControl__control24(__ctrl.Paddings)
		__BuildControl__control25(__ctrl.Border)
		__BuildControl__control28(__ctrl.Border)
		__BuildControl__control26(__ctrl.ColumnSeparatorStyle)
		' Handlers run in the order they were added. This class's handler therefore sets
		' DataSource from the item's NavigateUrl before RootMaster's
		' ASPxSiteMapControl1_DataBinding runs. The remove-then-add pair keeps the base handler
		' subscribed exactly once.
		AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control19
		RemoveHandler __ctrl.DataBinding, AddressOf MyBase.ASPxSiteMapControl1_DataBinding
		AddHandler __ctrl.DataBinding, AddressOf MyBase.ASPxSiteMapControl1_DataBinding
		Return __ctrl
	End Function

	Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
		Dim target As DevExpress.Web.ASPxSiteMapControl = CType(sender, DevExpress.Web.ASPxSiteMapControl)
		Dim Container As DevExpress.Web.MenuItemTemplateContainer = CType(target.BindingContainer, DevExpress.Web.MenuItemTemplateContainer)
		' Eval reads the data item currently being bound, which is the menu item whose submenu
		' template holds this control. So each submenu gets whatever GetDataSource returns for its
		' parent item's URL. An item with no NavigateUrl value makes ToString throw.
		target.DataSource = MyBase.GetDataSource(Me.Eval("NavigateUrl").ToString())
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control18(ByVal __ctrl As Control)
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & "         "))
		Dim __ctrl1 As DevExpress.Web.ASPxSiteMapControl = __BuildControl__control19()
		__parser.AddParsedSubObject(__ctrl1)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control29(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapMenuCssClasses)
		__ctrl.Control = "top-menu"
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapMenuBootstrapSpecificSettings)
		__ctrl.NavbarMode = True
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControl__control31(ByVal __ctrl As DevExpress.Web.MenuClientSideEvents)
		' The client-side ItemClick event calls a global script function named menu_item_click,
		' which must exist in the page's scripts by the time an item is clicked.
		__ctrl.ItemClick = "menu_item_click"
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlASPxMenu1() As DevExpress.Web.Bootstrap.BootstrapMenu
		Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapMenu()
		ASPxMenu1 = __ctrl
		__ctrl.ApplyStyleSheetSkin(Me.Page)
		__ctrl.ApplyStyleSheetThemeInternal()
		__ctrl.SubMenuTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18))
		__ctrl.ID = "ASPxMenu1"
		' ClientInstanceName exposes the menu to script as topMenu.
		__ctrl.ClientInstanceName = "topMenu"
		' The data source is resolved by ID when binding happens. By then XmlDataSourceHeader,
		' which is added later in the same form, is already present.
		__ctrl.DataSourceID = "XmlDataSourceHeader"
		__ctrl.EnableViewState = False
		__ctrl.CssClasses.Menu = "navbar-nav nav-tabs"
		__ctrl.CssClasses.SubMenuItem = "p-0 m-0"
		__ctrl.ItemAutoWidth = False
		__ctrl.AllowSelectItem = True
		__ctrl.IconCssClassField = "IconCssClass"
		__ctrl.NavigateUrlField = "NavigateUrl"
		' Both the item name and the link come from NavigateUrl, so each item's name equals its
		' URL, and two XML entries with the same URL produce the same name.
		__ctrl.NameField = "NavigateUrl"
		__ctrl.TextField = "Text"
		__ctrl.ShowPopOutImages = DevExpress.Utils.DefaultBoolean.True
		' Item links open in the frame or window named ifMainContent rather than replacing this
		' page.
		__ctrl.Target = "ifMainContent"
		__BuildControl__control29(__ctrl.CssClasses)
		__BuildControl__control30(__ctrl.SettingsBootstrap)
		__BuildControl__control31(__ctrl.ClientSideEvents)
		' Removing before adding leaves RootMaster's ItemDataBound handler subscribed exactly
		' once.
		RemoveHandler __ctrl.ItemDataBound, AddressOf MyBase.ASPxMenu1_ItemDataBound
		AddHandler __ctrl.ItemDataBound, AddressOf MyBase.ASPxMenu1_ItemDataBound
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlContent() As ContentPlaceHolder
		Dim __ctrl As New ContentPlaceHolder()
		Content = __ctrl
		__ctrl.ID = "Content"
		' A content page that supplies a "Content" template has it instantiated here. Without one,
		' the placeholder renders only whitespace.
		If MyBase.ContentTemplates IsNot Nothing Then
			__Template_Content = CType(MyBase.ContentTemplates("Content"), ITemplate)
		End If
		If __Template_Content IsNot Nothing Then
			MyBase.InstantiateInContentPlaceHolder(__ctrl, __Template_Content)
		Else
			Dim __parser As IParserAccessor = __ctrl
			__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
		End If
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlXmlDataSourceHeader() As XmlDataSource
		Dim __ctrl As New XmlDataSource()
		XmlDataSourceHeader = __ctrl
		__ctrl.ID = "XmlDataSourceHeader"
		' Only Menu elements directly under the Menus root become top-level items. Their children
		' are reachable through the items' data.
		__ctrl.XPath = "/Menus/Menu"
		' The menu file path is read from the global resource named Resource, so it can differ by
		' the current UI culture.
		__ctrl.DataFile = Convert.ToString(MyBase.GetGlobalResourceObject("Resource", "top_menu"), CultureInfo.CurrentCulture)
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlXmlDataSourceHeader2() As XmlDataSource
		Dim __ctrl As New XmlDataSource()
		XmlDataSourceHeader2 = __ctrl
		__ctrl.ID = "XmlDataSourceHeader2"
		__ctrl.DataFile = "~/App_Data/SideMenu.sitemap"
		__ctrl.XPath = "/*/*/*"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlmenuSiteMapDataSource() As DevExpress.Web.ASPxSiteMapDataSource
		Dim __ctrl As New DevExpress.Web.ASPxSiteMapDataSource()
		menuSiteMapDataSource = __ctrl
		__ctrl.ID = "menuSiteMapDataSource"
		' Nodes come from the site map provider registered under this name in configuration.
		__ctrl.SiteMapProvider = "MenuSiteMapProvider"
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlform1() As HtmlForm
		Dim __ctrl As New HtmlForm()
		form1 = __ctrl
		__ctrl.ID = "form1"
		Dim __parser As IParserAccessor = __ctrl
		' Opening header markup is read from the shared string resource, so this also depends on
		' the pointer set in FrameworkInitialize.
		__parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(3040, 285, True))
		Dim __ctrl1 As HtmlAnchor = __BuildControlTitleLink()
		__parser.AddParsedSubObject(__ctrl1)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""loginControl m-0 px-1 pt-2"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
		Dim __ctrl2 As LoginView = __BuildControlHeadLoginView()
		__parser.AddParsedSubObject(__ctrl2)
		' The markup between the login area and the menu also comes from the shared string
		' resource.
		__parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(3325, 716, True))
		Dim __ctrl3 As DevExpress.Web.Bootstrap.BootstrapMenu = __BuildControlASPxMenu1()
		__parser.AddParsedSubObject(__ctrl3)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & " " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</nav>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & "<div class=""row p-0 m-0 h-100 flex-grow-1"">" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & "<div class=""col p-0 m-0"">" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
		Dim __ctrl4 As ContentPlaceHolder = __BuildControlContent()
		__parser.AddParsedSubObject(__ctrl4)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & vbTab))
		Dim __ctrl5 As XmlDataSource = __BuildControlXmlDataSourceHeader()
		__parser.AddParsedSubObject(__ctrl5)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
		Dim __ctrl6 As XmlDataSource = __BuildControlXmlDataSourceHeader2()
		__parser.AddParsedSubObject(__ctrl6)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "        "))
		Dim __ctrl7 As DevExpress.Web.ASPxSiteMapDataSource = __BuildControlmenuSiteMapDataSource()
		__parser.AddParsedSubObject(__ctrl7)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbCrLf & vbTab))
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Function __BuildControlBody() As HtmlGenericControl
		' The body gets an ID and is stored in Body, so its attributes can be reached on the
		' server. Its only control child is form1, surrounded by whitespace.
		Dim __ctrl As New HtmlGenericControl("body")
		Body = __ctrl
		__ctrl.ID = "Body"
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab))
		Dim __ctrl1 As HtmlForm = __BuildControlform1()
		__parser.AddParsedSubObject(__ctrl1)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
		Return __ctrl
	End Function

	<System.Diagnostics.DebuggerNonUserCode()>
	Private Sub __BuildControlTree(ByVal __ctrl As root_master)
		Dim __parser As IParserAccessor = __ctrl
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
		Dim __ctrl1 As HtmlHead = __BuildControl__control2()
		__parser.AddParsedSubObject(__ctrl1)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf))
		Dim __ctrl2 As HtmlGenericControl = __BuildControlBody()
		__parser.AddParsedSubObject(__ctrl2)
		__parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</html>" & vbCrLf))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub FrameworkInitialize()
		MyBase.FrameworkInitialize()
		' The string resource pointer must be set before __BuildControlTree runs, because the head
		' and form builders create literals that read from that resource.
		MyBase.SetStringResourcePointer(__stringResource, 0)
		__BuildControlTree(Me)
	End Sub
End Class
End Namespace
