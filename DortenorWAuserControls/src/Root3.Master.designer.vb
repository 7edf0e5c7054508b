Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class root3_master
    Inherits Global.RootMaster3

    Private __Template_MainContent As System.Web.UI.ITemplate

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/Root3.master"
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

    Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single), System.Web.UI.TemplateContainer(GetType(Global.RootMaster3))>
    Public Overridable Property Template_MainContent As System.Web.UI.ITemplate
        Get
            Return Me.__Template_MainContent
        End Get
        Set(value As System.Web.UI.ITemplate)
            Me.__Template_MainContent = value
        End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlMeta
        Dim meta As System.Web.UI.HtmlControls.HtmlMeta = New System.Web.UI.HtmlControls.HtmlMeta()
        CType(meta, System.Web.UI.IAttributeAccessor).SetAttribute("charset", "UTF-8")
        Return meta
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlTitle
        Dim titleControl As System.Web.UI.HtmlControls.HtmlTitle = New System.Web.UI.HtmlControls.HtmlTitle()
        titleControl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control4))
        Return titleControl
    End Function

    Private Sub __Render__control4(writer As System.Web.UI.HtmlTextWriter, parameterContainer As System.Web.UI.Control)
        writer.Write(System.Configuration.ConfigurationManager.AppSettings("app_name"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlthemeLink2() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.themeLink2 = link
        link.Href = "DX.ashx?csfile=~/bootstrap-themes-master/dist.v5/blazing-berry/bootstrap.css"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        link.ID = "themeLink2"
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControljs_jquery() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.js_jquery = link
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "preload")
        link.ID = "js_jquery"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("as", "script")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControljs_bootstrap() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.js_bootstrap = link
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "preload")
        link.ID = "js_bootstrap"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("as", "script")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControljs_chartjs_min() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.js_chartjs_min = link
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "preload")
        link.ID = "js_chartjs_min"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("as", "script")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControljs_chartjs_label() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.js_chartjs_label = link
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "preload")
        link.ID = "js_chartjs_label"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("as", "script")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlstyles() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.styles = link
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "preload")
        link.ID = "styles"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("as", "style")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlstyles_r3() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.styles_r3 = link
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "preload")
        link.ID = "styles_r3"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("as", "style")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlstyles_r() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.styles_r = link
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "preload")
        link.ID = "styles_r"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("as", "style")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlthemeLink() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        Me.themeLink = link
        link.Href = "DX.ashx?csfile=~/bootstrap-themes-master/dist.v5/purple/bootstrap.min.css"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        link.ID = "themeLink"
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control5() As System.Web.UI.WebControls.PlaceHolder
        Dim holder As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
        holder.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control5))
        Return holder
    End Function

    Private Sub __Render__control5(writer As System.Web.UI.HtmlTextWriter, parameterContainer As System.Web.UI.Control)
        Dim styleWriter As System.Web.UI.HtmlTextWriter = writer
        Dim styleBundles(2) As String
        styleBundles(0) = "~/bundles/styles"
        styleBundles(1) = "~/bundles/styles_r3"
        styleBundles(2) = "~/Content/vendors/font-awesome/css/styles_r"
        styleWriter.Write(System.Web.HttpUtility.HtmlEncode(Global.System.Web.Optimization.Styles.Render(styleBundles)))
        Dim scriptWriter As System.Web.UI.HtmlTextWriter = writer
        Dim scriptBundles(3) As String
        scriptBundles(0) = "~/bundles/js_jquery"
        scriptBundles(1) = "~/bundles/js_bootstrap"
        scriptBundles(2) = "~/bundles/js_chartjs_min"
        scriptBundles(3) = "~/bundles/js_chartjs_label"
        scriptWriter.Write(System.Web.HttpUtility.HtmlEncode(Global.System.Web.Optimization.Scripts.Render(scriptBundles)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control6() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        link.Href = "DX.ashx?cssfile=~/Content/Site.css"
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control7() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
        link.Href = "~/Content/vendors/font-awesome/css/font-awesome.css"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control8() As System.Web.UI.HtmlControls.HtmlMeta
        Dim meta As System.Web.UI.HtmlControls.HtmlMeta = New System.Web.UI.HtmlControls.HtmlMeta()
        meta.Name = "viewport"
        meta.Content = "width=device-width, initial-scale=1, shrink-to-fit=no"
        Return meta
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control9() As System.Web.UI.HtmlControls.HtmlMeta
        Dim meta As System.Web.UI.HtmlControls.HtmlMeta = New System.Web.UI.HtmlControls.HtmlMeta()
        CType(meta, System.Web.UI.IAttributeAccessor).SetAttribute("http-equiv", "Page-Enter")
        meta.Content = "blendTrans(Duration=0)"
        Return meta
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control10() As System.Web.UI.HtmlControls.HtmlMeta
        Dim meta As System.Web.UI.HtmlControls.HtmlMeta = New System.Web.UI.HtmlControls.HtmlMeta()
        CType(meta, System.Web.UI.IAttributeAccessor).SetAttribute("http-equiv", "Page-Exit")
        meta.Content = "blendTrans(Duration=0)"
        Return meta
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
        Dim head As System.Web.UI.HtmlControls.HtmlHead = New System.Web.UI.HtmlControls.HtmlHead("head")
        Dim charsetMeta As System.Web.UI.HtmlControls.HtmlMeta = Me.__BuildControl__control3()
        Dim parser As System.Web.UI.IParserAccessor = head
        parser.AddParsedSubObject(charsetMeta)
        Dim titleControl As System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control4()
        parser.AddParsedSubObject(titleControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbCrLf & "     " & vbCrLf & vbTab & " <!--" & vbCrLf & "    " & vbTab))
        Dim themeLink2Control As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControlthemeLink2()
        parser.AddParsedSubObject(themeLink2Control)
        Dim jqueryLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControljs_jquery()
        parser.AddParsedSubObject(jqueryLink)
        Dim bootstrapLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControljs_bootstrap()
        parser.AddParsedSubObject(bootstrapLink)
        Dim chartjsMinLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControljs_chartjs_min()
        parser.AddParsedSubObject(chartjsMinLink)
        Dim chartjsLabelLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControljs_chartjs_label()
        parser.AddParsedSubObject(chartjsLabelLink)
        Dim stylesLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControlstyles()
        parser.AddParsedSubObject(stylesLink)
        Dim stylesR3Link As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControlstyles_r3()
        parser.AddParsedSubObject(stylesR3Link)
        Dim stylesRLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControlstyles_r()
        parser.AddParsedSubObject(stylesRLink)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "         " & vbCrLf & "         -->" & vbCrLf & "   " & vbCrLf & "          " & vbCrLf & vbTab))
        Dim themeLinkControl As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControlthemeLink()
        parser.AddParsedSubObject(themeLinkControl)
        Dim bundlesHolder As System.Web.UI.WebControls.PlaceHolder = Me.__BuildControl__control5()
        parser.AddParsedSubObject(bundlesHolder)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    <!-- moved to styles_r3" & vbCrLf & "    "))
        Dim siteCssLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control6()
        parser.AddParsedSubObject(siteCssLink)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        -->" & vbCrLf & vbTab & "<!-- moved to scripts_r3" & vbCrLf & "  <script src=""DX.ashx?jsfile=~/Scripts/jquery-3.7.0.min.js""></script>" & vbCrLf & "        -->" & vbCrLf & vbCrLf & "    " & vbCrLf & "    <!-- moved to styles_r3" & vbCrLf & vbTab))
        Dim fontAwesomeLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control7()
        parser.AddParsedSubObject(fontAwesomeLink)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        -->" & vbCrLf & vbCrLf & "    <!-- moved to scripts_r3" & vbCrLf & "     <script type=""text/javascript"" src=""/Scripts/bootstrap.min.js""></script>" & vbCrLf & "        -->" & vbCrLf & vbTab & vbCrLf & vbTab))
        Dim viewportMeta As System.Web.UI.HtmlControls.HtmlMeta = Me.__BuildControl__control8()
        parser.AddParsedSubObject(viewportMeta)
        Dim pageEnterMeta As System.Web.UI.HtmlControls.HtmlMeta = Me.__BuildControl__control9()
        parser.AddParsedSubObject(pageEnterMeta)
        Dim pageExitMeta As System.Web.UI.HtmlControls.HtmlMeta = Me.__BuildControl__control10()
        parser.AddParsedSubObject(pageExitMeta)
        Return head
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlMainContent() As System.Web.UI.WebControls.ContentPlaceHolder
        Dim placeHolder As System.Web.UI.WebControls.ContentPlaceHolder = New System.Web.UI.WebControls.ContentPlaceHolder()
        Me.MainContent = placeHolder
        placeHolder.ID = "MainContent"
        If MyBase.ContentTemplates IsNot Nothing Then
            Me.__Template_MainContent = CType(MyBase.ContentTemplates("MainContent"), System.Web.UI.ITemplate)
        End If
        If Me.__Template_MainContent IsNot Nothing Then
            MyBase.InstantiateInContentPlaceHolder(placeHolder, Me.__Template_MainContent)
        Else
            Dim parser As System.Web.UI.IParserAccessor = placeHolder
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        End If
        Return placeHolder
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        Dim form As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
        Me.form1 = form
        form.ID = "form1"
        Dim parser As System.Web.UI.IParserAccessor = form
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "     " & vbCrLf & "        "))
        Dim mainContentControl As System.Web.UI.WebControls.ContentPlaceHolder = Me.__BuildControlMainContent()
        parser.AddParsedSubObject(mainContentControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "        " & vbCrLf & "        " & vbCrLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlBody() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim bodyControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("body")
        Me.Body = bodyControl
        bodyControl.ID = "Body"
        Dim parser As System.Web.UI.IParserAccessor = bodyControl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim formControl As System.Web.UI.HtmlControls.HtmlForm = Me.__BuildControlform1()
        parser.AddParsedSubObject(formControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        Return bodyControl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControlTree(ctrl As root3_master)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        Dim headControl As System.Web.UI.HtmlControls.HtmlHead = Me.__BuildControl__control2()
        parser.AddParsedSubObject(headControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        Dim bodyControl As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlBody()
        parser.AddParsedSubObject(bodyControl)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</html>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
