' Stands in for the generated class of ~/userControls/comp_branch.ascx (companies and branches tab of
' user_setting.ascx), which is not in the first commit: written in the form of its generated siblings.
Namespace Global.ASP
Public Class usercontrols_comp_branch_ascx
    Inherits Global.userControls_comp_branch

    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The app-relative path is what the page framework uses to resolve relative URLs and
        ' locate the control's markup, so it must match the .ascx location.
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/userControls/comp_branch.ascx"
        ' Because the flag is Shared, it flips to True on the first construction in the
        ' application domain and stays set for every later instance.
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            ' CType throws InvalidCastException if the context profile is of another type; a
            ' Nothing profile passes through as Nothing.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCommandColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        ' Puts Edit on each row and New in the header; VisibleIndex 0 keeps these buttons in the
        ' first column of both grids that use this builder.
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        column.ShowEditButton = True
        column.ShowNewButtonInHeader = True
        column.VisibleIndex = 0
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTextColumn(ByVal fieldName As String, ByVal caption As String, ByVal index As Integer) As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        ' FieldName must equal a column name returned by the grid's data source SELECT, and the
        ' same name becomes the parameter key on insert and update.
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = fieldName
        column.Caption = caption
        column.VisibleIndex = index
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlIdColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        ' The key column stays in the grid so the row's id value is available, but it is hidden
        ' and kept out of the edit form so users cannot change the key.
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.ReadOnly = True
        column.Visible = False
        column.VisibleIndex = 1
        column.SettingsEditForm.Visible = DevExpress.Utils.DefaultBoolean.False
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrid_comp() As DevExpress.Web.Bootstrap.BootstrapGridView
        ' The field is assigned before any configuration so the base-class handlers wired below
        ' can reach grid_comp through the field.
        Dim gridView As New DevExpress.Web.Bootstrap.BootstrapGridView()
        Me.grid_comp = gridView
        gridView.ApplyStyleSheetSkin(Me.Page)
        gridView.ApplyStyleSheetThemeInternal()
        gridView.ID = "grid_comp"
        gridView.AutoGenerateColumns = False
        ' The ID is resolved by lookup at binding time, so this works even though
        ' SqlDataSource_comp is added to the tree after the grid.
        gridView.DataSourceID = "SqlDataSource_comp"
        ' The key value of the edited row is what fills the @id parameter of the update command.
        gridView.KeyFieldName = "id"
        gridView.ClientInstanceName = "grid_comp"
        gridView.SettingsText.CommandNew = "إضافة شركة جديدة"
        gridView.Columns.Add(Me.__BuildControlCommandColumn())
        gridView.Columns.Add(Me.__BuildControlIdColumn())
        gridView.Columns.Add(Me.__BuildControlTextColumn("name", "إسم الشركة", 2))
        gridView.Columns.Add(Me.__BuildControlTextColumn("address", "العنوان", 3))
        gridView.Columns.Add(Me.__BuildControlTextColumn("gsm", "التلفون", 4))
        gridView.Columns.Add(Me.__BuildControlTextColumn("tax_no", "الرقم الضريبي", 5))
        ' Each RemoveHandler/AddHandler pair leaves exactly one subscription even if this builder
        ' runs again for the same grid; grid_RowValidating is shared with grid_br.
        RemoveHandler gridView.RowValidating, AddressOf MyBase.grid_RowValidating
        AddHandler gridView.RowValidating, AddressOf MyBase.grid_RowValidating
        ' Only the companies grid gets a RowInserted handler.
        RemoveHandler gridView.RowInserted, AddressOf MyBase.grid_comp_RowInserted
        AddHandler gridView.RowInserted, AddressOf MyBase.grid_comp_RowInserted
        Return gridView
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCompanyColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        ' Stores comp_id on the branch row while showing the matching company name from
        ' SqlDataSource_comp_list (ValueField id, TextField name).
        Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        column.Caption = "الشركة"
        column.FieldName = "comp_id"
        column.VisibleIndex = 5
        column.PropertiesComboBox.DataSourceID = "SqlDataSource_comp_list"
        column.PropertiesComboBox.TextField = "name"
        column.PropertiesComboBox.ValueField = "id"
        ' ValueType sits on ComboBoxProperties, hence the cast; Integer makes the selected value
        ' arrive as a number that matches the Int32 comp_id parameter of the branch commands.
        CType(column.PropertiesComboBox, DevExpress.Web.ComboBoxProperties).ValueType = GetType(Integer)
        ' The editor rejects an empty company selection, so a branch cannot be saved without one.
        column.PropertiesComboBox.ValidationSettings.RequiredField.IsRequired = True
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrid_br() As DevExpress.Web.Bootstrap.BootstrapGridView
        ' Built like grid_comp but bound to SqlDataSource_br, with a company picker instead of the
        ' tax number column and an InitNewRow handler from the base class.
        Dim gridView As New DevExpress.Web.Bootstrap.BootstrapGridView()
        Me.grid_br = gridView
        gridView.ApplyStyleSheetSkin(Me.Page)
        gridView.ApplyStyleSheetThemeInternal()
        gridView.ID = "grid_br"
        gridView.AutoGenerateColumns = False
        gridView.DataSourceID = "SqlDataSource_br"
        gridView.KeyFieldName = "id"
        gridView.ClientInstanceName = "grid_br"
        gridView.SettingsText.CommandNew = "إضافة فرع جديد"
        gridView.Columns.Add(Me.__BuildControlCommandColumn())
        gridView.Columns.Add(Me.__BuildControlIdColumn())
        gridView.Columns.Add(Me.__BuildControlTextColumn("name", "إسم الفرع", 2))
        gridView.Columns.Add(Me.__BuildControlTextColumn("address", "العنوان", 3))
        gridView.Columns.Add(Me.__BuildControlTextColumn("gsm", "التلفون", 4))
        gridView.Columns.Add(Me.__BuildControlCompanyColumn())
        RemoveHandler gridView.InitNewRow, AddressOf MyBase.grid_br_InitNewRow
        AddHandler gridView.InitNewRow, AddressOf MyBase.grid_br_InitNewRow
        RemoveHandler gridView.RowValidating, AddressOf MyBase.grid_RowValidating
        AddHandler gridView.RowValidating, AddressOf MyBase.grid_RowValidating
        Return gridView
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlParameter(ByVal name As String, ByVal type As System.TypeCode) As System.Web.UI.WebControls.Parameter
        ' The name must equal the @ placeholder in the SQL and the grid field name, since that is
        ' how the edited values are matched to the command.
        Dim parameter As New System.Web.UI.WebControls.Parameter()
        parameter.Name = name
        parameter.Type = type
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comp() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_comp = dataSource
        dataSource.ID = "SqlDataSource_comp"
        ' Returns the session's own company, or every company when the session user_id is 0. For
        ' example, user_id 0 lists all rows, while user_id 5 with comp_id 3 lists only company 3.
        dataSource.SelectCommand = "select id,name,address,gsm,tax_no from companies where id=@comp_id or 0=@user_id order by id"
        dataSource.InsertCommand = "insert into companies(name,address,gsm,tax_no) values(@name,@address,@gsm,@tax_no)"
        dataSource.UpdateCommand = "update companies set name=@name,address=@address,gsm=@gsm,tax_no=@tax_no where id=@id"
        Dim compParameter As New System.Web.UI.WebControls.SessionParameter()
        ' When the session field is missing, the default -1 is used; with both parameters at -1,
        ' 0=-1 is false and only a company whose id is -1 could match.
        compParameter.DefaultValue = "-1"
        compParameter.Name = "comp_id"
        compParameter.SessionField = "comp_id"
        compParameter.Type = System.TypeCode.Int32
        dataSource.SelectParameters.Add(compParameter)
        Dim userParameter As New System.Web.UI.WebControls.SessionParameter()
        userParameter.DefaultValue = "-1"
        userParameter.Name = "user_id"
        userParameter.SessionField = "user_id"
        userParameter.Type = System.TypeCode.Int32
        dataSource.SelectParameters.Add(userParameter)
        ' Insert and update get the same four string parameters in the same order as the SQL
        ' column list.
        For Each name As String In New String() {"name", "address", "gsm", "tax_no"}
            dataSource.InsertParameters.Add(Me.__BuildControlParameter(name, System.TypeCode.String))
            dataSource.UpdateParameters.Add(Me.__BuildControlParameter(name, System.TypeCode.String))
        Next
        ' Only the update needs id; the insert omits id, leaving the database to assign it.
        dataSource.UpdateParameters.Add(Me.__BuildControlParameter("id", System.TypeCode.Int32))
        ' The provider name is read from the "ConnectionString" entry of the configured connection
        ' strings.
        dataSource.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comp_list() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_comp_list = dataSource
        dataSource.ID = "SqlDataSource_comp_list"
        ' Unfiltered, unlike SqlDataSource_comp, so the branch company picker offers every company
        ' regardless of the session.
        dataSource.SelectCommand = "select id,name from companies order by id"
        dataSource.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_br() As System.Web.UI.WebControls.SqlDataSource
        Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_br = dataSource
        dataSource.ID = "SqlDataSource_br"
        ' Branches are listed without any session filter.
        dataSource.SelectCommand = "select id,name,address,gsm,comp_id from branches order by id"
        dataSource.InsertCommand = "insert into branches(name,address,gsm,comp_id) values(@name,@address,@gsm,@comp_id)"
        dataSource.UpdateCommand = "update branches set name=@name,address=@address,gsm=@gsm,comp_id=@comp_id where id=@id"
        For Each name As String In New String() {"name", "address", "gsm"}
            dataSource.InsertParameters.Add(Me.__BuildControlParameter(name, System.TypeCode.String))
            dataSource.UpdateParameters.Add(Me.__BuildControlParameter(name, System.TypeCode.String))
        Next
        ' comp_id is typed Int32 on both commands to match the combo box value type.
        dataSource.InsertParameters.Add(Me.__BuildControlParameter("comp_id", System.TypeCode.Int32))
        dataSource.UpdateParameters.Add(Me.__BuildControlParameter("comp_id", System.TypeCode.Int32))
        dataSource.UpdateParameters.Add(Me.__BuildControlParameter("id", System.TypeCode.Int32))
        dataSource.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_comp_branch_ascx)
        ' Children render in the order they are added: each grid goes inside its own right-to-left
        ' div, and the data sources come last because they produce no markup.
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""col-md-12 w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlgrid_comp())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf & "<div class=""col-md-12 w-100 m-0 px-0 my-3"" dir=""rtl"">" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlgrid_br())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_comp())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_comp_list())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_br())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base class initializes first, and the child controls are then created here, before
        ' the control's Init and Load handlers run.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
