Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class pages_report_other_template_aspx
        Inherits Global.pages_report_other_template
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/pages/report_other_template.aspx"
            If Not __initialized Then
                ' Two slots, indices 0 and 1; no master page file is listed because none is used.
                Dim dependencies(1) As String
                dependencies(0) = "~/pages/report_other_template.aspx"
                dependencies(1) = "~/userControls/report_other_template.ascx"
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' CType throws InvalidCastException if the context profile is not a DefaultProfile.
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
        ''' An empty title element; setting the page Title from code-behind fills it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
            Return New System.Web.UI.HtmlControls.HtmlTitle()
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlLink
            Dim ctrl As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
            ctrl.Href = "DX.ashx?jsfile=~/Content/bootstrap.min.css"
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        ''' <summary>
        ''' The only head control kept in a field and given an ID, so code-behind can change its
        ''' Href. The ~/ path is resolved against the application root when the link renders.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlthemeLink() As System.Web.UI.HtmlControls.HtmlLink
            Dim ctrl As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
            Me.themeLink = ctrl
            ctrl.Href = "~/bootstrap-themes-master/dist.v5/purple/bootstrap.min.css"
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            ctrl.ID = "themeLink"
            Return ctrl
        End Function

        ''' <summary>
        ''' Font stylesheet link; its ~/ Href is resolved against the application root when it
        ''' renders.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlLink
            Dim ctrl As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
            ctrl.Href = "~/Content/vendors/font-awesome/css/font-awesome.css"
            CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As System.Web.UI.HtmlControls.HtmlMeta
            Dim ctrl As System.Web.UI.HtmlControls.HtmlMeta = New System.Web.UI.HtmlControls.HtmlMeta()
            ctrl.Name = "viewport"
            ctrl.Content = "width=device-width, initial-scale=1, shrink-to-fit=no"
            Return ctrl
        End Function

        ''' <summary>
        ''' The head is a server control, which the theme and Title rely on. Children are added in
        ''' order, so the title and the jQuery script come before the stylesheets.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
            Dim ctrl As System.Web.UI.HtmlControls.HtmlHead = New System.Web.UI.HtmlControls.HtmlHead("head")
            Dim title As System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control3()
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(title)
            ' This literal opens an HTML comment, and the literal after the bootstrap link closes
            ' it, so the browser ignores that link while the server still renders it.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <script src=""DX.ashx?jsfile=~/Scripts/jquery-3.7.0.min.js""></script>" & vbCrLf & vbTab & vbCrLf & vbTab & "<!--" & vbCrLf & vbTab))
            Dim bootstrapLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(bootstrapLink)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & vbTab & "-->" & vbCrLf & vbCrLf & vbTab & vbCrLf & vbTab & vbCrLf & vbTab))
            Dim themeLinkControl As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControlthemeLink()
            parser.AddParsedSubObject(themeLinkControl)
            Dim fontAwesomeLink As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(fontAwesomeLink)
            Dim viewportMeta As System.Web.UI.HtmlControls.HtmlMeta = Me.__BuildControl__control6()
            parser.AddParsedSubObject(viewportMeta)
            Return ctrl
        End Function

        ''' <summary>
        ''' InitializeAsUserControl attaches the control to the page before its ID is set.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControluc_test() As usercontrols_report_other_template_ascx
            Dim ctrl As usercontrols_report_other_template_ascx = New usercontrols_report_other_template_ascx()
            Me.uc_test = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "uc_test"
            Return ctrl
        End Function

        ''' <summary>
        ''' The user control sits inside this server form, which the framework requires for controls
        ''' that post back; literals wrap it in a centered div.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim ctrl As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div align=""center"">" & vbCrLf & "             "))
            Dim ucTest As usercontrols_report_other_template_ascx = Me.__BuildControluc_test()
            parser.AddParsedSubObject(ucTest)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Theme must be set before PreInit ends, and assigning it during FrameworkInitialize meets
        ''' that rule. No Title or master page is set here, unlike the pages that use Root3.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pages_report_other_template_aspx)
            __ctrl.Theme = "MyDefault"
            Me.InitializeCulture()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As System.Web.UI.HtmlControls.HtmlHead = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim form As System.Web.UI.HtmlControls.HtmlForm = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Base setup, then tree building, then the shared dependency list, then request validation
        ''' so posted values are checked when read.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
            MyBase.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed constant for this page class, used by the page framework in view state handling.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1277971286
        End Function

        ''' <summary>
        ''' Delegates to the base page, which runs the life cycle with session access granted by
        ''' IRequiresSessionState.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
