' Builds a master page nested in Root2.master that exposes one placeholder, MainContent, wrapped
' in a div with class "content". The constructor reads the string resource once per type and
' registers the placeholder name. FrameworkInitialize sets the parent master and registers a
' deferred template for the parent's "Content" section. When that template runs, it emits the
' opening div, the placeholder filled from the content page's template (if any) and the closing
' div.
Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.ASP
    Public Class light2_master
        Inherits Global.LightMaster2

        Private __Template_MainContent As ITemplate
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Light2.master"
            ' The shared flag limits the resource read to the first instance; every later instance
            ' reuses the cached object.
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

        <TemplateContainer(GetType(Global.LightMaster2))>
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
            MainContent = placeHolder
            placeHolder.TemplateControl = Me
            placeHolder.ID = "MainContent"
            ' If ContentTemplates exists, its "MainContent" entry replaces the field even when
            ' that entry is Nothing, so a template assigned through the property beforehand does
            ' not survive.
            If MyBase.ContentTemplates IsNot Nothing Then __Template_MainContent = CType(MyBase.ContentTemplates("MainContent"), ITemplate)
            If __Template_MainContent IsNot Nothing Then MyBase.InstantiateInContentPlaceHolder(placeHolder, __Template_MainContent)
            Return placeHolder
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(container As Control)
            Dim parser As IParserAccessor = container
            ' Parsed children render in the order they are added, so the placeholder's output
            ' lands between this opening div and the closing div added below.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<div class=""content"">" & vbCrLf))
            Dim mainPlaceHolder As ContentPlaceHolder = __BuildControlMainContent()
            parser.AddParsedSubObject(mainPlaceHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</div>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(master As light2_master)
            master.MasterPageFile = "~/Root2.master"
            ' Only a delegate is stored here; the placeholder and its wrapper are built later,
            ' when Root2.master instantiates "Content".
            MyBase.AddContentTemplate("Content", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The resource pointer has to be set before __BuildControlTree so that resource-based
            ' literals can be resolved.
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
