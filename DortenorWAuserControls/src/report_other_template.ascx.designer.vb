Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_report_other_template_ascx
    Inherits Global.userControls_report_other_template

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/report_other_template.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "-1"
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control3()
        __ctrl.Add(compParam)
        Dim userParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control4()
        __ctrl.Add(userParam)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comps() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_comps = ctrl
        ctrl.ID = "SqlDataSource_comps"
        ctrl.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
        __BuildControl__control2(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
        Dim ctrl As New DevExpress.Web.ASPxGridViewExporter()
        Exporter = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "Exporter"
        ctrl.GridViewID = "ASPxGridView1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & "if (s.cp_redirect) {  " & vbCrLf & "       // window.open(s.cp_redirect_url, '_blank');  " & vbCrLf & "top.frames[0].location=s.cp_redirect_url;" & vbCrLf & "        delete (s.cp_redirect);  " & vbCrLf & "    }  " & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewPagerSettings)
        __ctrl.Mode = DevExpress.Web.GridViewPagerMode.ShowPager
        __ctrl.Visible = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSettings)
        __ctrl.ShowFooter = True
        __ctrl.ShowFilterRow = False
        __ctrl.ShowFilterRowMenu = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As DevExpress.Web.ASPxGridViewDetailSettings)
        __ctrl.AllowOnlyOneMasterRowExpanded = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
        ctrl.Caption = "تقرير "
        ctrl.VisibleIndex = 0
        DirectCast(ctrl, DevExpress.Web.GridViewColumn).HeaderStyle.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        DirectCast(ctrl, DevExpress.Web.GridViewColumn).HeaderStyle.Font.Bold = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim bandColumn As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = __BuildControl__control11()
        __ctrl.Add(bandColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapClearButton)
        __ctrl.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.OnHover
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As DevExpress.Web.Bootstrap.BootstrapEditButton
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapEditButton()
        ctrl.IconCssClass = "fa fa-search text-dark"
        ctrl.ButtonCssClass = "bg-light border-0 p-1"
        ctrl.Visible = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
        Dim searchButton As DevExpress.Web.Bootstrap.BootstrapEditButton = __BuildControl__control21()
        __ctrl.Add(searchButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tbToolbarSearch"
        ctrl.NullText = "بحث ..."
        __BuildControl__control18(ctrl.ClearButton)
        __BuildControl__control19(DirectCast(ctrl, DevExpress.Web.ASPxButtonEdit).ClientSideEvents)
        __BuildControl__control20(ctrl.Buttons)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
        Dim searchEdit As DevExpress.Web.Bootstrap.BootstrapButtonEdit = __BuildControl__control17()
        parser.AddParsedSubObject(searchEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 11)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control16))
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        ctrl.Text = "PDF"
        ctrl.ToolTip = "PDF"
        ctrl.Name = "ExportToPDF"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        ctrl.Text = "Excel"
        ctrl.ToolTip = "Excel"
        ctrl.BeginGroup = True
        ctrl.Name = "ExportToXLSX"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As DevExpress.Web.Bootstrap.BootstrapDateEdit
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapDateEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "f_date_"
        ctrl.ClientInstanceName = "f_date_"
        ctrl.NullText = "من تاريخ"
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        ctrl.HelpTextSettings.Position = DevExpress.Web.HelpTextPosition.Bottom
        RemoveHandler ctrl.Init, AddressOf f_date__Load
        AddHandler ctrl.Init, AddressOf f_date__Load
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <div dir=""ltr"">" & vbCrLf & vbCrLf & "                           " & vbCrLf & "                            "))
        Dim fromDate As DevExpress.Web.Bootstrap.BootstrapDateEdit = __BuildControl__control26()
        parser.AddParsedSubObject(fromDate)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control25))
        ctrl.Name = "f_date"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As DevExpress.Web.Bootstrap.BootstrapDateEdit
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapDateEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "t_date"
        ctrl.NullText = "إلى تاريخ"
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        ctrl.HelpTextSettings.Position = DevExpress.Web.HelpTextPosition.Bottom
        RemoveHandler ctrl.Init, AddressOf t_date_Load
        AddHandler ctrl.Init, AddressOf t_date_Load
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim toDate As DevExpress.Web.Bootstrap.BootstrapDateEdit = __BuildControl__control29()
        parser.AddParsedSubObject(toDate)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                           " & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control28))
        ctrl.Name = "t_date"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ctrl.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Refresh
        ctrl.BeginGroup = True
        ctrl.Text = "تحديث"
        ctrl.DisplayMode = DevExpress.Web.GridToolbarItemDisplayMode.Image
        ctrl.CssClass = "mx-1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
        Dim searchItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control15()
        __ctrl.Add(searchItem)
        Dim pdfItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control22()
        __ctrl.Add(pdfItem)
        Dim excelItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control23()
        __ctrl.Add(excelItem)
        Dim fromDateItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control24()
        __ctrl.Add(fromDateItem)
        Dim toDateItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control27()
        __ctrl.Add(toDateItem)
        Dim refreshItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control30()
        __ctrl.Add(refreshItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
        ctrl.Name = "toolbar"
        ctrl.Position = DevExpress.Web.GridToolbarPosition.Top
        ctrl.ShowInsidePanel = True
        __BuildControl__control14(ctrl.Items)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
        Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControl__control13()
        __ctrl.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapGridView()
        ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ctrl.AutoGenerateColumns = False
        ctrl.ClientInstanceName = "ASPxGridView1"
        __BuildControl__control5(ctrl.ClientSideEvents)
        __BuildControl__control6(ctrl.ClientSideEvents)
        __BuildControl__control7(ctrl.SettingsPager)
        __BuildControl__control8(ctrl.Settings)
        __BuildControl__control9(ctrl.SettingsDetail)
        __BuildControl__control10(ctrl.Columns)
        __BuildControl__control12(ctrl.Toolbars)
        RemoveHandler ctrl.ToolbarItemClick, AddressOf ASPxGridView1_ToolbarItemClick
        AddHandler ctrl.ToolbarItemClick, AddressOf ASPxGridView1_ToolbarItemClick
        RemoveHandler ctrl.CustomCallback, AddressOf ASPxGridView1_CustomCallback
        AddHandler ctrl.CustomCallback, AddressOf ASPxGridView1_CustomCallback
        RemoveHandler ctrl.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        AddHandler ctrl.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        RemoveHandler ctrl.CustomSummaryCalculate, AddressOf ASPxGridView1_CustomSummaryCalculate
        AddHandler ctrl.CustomSummaryCalculate, AddressOf ASPxGridView1_CustomSummaryCalculate
        RemoveHandler ctrl.SummaryDisplayText, AddressOf ASPxGridView1_SummaryDisplayText
        AddHandler ctrl.SummaryDisplayText, AddressOf ASPxGridView1_SummaryDisplayText
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.DefaultValue = "-1"
        ctrl.DbType = System.Data.DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "-1"
        ctrl.Name = "comp_id2"
        ctrl.SessionField = "comp_id"
        ctrl.DbType = System.Data.DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "-1"
        ctrl.Name = "comp_id3"
        ctrl.SessionField = "comp_id"
        ctrl.DbType = System.Data.DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "-1"
        ctrl.Name = "comp_id4"
        ctrl.SessionField = "comp_id"
        ctrl.DbType = System.Data.DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compParam1 As System.Web.UI.WebControls.SessionParameter = __BuildControl__control32()
        __ctrl.Add(compParam1)
        Dim compParam2 As System.Web.UI.WebControls.SessionParameter = __BuildControl__control33()
        __ctrl.Add(compParam2)
        Dim compParam3 As System.Web.UI.WebControls.SessionParameter = __BuildControl__control34()
        __ctrl.Add(compParam3)
        Dim compParam4 As System.Web.UI.WebControls.SessionParameter = __BuildControl__control35()
        __ctrl.Add(compParam4)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = ctrl
        ctrl.ID = "SqlDataSource1"
        ctrl.SelectCommand = ""
        __BuildControl__control31(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_account_parent() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_account_parent = ctrl
        ctrl.ID = "SqlDataSource_account_parent"
        ctrl.SelectCommand = "select id,name from account_tree order by id::text"
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_report_other_template_ascx)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(56198, 1116, True))
        Dim compsSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_comps()
        parser.AddParsedSubObject(compsSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim gridExporter As DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & "            "))
        Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim reportSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(reportSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim accountSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_account_parent()
        parser.AddParsedSubObject(accountSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "                      </div>" & vbCrLf & "      </div>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
