' Builds the whole page shell of a master page: an HTML head with meta tags, stylesheet links and
' script/style bundles, and a body holding one form. The form contains a full-window vertical
' ASPxSplitter with a "Header" pane (site title link plus a login area) and a "Content" pane
' holding the "Content" placeholder that content pages fill. FrameworkInitialize drives
' everything: it points the base at the shared string resource and then calls __BuildControlTree,
' which calls the head, body, form, splitter and pane builders top-down. Each builder creates one
' control, sets its properties, appends its children in markup order and returns it to its caller.
Imports DortenorWA.userControls
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Optimization
Imports DevExpress.Web

Namespace Global.ASP

''' <summary>
''' Master page class that builds its control tree in code. It relies on RootMaster2 for the
''' string-resource helpers, the content-template plumbing, the HeadLoginStatus_LoggingOut handler
''' and the control members assigned below.
''' </summary>
Public Class root2_master
    Inherits Global.RootMaster2

    ''' <summary>
    ''' Holds the template a content page supplies for the "Content" region. __BuildControlContent
    ''' fills it. If it stays Nothing, the placeholder only gets whitespace.
    ''' </summary>
    Private __Template_Content As ITemplate
    ''' <summary>
    ''' Shared by all instances, so the string resource is read only once per application domain, by
    ''' the first constructor that runs.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode()> _
    Public Sub New()
        ' Records the app-relative path of the markup this class renders. "~/" URLs on controls
        ' that use this master as their TemplateControl are resolved against it.
        MyBase.AppRelativeVirtualPath = "~/Root2.master"
        ' Only the first instance reads the resource. Later instances reuse the cached object that
        ' FrameworkInitialize hands back to the base.
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
        ' Registers the placeholder name so content pages can target it. The matching template is
        ' looked up as "Content" in __BuildControlContent.
        MyBase.ContentPlaceHolders.Add("content")
    End Sub

    ''' <summary>
    ''' CType throws InvalidCastException if the request's profile object is of some other type.
    ''' </summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as Profile: the cast fails at run time if the application instance is not
    ''' global_asax.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' TemplateInstance.Single means the template is instantiated once, so controls declared inside
    ''' it can be reached directly as members rather than per item.
    ''' </summary>
    <TemplateContainer(GetType(ASPxSplitter))> _
    <TemplateInstance(TemplateInstance.Single)> _
    Public Overridable Property Template_Content() As ITemplate
        Get
            Return __Template_Content
        End Get
        Set(ByVal value As ITemplate)
            __Template_Content = value
        End Set
    End Property

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As HtmlMeta
        Dim __ctrl As New HtmlMeta()
        ' HtmlMeta has no charset property, so the attribute is written raw through
        ' IAttributeAccessor and renders as charset="UTF-8".
        CType(__ctrl, IAttributeAccessor).SetAttribute("charset", "UTF-8")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As HtmlTitle
        Dim __ctrl As New HtmlTitle()
        Dim __parser As IParserAccessor = __ctrl
        ' The title's text is a single fixed literal, so the browser title never varies by page.
        __parser.AddParsedSubObject(New LiteralControl("دفتر الأرقام"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As HtmlLink
        Dim __ctrl As New HtmlLink()
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        ' Href targets a handler path whose query string names the stylesheet, instead of linking
        ' the .css file directly.
        __ctrl.Href = "DX.ashx?cssfile=~/Content/Site.css"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As HtmlLink
        Dim __ctrl As New HtmlLink()
        __ctrl.Href = "~/Content/bootstrap.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As HtmlLink
        Dim __ctrl As New HtmlLink()
        __ctrl.Href = "DX.ashx?cssfile=~/Content/bootstrap.min.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As HtmlMeta
        Dim __ctrl As New HtmlMeta()
        __ctrl.Name = "viewport"
        __ctrl.Content = "width=device-width, initial-scale=1, shrink-to-fit=no"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As PlaceHolder
        Dim __ctrl As New PlaceHolder()
        ' The placeholder has no children. SetRenderMethodDelegate makes it render by calling
        ' __Render__control9, so the bundle tags are produced at render time, not at build time.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control9))
        Return __ctrl
    End Function

    Private Sub __Render__control9(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Scripts.Render and Styles.Render return IHtmlString. HttpUtility.HtmlEncode(Object)
        ' returns an IHtmlString's ToHtmlString() unchanged, so the script and link tags reach the
        ' page as markup, not escaped text.
        __w.Write(HttpUtility.HtmlEncode(CObj(Scripts.Render("~/bundles/scripts_r2"))))
        __w.Write(HttpUtility.HtmlEncode(CObj(Styles.Render("~/bundles/styles_r2"))))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As HtmlLink
        Dim __ctrl As New HtmlLink()
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        __ctrl.Href = "DX.ashx?cssfile=~/Content/bootstrap.css"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As HtmlMeta
        Dim __ctrl As New HtmlMeta()
        CType(__ctrl, IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
        __ctrl.Content = "IE=edge"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As HtmlMeta
        Dim __ctrl As New HtmlMeta()
        __ctrl.Name = "viewport"
        __ctrl.Content = "width=device-width, initial-scale=1"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As HtmlLink
        Dim __ctrl As New HtmlLink()
        __ctrl.Href = "DX.ashx?jsfile=~/Content/bootstrap.min.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control2() As HtmlHead
        ' Children are appended in the order the browser will see them. Moving an
        ' AddParsedSubObject call moves that tag in the output, and the literal controls carry the
        ' raw markup between tags.
        Dim __ctrl As New HtmlHead("head")
        Dim __ctrl1 As HtmlMeta = __BuildControl__control3()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As HtmlTitle = __BuildControl__control4()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <!-- moved to styles_r2" & vbCrLf & "    "))
        Dim __ctrl3 As HtmlLink = __BuildControl__control5()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As HtmlLink = __BuildControl__control6()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As HtmlLink = __BuildControl__control7()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        -->" & vbCrLf & "   "))
        Dim __ctrl6 As HtmlMeta = __BuildControl__control8()
        __parser.AddParsedSubObject(__ctrl6)
        ' Appends a literal whose text is read from the shared string resource. This works only
        ' because FrameworkInitialize set the resource pointer before building the tree.
        __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(5723, 265, True))
        ' The bundle placeholder sits after the viewport meta and the resource literal, so bundle
        ' tags render at that point in the head.
        Dim __ctrl7 As PlaceHolder = __BuildControl__control9()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "       <!-- Meta tags and CSS reference needed for bootstrap " & vbCrLf & vbCrLf & "            "))
        Dim __ctrl8 As HtmlLink = __BuildControl__control10()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As HtmlMeta = __BuildControl__control11()
        __parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As HtmlMeta = __BuildControl__control12()
        __parser.AddParsedSubObject(__ctrl10)
        Dim __ctrl11 As HtmlLink = __BuildControl__control13()
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    -->" & vbCrLf & "  " & vbCrLf & vbCrLf & vbCrLf))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control16(ByVal __ctrl As Paddings)
        ' Zero padding, applied through Styles.Pane in __BuildControl__control15, reaches every
        ' pane of the splitter.
        __ctrl.Padding = New WebControls.Unit(0.0R, WebControls.UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control17(ByVal __ctrl As BorderWrapper)
        __ctrl.BorderWidth = New WebControls.Unit(0.0R, WebControls.UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control15(ByVal __ctrl As SplitterPaneStyle)
        ' Default pane look: no padding and no border, so panes meet edge to edge. Each pane's own
        ' PaneStyle later adds a 1px bottom border.
        __BuildControl__control16(__ctrl.Paddings)
        __BuildControl__control17(__ctrl.Border)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As SplitterStyles)
        __BuildControl__control15(__ctrl.Pane)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control21(ByVal __ctrl As Border)
        __ctrl.BorderWidth = New WebControls.Unit(1.0R, WebControls.UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control20(ByVal __ctrl As SplitterPaneStyle)
        ' Header pane class. The 1px bottom border set next draws the line between the header and
        ' the content pane.
        __ctrl.CssClass = "headerPaneX"
        __BuildControl__control21(__ctrl.BorderBottom)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlTitleLink() As HtmlAnchor
        Dim __ctrl As New HtmlAnchor()
        ' The member is assigned before any properties are set, so code that reads TitleLink sees
        ' this exact instance.
        TitleLink = __ctrl
        __ctrl.ID = "TitleLink"
        ' "~/" resolves to the application root when rendered, so the title always links home.
        __ctrl.HRef = "~/"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("دفتر الأرقام"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As HtmlAnchor
        Dim __ctrl As New HtmlAnchor()
        ' This anchor is created inside a LoginView template container. Setting TemplateControl to
        ' the master makes "~/Account/Login.aspx" resolve against this master's path.
        __ctrl.TemplateControl = Me
        __ctrl.HRef = "~/Account/Login.aspx"
        __ctrl.ID = "loginLink"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("دخــول"))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control23(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl1 As HtmlAnchor = __BuildControl__control24()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As LoginName
        Dim __ctrl As New LoginName()
        ' The skin is applied before the ID and other properties, so values set explicitly
        ' afterwards win over skin values.
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "HeadLoginName"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As HtmlAnchor
        Dim __ctrl As New HtmlAnchor()
        __ctrl.TemplateControl = Me
        __ctrl.HRef = "~/Account/Manage.aspx"
        ' Tooltip shown on hover over the account link that wraps the user's login name.
        __ctrl.Title = "Manage your account"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim __ctrl1 As LoginName = __BuildControl__control27()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As LoginStatus
        Dim __ctrl As New LoginStatus()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "HeadLoginStatus"
        ' Redirect with LogoutPageUrl "~/" sends the browser to the application root after
        ' sign-out, instead of refreshing the current page.
        __ctrl.LogoutAction = LogoutAction.Redirect
        __ctrl.LogoutText = "خــروج"
        __ctrl.LogoutPageUrl = "~/"
        ' Removing before adding keeps HeadLoginStatus_LoggingOut attached exactly once to this
        ' control, even if this sequence runs again on the same instance.
        RemoveHandler __ctrl.LoggingOut, AddressOf MyBase.HeadLoginStatus_LoggingOut
        AddHandler __ctrl.LoggingOut, AddressOf MyBase.HeadLoginStatus_LoggingOut
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control25(ByVal __ctrl As Control)
        ' Template body for signed-in users. It renders as: Welcome, then a bold account link
        ' showing the login name, then "!" and the logout control in square brackets.
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Welcome <span class=""bold"">" & vbCrLf & "                                            "))
        Dim __ctrl1 As HtmlAnchor = __BuildControl__control26()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl("                                        </span>! [" & vbCrLf & "                                        "))
        Dim __ctrl2 As LoginStatus = __BuildControl__control28()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        ]" & vbCrLf & "                                    "))
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlHeadLoginView() As LoginView
        Dim __ctrl As New LoginView()
        HeadLoginView = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        ' LoginView picks one of the two compiled templates per request from the current
        ' authentication state. Each CompiledTemplateBuilder calls its build method on the
        ' container LoginView creates.
        __ctrl.AnonymousTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control23))
        __ctrl.LoggedInTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25))
        __ctrl.ID = "HeadLoginView"
        ' With view state off, the chosen template is rebuilt on every request from the current
        ' sign-in state, and nothing is restored from an earlier post.
        __ctrl.EnableViewState = False
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlSplitterContentControl1() As SplitterContentControl
        Dim __ctrl As New SplitterContentControl()
        SplitterContentControl1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "SplitterContentControl1"
        Dim __parser As IParserAccessor = __ctrl
        ' Opens the header markup wrappers (headerTop, templateTitle) that surround the title
        ' link. The next literals close them and open loginControl around the login view.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                        <div class=""headerTop"">" & vbCrLf & "                            <div class=""templateTitle"">" & vbCrLf & "                                "))
        Dim __ctrl1 As HtmlAnchor = __BuildControlTitleLink()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            <div class=""loginControl"">" & vbCrLf & "                                "))
        Dim __ctrl2 As LoginView = __BuildControlHeadLoginView()
        __parser.AddParsedSubObject(__ctrl2)
        ' The remaining header markup comes from the string resource, again relying on the pointer
        ' set in FrameworkInitialize.
        __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(5988, 285, True))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control22(ByVal __ctrl As ContentControlCollection)
        ' Each pane gets one content control. Its children form everything the pane renders.
        Dim __ctrl1 As SplitterContentControl = __BuildControlSplitterContentControl1()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As SplitterPane
        Dim __ctrl As New SplitterPane()
        ' AutoHeight sizes the header pane to its content, so the content pane below takes the
        ' remaining height of the full-screen splitter.
        __ctrl.Name = "Header"
        __ctrl.AutoHeight = True
        __BuildControl__control20(__ctrl.PaneStyle)
        __BuildControl__control22(__ctrl.ContentCollection)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control31(ByVal __ctrl As Border)
        __ctrl.BorderWidth = New WebControls.Unit(1.0R, WebControls.UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control30(ByVal __ctrl As SplitterPaneStyle)
        __ctrl.CssClass = "mainContentPane"
        __BuildControl__control31(__ctrl.BorderBottom)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlContent() As ContentPlaceHolder
        Dim __ctrl As New ContentPlaceHolder()
        ' The member is assigned first so content-page code and the base can reach this
        ' placeholder.
        Content = __ctrl
        __ctrl.ID = "Content"
        ' ContentTemplates is Nothing when no content page supplies templates. The lookup is then
        ' skipped and __Template_Content keeps whatever value it already had.
        If MyBase.ContentTemplates IsNot Nothing Then
            __Template_Content = CType(MyBase.ContentTemplates("Content"), ITemplate)
        End If
        If __Template_Content IsNot Nothing Then
            ' The content page's template is instantiated inside this placeholder. Otherwise only
            ' whitespace is added, and the region renders empty.
            MyBase.InstantiateInContentPlaceHolder(__ctrl, __Template_Content)
        Else
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End If
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlSplitterContentControl3() As SplitterContentControl
        Dim __ctrl As New SplitterContentControl()
        SplitterContentControl3 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "SplitterContentControl3"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                       " & vbCrLf & "                        "))
        Dim __ctrl1 As ContentPlaceHolder = __BuildControlContent()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          " & vbCrLf & "                    "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control32(ByVal __ctrl As ContentControlCollection)
        Dim __ctrl1 As SplitterContentControl = __BuildControlSplitterContentControl3()
        __ctrl.Add(__ctrl1)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control34(ByVal __ctrl As Border)
        __ctrl.BorderWidth = New WebControls.Unit(1.0R, WebControls.UnitType.Pixel)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control33(ByVal __ctrl As SplitterPaneStyle)
        __ctrl.BackColor = Global.System.Drawing.Color.White
        __BuildControl__control34(__ctrl.BorderBottom)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As SplitterPane
        Dim __ctrl As New SplitterPane()
        __ctrl.Name = "Content"
        ' Names the iframe the pane creates when it shows a ContentUrl.
        __ctrl.ContentUrlIFrameName = "contentUrlPane"
        ' Both style builders write to the same PaneStyle object. The result combines the
        ' mainContentPane class, a white background and a 1px bottom border, set twice to the same
        ' value.
        __BuildControl__control30(__ctrl.PaneStyle)
        __BuildControl__control33(__ctrl.PaneStyle)
        __BuildControl__control32(__ctrl.ContentCollection)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControl__control18(ByVal __ctrl As SplitterPaneCollection)
        ' With vertical orientation, the order of Add sets stacking: Header first at the top,
        ' Content below it.
        Dim __ctrl1 As SplitterPane = __BuildControl__control19()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As SplitterPane = __BuildControl__control29()
        __ctrl.Add(__ctrl2)
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlASPxSplitter1() As ASPxSplitter
        Dim __ctrl As New ASPxSplitter()
        ASPxSplitter1 = __ctrl
        ' Skin and theme are applied before the explicit settings, so the properties below take
        ' precedence over themed values.
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "ASPxSplitter1"
        __ctrl.AllowResize = False
        __ctrl.Orientation = WebControls.Orientation.Vertical
        ' FullscreenMode with 100% width and height makes the splitter fill the browser window.
        ' Resizing and the separator are switched off, so users cannot drag the pane boundary.
        __ctrl.FullscreenMode = True
        __ctrl.SeparatorVisible = False
        __ctrl.Height = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
        __ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
        __ctrl.EnableHierarchyRecreation = False
        __BuildControl__control14(__ctrl.Styles)
        __BuildControl__control18(__ctrl.Panes)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlXmlDataSourceHeader() As XmlDataSource
        Dim __ctrl As New XmlDataSource()
        XmlDataSourceHeader = __ctrl
        __ctrl.ID = "XmlDataSourceHeader"
        __ctrl.DataFile = "~/App_Data/TopMenu.xml"
        __ctrl.XPath = "/items/*"
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlform1() As HtmlForm
        Dim __ctrl As New HtmlForm()
        form1 = __ctrl
        __ctrl.ID = "form1"
        Dim __parser As IParserAccessor = __ctrl
        ' The form's children are the splitter and then the data source, separated by whitespace
        ' literals.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & vbCrLf & vbCrLf & "    "))
        Dim __ctrl1 As ASPxSplitter = __BuildControlASPxSplitter1()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf))
        Dim __ctrl2 As XmlDataSource = __BuildControlXmlDataSourceHeader()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & "        " & vbCrLf & "        " & vbCrLf & "    "))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlBody() As HtmlGenericControl
        ' Body is a generic server control, so code can set attributes on the body tag through the
        ' Body member.
        Dim __ctrl As New HtmlGenericControl("body")
        Body = __ctrl
        __ctrl.ID = "Body"
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim __ctrl1 As HtmlForm = __BuildControlform1()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        Return __ctrl
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As root2_master)
        Dim __parser As IParserAccessor = __ctrl
        ' The doctype and opening html tag go out as one literal before the head, so they are
        ' always the first output.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        Dim __ctrl1 As HtmlHead = __BuildControl__control2()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim __ctrl2 As HtmlGenericControl = __BuildControlBody()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</html>"))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        ' Order matters: the base initializes first, then the string resource pointer is set, and
        ' only then is the tree built. The resource-based literals inside the head and header read
        ' from that pointer as they are created.
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub

End Class

End Namespace
