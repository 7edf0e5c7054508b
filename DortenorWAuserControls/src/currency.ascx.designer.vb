Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Public Class usercontrols_currency_ascx
    Inherits Global.userControls_currency

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/currency.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlheader_bill_global() As usercontrols_header_bill_global_ascx
        Dim headerControl As New usercontrols_header_bill_global_ascx()
        header_bill_global = headerControl
        headerControl.InitializeAsUserControl(Me.Page)
        headerControl.ID = "header_bill_global"
        Return headerControl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        __ctrl.FocusedRowChanged = "function(s, e) { OnGridFocusedRowChanged(); }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapGridViewTextSettings)
        __ctrl.CommandNew = "إضافة عملة جديدة"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As BootstrapGridViewCommandColumn
        Dim column As New BootstrapGridViewCommandColumn()
        column.ShowEditButton = True
        column.ShowNewButtonInHeader = True
        column.VisibleIndex = 1
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = Global.DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.ReadOnly = True
        column.Visible = False
        column.VisibleIndex = 0
        __BuildControl__control9(column.SettingsEditForm)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "إسم العملة"
        column.FieldName = "name"
        column.VisibleIndex = 2
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "كود العملة"
        column.FieldName = "code_name"
        column.VisibleIndex = 4
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "curr_type"
        column.Visible = False
        column.VisibleIndex = 3
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الفكة"
        column.FieldName = "fils_name"
        column.VisibleIndex = 5
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim editColumn As BootstrapGridViewCommandColumn = __BuildControl__control7()
        __ctrl.Add(editColumn)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control8()
        __ctrl.Add(idColumn)
        Dim nameColumn As BootstrapGridViewTextColumn = __BuildControl__control10()
        __ctrl.Add(nameColumn)
        Dim codeColumn As BootstrapGridViewTextColumn = __BuildControl__control11()
        __ctrl.Add(codeColumn)
        Dim typeColumn As BootstrapGridViewTextColumn = __BuildControl__control12()
        __ctrl.Add(typeColumn)
        Dim filsColumn As BootstrapGridViewTextColumn = __BuildControl__control13()
        __ctrl.Add(filsColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As BootstrapGridViewBandColumn
        Dim column As New BootstrapGridViewBandColumn()
        column.Caption = "العملات"
        column.VisibleIndex = 0
        column.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control6(column.Columns)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim bandColumn As BootstrapGridViewBandColumn = __BuildControl__control5()
        __ctrl.Add(bandColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim grid As New BootstrapGridView()
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.AutoGenerateColumns = False
        grid.DataSourceID = "SqlDataSource1"
        grid.CssClasses.HeaderRow = "bg-light"
        grid.KeyFieldName = "id"
        grid.ClientInstanceName = "ASPxGridView1"
        grid.Width = New Global.System.Web.UI.WebControls.Unit(50.0, Global.System.Web.UI.WebControls.UnitType.Percentage)
        __BuildControl__control2(grid.ClientSideEvents)
        __BuildControl__control3(grid.SettingsText)
        __BuildControl__control4(grid.Columns)
        RemoveHandler grid.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        AddHandler grid.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        RemoveHandler grid.DataBound, AddressOf MyBase.ASPxGridView1_DataBound
        AddHandler grid.DataBound, AddressOf MyBase.ASPxGridView1_DataBound
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As BootstrapGridViewTextSettings)
        __ctrl.CommandNew = "إضافة سعر جديد"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As BootstrapGridViewCommandColumn
        Dim column As New BootstrapGridViewCommandColumn()
        column.ShowEditButton = True
        column.ShowNewButtonInHeader = True
        column.VisibleIndex = 1
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = Global.DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.ReadOnly = True
        column.Visible = False
        column.VisibleIndex = 0
        __BuildControl__control20(column.SettingsEditForm)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control24(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_curr"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        __BuildControl__control23(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As BootstrapGridViewComboBoxColumn
        Dim column As New BootstrapGridViewComboBoxColumn()
        column.Caption = "العملة"
        column.FieldName = "curr_id"
        column.VisibleIndex = 2
        __BuildControl__control22(column.PropertiesComboBox)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control28(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As BootstrapSpinEditProperties)
        __ctrl.DisplayFormatString = "g"
        __BuildControl__control27(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "سعر العملة"
        column.FieldName = "price"
        column.VisibleIndex = 3
        __BuildControl__control26(column.PropertiesSpinEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control32(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As BootstrapDateEditProperties)
        __BuildControl__control31(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As BootstrapGridViewDateColumn
        Dim column As New BootstrapGridViewDateColumn()
        column.Caption = "من تاريخ"
        column.FieldName = "f_date"
        column.VisibleIndex = 4
        __BuildControl__control30(column.PropertiesDateEdit)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As BootstrapGridViewDateColumn
        Dim column As New BootstrapGridViewDateColumn()
        column.Caption = "إلى تاريخ"
        column.FieldName = "t_date"
        column.VisibleIndex = 5
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As BootstrapGridViewCommandColumn
        Dim column As New BootstrapGridViewCommandColumn()
        column.ShowDeleteButton = True
        column.VisibleIndex = 6
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim editColumn As BootstrapGridViewCommandColumn = __BuildControl__control18()
        __ctrl.Add(editColumn)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control19()
        __ctrl.Add(idColumn)
        Dim currencyColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control21()
        __ctrl.Add(currencyColumn)
        Dim priceColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control25()
        __ctrl.Add(priceColumn)
        Dim fromDateColumn As BootstrapGridViewDateColumn = __BuildControl__control29()
        __ctrl.Add(fromDateColumn)
        Dim toDateColumn As BootstrapGridViewDateColumn = __BuildControl__control33()
        __ctrl.Add(toDateColumn)
        Dim deleteColumn As BootstrapGridViewCommandColumn = __BuildControl__control34()
        __ctrl.Add(deleteColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As BootstrapGridViewBandColumn
        Dim column As New BootstrapGridViewBandColumn()
        column.Caption = "أسعار العملات"
        column.VisibleIndex = 0
        column.CssClasses.HeaderCell = "text-center text-bold"
        __BuildControl__control17(column.Columns)
        Return column
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim bandColumn As BootstrapGridViewBandColumn = __BuildControl__control16()
        __ctrl.Add(bandColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView2() As BootstrapGridView
        Dim grid As New BootstrapGridView()
        ASPxGridView2 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView2"
        grid.AutoGenerateColumns = False
        grid.ClientInstanceName = "ASPxGridView2"
        grid.CssClasses.HeaderRow = "bg-light"
        grid.DataSourceID = "SqlDataSource2"
        grid.KeyFieldName = "id"
        grid.Width = New Global.System.Web.UI.WebControls.Unit(50.0, Global.System.Web.UI.WebControls.UnitType.Percentage)
        __BuildControl__control14(grid.SettingsText)
        __BuildControl__control15(grid.Columns)
        RemoveHandler grid.InitNewRow, AddressOf MyBase.ASPxGridView2_InitNewRow
        AddHandler grid.InitNewRow, AddressOf MyBase.ASPxGridView2_InitNewRow
        RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView2_CustomCallback
        AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView2_CustomCallback
        RemoveHandler grid.CellEditorInitialize, AddressOf MyBase.ASPxGridView2_CellEditorInitialize
        AddHandler grid.CellEditorInitialize, AddressOf MyBase.ASPxGridView2_CellEditorInitialize
        RemoveHandler grid.RowDeleted, AddressOf MyBase.ASPxGridView2_RowDeleted
        AddHandler grid.RowDeleted, AddressOf MyBase.ASPxGridView2_RowDeleted
        RemoveHandler grid.RowInserted, AddressOf MyBase.ASPxGridView2_RowInserted
        AddHandler grid.RowInserted, AddressOf MyBase.ASPxGridView2_RowInserted
        RemoveHandler grid.RowUpdated, AddressOf MyBase.ASPxGridView2_RowUpdated
        AddHandler grid.RowUpdated, AddressOf MyBase.ASPxGridView2_RowUpdated
        Return grid
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_curr() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_curr = dataSource
        dataSource.ID = "SqlDataSource_curr"
        dataSource.SelectCommand = "select id,name from currency where id<>0 order by id"
        dataSource.ProviderName = Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "curr_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim currIdParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control36()
        __ctrl.Add(currIdParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "curr_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "price"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "f_date"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "t_date"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim currIdParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control38()
        __ctrl.Add(currIdParameter)
        Dim priceParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control39()
        __ctrl.Add(priceParameter)
        Dim fromDateParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control40()
        __ctrl.Add(fromDateParameter)
        Dim toDateParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control41()
        __ctrl.Add(toDateParameter)
        Dim idParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control42()
        __ctrl.Add(idParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "curr_id"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "price"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "f_date"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "t_date"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim currIdParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control44()
        __ctrl.Add(currIdParameter)
        Dim priceParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control45()
        __ctrl.Add(priceParameter)
        Dim fromDateParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control46()
        __ctrl.Add(fromDateParameter)
        Dim toDateParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control47()
        __ctrl.Add(toDateParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "id"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim idParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control49()
        __ctrl.Add(idParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource2() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource2 = dataSource
        dataSource.ID = "SqlDataSource2"
        dataSource.SelectCommand = "select * from currency_price where curr_id=@curr_id or 0=@curr_id order by id"
        dataSource.UpdateCommand = "update currency_price set curr_id=@curr_id,price=@price,f_date=@f_date,t_date=@t_date where id=@id"
        dataSource.InsertCommand = "insert into currency_price(curr_id,price,f_date,t_date) values(@curr_id,@price,@f_date,@t_date)"
        dataSource.DeleteCommand = "delete from currency_price where id=@id"
        __BuildControl__control35(dataSource.SelectParameters)
        __BuildControl__control37(dataSource.UpdateParameters)
        __BuildControl__control43(dataSource.InsertParameters)
        __BuildControl__control48(dataSource.DeleteParameters)
        dataSource.ProviderName = Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "name"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "code_name"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "fils_name"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim nameParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control51()
        __ctrl.Add(nameParameter)
        Dim codeParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control52()
        __ctrl.Add(codeParameter)
        Dim filsParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control53()
        __ctrl.Add(filsParameter)
        Dim idParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control54()
        __ctrl.Add(idParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "name"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "code_name"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As Global.System.Web.UI.WebControls.Parameter
        Dim parameter As New Global.System.Web.UI.WebControls.Parameter()
        parameter.Name = "fils_name"
        Return parameter
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)
        Dim nameParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control56()
        __ctrl.Add(nameParameter)
        Dim codeParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control57()
        __ctrl.Add(codeParameter)
        Dim filsParameter As Global.System.Web.UI.WebControls.Parameter = __BuildControl__control58()
        __ctrl.Add(filsParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New Global.System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select * from currency order by id"
        dataSource.UpdateCommand = "update currency set name=@name,code_name=@code_name,fils_name=@fils_name where id=@id"
        dataSource.InsertCommand = "insert into currency(name,code_name,fils_name) values(@name,@code_name,@fils_name)"
        __BuildControl__control50(dataSource.UpdateParameters)
        __BuildControl__control55(dataSource.InsertParameters)
        dataSource.ProviderName = Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_currency_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(77966, 1684, True))
        Dim headerControl As usercontrols_header_bill_global_ascx = __BuildControlheader_bill_global()
        parser.AddParsedSubObject(headerControl)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & "     " & vbTab & "                 </div> " & vbCrLf & vbTab & vbTab & vbTab & vbTab & "<div class=""row  w-100 h-100 pt-5"" " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "id=""container""" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & ">" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-md-12 w-100 h-100 m-0 p-0"" dir=""rtl""  >" & vbCrLf & "              " & vbCrLf & "                       " & vbCrLf & "                         " & vbCrLf & "    "))
        Dim currencyGrid As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(currencyGrid)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & " </div>" & vbCrLf & "                    <div class=""col-md-12 w-100 m-0 px-0 my-3"" dir=""rtl"">" & vbCrLf & "    "))
        Dim priceGrid As BootstrapGridView = __BuildControlASPxGridView2()
        parser.AddParsedSubObject(priceGrid)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf & vbCrLf & "                    " & vbCrLf & vbCrLf & "    "))
        Dim currencyLookupSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_curr()
        parser.AddParsedSubObject(currencyLookupSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim priceSource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource2()
        parser.AddParsedSubObject(priceSource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim currencySource As Global.System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(currencySource)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "</div></div>" & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
