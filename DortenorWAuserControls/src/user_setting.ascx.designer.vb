Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports System.Web.UI
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_user_setting_ascx
    Inherits Global.userControls_user_setting

    Private Shared __initialized As Boolean

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/user_setting.ascx"
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile,Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance,global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlheader_bill_global() As usercontrols_header_bill_global_ascx
        Dim ctrl As New usercontrols_header_bill_global_ascx()
        header_bill_global = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "header_bill_global"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As BootstrapPageControlCssClasses)
        __ctrl.Tab = "bg-dark bg-opacity-25"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControluser() As usercontrols_users_ascx
        Dim ctrl As New usercontrols_users_ascx()
        user = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "user"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim child As usercontrols_users_ascx = __BuildControluser()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As ContentControlCollection)
        Dim ctrl As ContentControl = __BuildControl__control6()
        __ctrl.Add(ctrl)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As BootstrapTabPage
        Dim page As New BootstrapTabPage()
        page.Name = "user"
        page.Text = "المستخدمين"
        __BuildControl__control5(page.ContentCollection)
        Return page
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlroles2() As usercontrols_roles2_ascx
        Dim ctrl As New usercontrols_roles2_ascx()
        roles2 = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "roles2"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim child As usercontrols_roles2_ascx = __BuildControlroles2()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As ContentControlCollection)
        Dim ctrl As ContentControl = __BuildControl__control9()
        __ctrl.Add(ctrl)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As BootstrapTabPage
        Dim page As New BootstrapTabPage()
        page.Name = "priv"
        page.Text = "الصلاحيات"
        __BuildControl__control8(page.ContentCollection)
        Return page
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcomp_branch() As usercontrols_comp_branch_ascx
        Dim ctrl As New usercontrols_comp_branch_ascx()
        comp_branch = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "comp_branch"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim child As usercontrols_comp_branch_ascx = __BuildControlcomp_branch()
        parser.AddParsedSubObject(child)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As ContentControlCollection)
        Dim ctrl As ContentControl = __BuildControl__control12()
        __ctrl.Add(ctrl)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As BootstrapTabPage
        Dim page As New BootstrapTabPage()
        page.Name = "comp"
        page.Text = "الشركات والفروع"
        __BuildControl__control11(page.ContentCollection)
        Return page
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapTabPageCollection)
        Dim usersPage As BootstrapTabPage = __BuildControl__control4()
        __ctrl.Add(usersPage)
        Dim privPage As BootstrapTabPage = __BuildControl__control7()
        __ctrl.Add(privPage)
        Dim compPage As BootstrapTabPage = __BuildControl__control10()
        __ctrl.Add(compPage)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxPageControl1() As BootstrapPageControl
        Dim ctrl As New BootstrapPageControl()
        ASPxPageControl1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxPageControl1"
        ctrl.ActiveTabIndex = 0
        ctrl.TabAlign = TabAlign.Center
        ctrl.ClientInstanceName = "ASPxPageControl1"
        __BuildControl__control2(ctrl.CssClasses)
        __BuildControl__control3(ctrl.TabPages)
        RemoveHandler ctrl.ActiveTabChanging, AddressOf MyBase.ASPxPageControl1_ActiveTabChanging1
        AddHandler ctrl.ActiveTabChanging, AddressOf MyBase.ASPxPageControl1_ActiveTabChanging1
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_user_setting_ascx)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & vbCrLf & "<script>" & vbCrLf & "      " & vbCrLf & "</script>" & vbCrLf & vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0"">" & vbCrLf & "    " & vbTab & vbCrLf & "    <div class=""row fixed-top m-0 p-0 card"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-12"" dir=""rtl"" >" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim header As usercontrols_header_bill_global_ascx = __BuildControlheader_bill_global()
        parser.AddParsedSubObject(header)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & "     " & vbTab & "                </div>" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & "<div class=""row  w-100 h-100 pt-5"" " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "id=""container""" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & ">" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-12 w-100 m-0 p-0"" dir=""rtl""  >" & vbCrLf & vbCrLf & "                          " & vbCrLf & "    "))
        Dim pageControl As BootstrapPageControl = __BuildControlASPxPageControl1()
        parser.AddParsedSubObject(pageControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & "</div>" & vbCrLf & "                    </div>" & vbCrLf & "    " & vbCrLf & "    " & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
