Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.ASP
Public Class usercontrols_move_list_ascx
    Inherits Global.userControls_move_list

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/move_list.ascx"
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

    Protected ReadOnly Property ApplicationInstance As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Function __BuildControl__control5() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.VisibleIndex = 0
        column.Visible = False
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control6() As BootstrapGridViewDateColumn
        Dim column As New BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "date_"
        column.VisibleIndex = 2
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control7() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "إجمالي الكمية"
        column.FieldName = "amount"
        column.ReadOnly = True
        column.VisibleIndex = 7
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control8() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "من الفرع"
        column.FieldName = "br_name"
        column.VisibleIndex = 3
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control9() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الرقم"
        column.FieldName = "bill_no2"
        column.VisibleIndex = 1
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control10() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "إلى الفرع"
        column.FieldName = "to_br_name"
        column.VisibleIndex = 6
        Return column
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control4(__ctrl As BootstrapGridViewColumnCollection)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control5()
        __ctrl.Add(idColumn)
        Dim dateColumn As BootstrapGridViewDateColumn = __BuildControl__control6()
        __ctrl.Add(dateColumn)
        Dim amountColumn As BootstrapGridViewTextColumn = __BuildControl__control7()
        __ctrl.Add(amountColumn)
        Dim fromBranchColumn As BootstrapGridViewTextColumn = __BuildControl__control8()
        __ctrl.Add(fromBranchColumn)
        Dim numberColumn As BootstrapGridViewTextColumn = __BuildControl__control9()
        __ctrl.Add(numberColumn)
        Dim toBranchColumn As BootstrapGridViewTextColumn = __BuildControl__control10()
        __ctrl.Add(toBranchColumn)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control3() As BootstrapGridViewBandColumn
        Dim bandColumn As New BootstrapGridViewBandColumn()
        bandColumn.Caption = "تحويل مخزني"
        bandColumn.VisibleIndex = 0
        bandColumn.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control4(bandColumn.Columns)
        Return bandColumn
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control2(__ctrl As BootstrapGridViewColumnCollection)
        Dim bandColumn As BootstrapGridViewBandColumn = __BuildControl__control3()
        __ctrl.Add(bandColumn)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control14() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Text = "تحويل مخزني"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control15() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "تعديل"
        item.Command = BootstrapGridViewToolbarCommand.Edit
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control16() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control17() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.BeginGroup = True
        item.Name = "Print"
        item.Text = "طباعة"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control21(__ctrl As BootstrapClearButton)
        __ctrl.DisplayMode = ClearButtonDisplayMode.Never
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control22(__ctrl As ButtonEditClientSideEvents)
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control24() As BootstrapEditButton
        Dim button As New BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control23(__ctrl As BootstrapEditButtonCollection)
        Dim button As BootstrapEditButton = __BuildControl__control24()
        __ctrl.Add(button)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control20() As BootstrapButtonEdit
        Dim buttonEdit As New BootstrapButtonEdit()
        buttonEdit.TemplateControl = Me
        buttonEdit.ApplyStyleSheetSkin(Me.Page)
        buttonEdit.ApplyStyleSheetThemeInternal()
        buttonEdit.ID = "tbToolbarSearch"
        buttonEdit.NullText = "بحث ..."
        __BuildControl__control21(buttonEdit.ClearButton)
        __BuildControl__control22(DirectCast(buttonEdit, ASPxButtonEdit).ClientSideEvents)
        __BuildControl__control23(buttonEdit.Buttons)
        Return buttonEdit
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control19(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim searchEdit As BootstrapButtonEdit = __BuildControl__control20()
        parser.AddParsedSubObject(searchEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control18() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control19))
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control25() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control26() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.CssClass = "mx-1"
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control13(__ctrl As BootstrapGridViewToolbarItemCollection)
        Dim newItem As BootstrapGridViewToolbarItem = __BuildControl__control14()
        __ctrl.Add(newItem)
        Dim editItem As BootstrapGridViewToolbarItem = __BuildControl__control15()
        __ctrl.Add(editItem)
        Dim deleteItem As BootstrapGridViewToolbarItem = __BuildControl__control16()
        __ctrl.Add(deleteItem)
        Dim printItem As BootstrapGridViewToolbarItem = __BuildControl__control17()
        __ctrl.Add(printItem)
        Dim searchItem As BootstrapGridViewToolbarItem = __BuildControl__control18()
        __ctrl.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = __BuildControl__control25()
        __ctrl.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = __BuildControl__control26()
        __ctrl.Add(excelItem)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control12() As BootstrapGridViewToolbar
        Dim toolbar As New BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        __BuildControl__control13(toolbar.Items)
        Return toolbar
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control11(__ctrl As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = __BuildControl__control12()
        __ctrl.Add(toolbar)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control27(__ctrl As ASPxGridViewSearchPanelSettings)
        __ctrl.CustomEditorID = "tbToolbarSearch"
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control28(__ctrl As BootstrapGridViewBehaviorSettings)
        __ctrl.AllowFocusedRow = True
        __ctrl.ConfirmDelete = True
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control29(__ctrl As BootstrapGridViewClientSideEvents)
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf & "           if (s.cp_redirect) {  " & vbCrLf & "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf & "        delete (s.cp_redirect);  " & vbCrLf & "    }" & vbCrLf & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim grid As New BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.DataSourceID = "SqlDataSource1"
        grid.ClientInstanceName = "ASPxGridView1"
        grid.KeyFieldName = "id;tr_type"
        grid.AutoGenerateColumns = False
        __BuildControl__control2(grid.Columns)
        __BuildControl__control11(grid.Toolbars)
        __BuildControl__control27(DirectCast(grid, ASPxGridView).SettingsSearchPanel)
        __BuildControl__control28(grid.SettingsBehavior)
        __BuildControl__control29(grid.ClientSideEvents)
        RemoveHandler grid.ToolbarItemClick, AddressOf Grid_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf Grid_ToolbarItemClick
        RemoveHandler grid.CustomCallback, AddressOf ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf ASPxGridView1_CustomCallback
        RemoveHandler grid.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.RowDeleting, AddressOf ASPxGridView1_RowDeleting
        AddHandler grid.RowDeleting, AddressOf ASPxGridView1_RowDeleting
        Return grid
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlExporter() As ASPxGridViewExporter
        Dim gridExporter As New ASPxGridViewExporter()
        Exporter = gridExporter
        gridExporter.ApplyStyleSheetSkin(Me.Page)
        gridExporter.ID = "Exporter"
        gridExporter.GridViewID = "ASPxGridView1"
        Return gridExporter
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control31() As SessionParameter
        Dim companyParameter As New SessionParameter()
        companyParameter.DefaultValue = "0"
        companyParameter.Name = "comp_id"
        companyParameter.SessionField = "comp_id"
        companyParameter.Type = TypeCode.Int32
        Return companyParameter
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control32() As SessionParameter
        Dim userParameter As New SessionParameter()
        userParameter.DefaultValue = "0"
        userParameter.Name = "user_id"
        userParameter.SessionField = "user_id"
        userParameter.Type = TypeCode.Int32
        Return userParameter
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control30(__ctrl As ParameterCollection)
        Dim companyParameter As SessionParameter = __BuildControl__control31()
        __ctrl.Add(companyParameter)
        Dim userParameter As SessionParameter = __BuildControl__control32()
        __ctrl.Add(userParameter)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim dataSource As New SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select b.name bill_type_name,c.name br_name,d.name to_br_name, a.*" & vbCrLf &
            "from bills a,bill_type b,branches c,branches d" & vbCrLf &
            "where a.bill_type=b.id  " & vbCrLf &
            "and a.br_id=c.id and a.to_br_id=d.id" & vbCrLf &
            "         and  a.comp_id=@comp_id " & vbCrLf &
            vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id) " & vbCrLf &
            "        and a.tr_type in(3,31)" & vbCrLf &
            "        order by a.date_ desc,a.id desc"
        __BuildControl__control30(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(__ctrl As usercontrols_move_list_ascx)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(42734, 926, True))
        Dim gridView As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(gridView)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim exporterControl As ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(exporterControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim dataSourceControl As SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSourceControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
