' Generated-style class for ~/userControls/items.ascx (no markup or generated class in the first
' commit): the company's items with group, base unit, barcode, sale price and state; adding,
' editing and deleting rows.
Imports DortenorWA.userControls
Namespace Global.ASP
    ''' <summary>
    ''' Builds in code the control tree for the items screen: an exporter, a company combo box, the
    ''' fab1 user control, an editable items grid with a toolbar, and the data sources for the grid
    ''' and its lookup columns.
    ''' </summary>
    Public Class usercontrols_items_ascx
        Inherits Global.userControls_items

        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Setting the app-relative path makes ~ and relative paths inside the control resolve
            ' as if it were loaded from ~/userControls/items.ascx.
            MyBase.AppRelativeVirtualPath = "~/userControls/items.ascx"
            If Not __initialized Then
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                ' CType throws an InvalidCastException if the request's profile object is not a
                ' DefaultProfile.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
            Get
                ' CType throws an InvalidCastException when the running HttpApplication is not the
                ' site's global_asax class.
                Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlExporter() As Global.DevExpress.Web.ASPxGridViewExporter
            Dim ctrl As New Global.DevExpress.Web.ASPxGridViewExporter()
            Me.Exporter = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "Exporter"
            ' The exporter finds its grid by the ID string ASPxGridView1, not by reference.
            ' Renaming the grid's ID would leave exports without a grid, even though the grid is
            ' built later in __BuildControlTree.
            ctrl.GridViewID = "ASPxGridView1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxComboBox1() As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapComboBox()
            ' The inherited field is pointed at the new control so code-behind can use it. The ID
            ' set below must also stay equal to the ControlID in __BuildControl__control3.
            Me.ASPxComboBox1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxComboBox1"
            ctrl.Caption = "إسم الشركة"
            ' The list comes from SqlDataSource_comps, so it shows either the session's own
            ' company or every company. Its selected Value is the company id that the grid and
            ' item-type queries filter on.
            ctrl.DataSourceID = "SqlDataSource_comps"
            ctrl.TextField = "name"
            ctrl.ValueField = "id"
            ' When the user picks another company, the browser refreshes the grid with a callback.
            ' The grid then binds again through SqlDataSource1, using the combo's new Value as
            ' comp_id. The typeof test skips the refresh when the grid's client object is not on
            ' the page.
            DirectCast(ctrl, Global.DevExpress.Web.ASPxComboBox).ClientSideEvents.SelectedIndexChanged = "function(s, e) { if (typeof(ASPxGridView1) != 'undefined') ASPxGridView1.Refresh(); }"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2(ByVal name As String, ByVal sessionField As String, ByVal defaultValue As String) As System.Web.UI.WebControls.SessionParameter
            Dim parameter As New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = defaultValue
            parameter.Name = name
            parameter.SessionField = sessionField
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As System.Web.UI.WebControls.ControlParameter
            Dim parameter As New System.Web.UI.WebControls.ControlParameter()
            parameter.ControlID = "ASPxComboBox1"
            parameter.Name = "comp_id"
            parameter.PropertyName = "Value"
            parameter.Type = System.TypeCode.Int32
            parameter.DefaultValue = "-1"
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4(ByVal id As String, ByVal selectCommand As String) As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
            dataSource.ID = id
            dataSource.SelectCommand = selectCommand
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_comps() As System.Web.UI.WebControls.SqlDataSource
            ' A company row matches when it is the session's company, or when the session user_id
            ' is 0, which makes 0=@user_id true for every row. Example: comp_id 3 with user_id 7
            ' lists only company 3, while user_id 0 lists all companies by id.
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control4("SqlDataSource_comps", "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id")
            Me.SqlDataSource_comps = dataSource
            ' With an empty session both defaults apply, comp_id 0 and user_id -1, so only a
            ' company whose id is 0 could match.
            dataSource.SelectParameters.Add(Me.__BuildControl__control2("comp_id", "comp_id", "0"))
            dataSource.SelectParameters.Add(Me.__BuildControl__control2("user_id", "user_id", "-1"))
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_item_type() As System.Web.UI.WebControls.SqlDataSource
            ' The id column is returned twice, the second time under the alias item_type_id. The
            ' grid's lookup column binds TextField name and ValueField id against these rows.
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control4("SqlDataSource_item_type", "select id,name,id item_type_id from item_type where comp_id=@comp_id order by id")
            Me.SqlDataSource_item_type = dataSource
            dataSource.SelectParameters.Add(Me.__BuildControl__control3())
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_units() As System.Web.UI.WebControls.SqlDataSource
            ' Units are not filtered by company, so every company gets the same unit list.
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control4("SqlDataSource_units", "select id,name,id unit_id from units order by id")
            Me.SqlDataSource_units = dataSource
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            ' For each item of the chosen company, the correlated subquery takes the sale price
            ' from the newest item_price row (highest p.id) for the item's own base unit. An item
            ' with no such row gets a null sls_u_price. Example: price rows 10 and 15 for that
            ' item and unit give the price stored in row 15.
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control4("SqlDataSource1", "select a.id,a.name,a.barcode,a.item_type_id,a.unit_id,a.is_active," & vbCrLf &
                " (select p.sls_u_price from item_price p where p.item_id=a.id and p.unit_id=a.unit_id order by p.id desc limit 1) sls_u_price" & vbCrLf &
                " from items a where a.comp_id=@comp_id order by a.id")
            ' Only a select command is set here; the grid's inserting, updating and deleting row
            ' events are subscribed in __BuildControlASPxGridView1.
            Me.SqlDataSource1 = dataSource
            dataSource.SelectParameters.Add(Me.__BuildControl__control3())
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5(ByVal field As String, ByVal caption As String, ByVal index As Integer) As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ctrl.FieldName = field
            ctrl.Caption = caption
            ctrl.VisibleIndex = index
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6(ByVal field As String, ByVal caption As String, ByVal index As Integer, ByVal dataSourceID As String) As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
            ctrl.FieldName = field
            ctrl.Caption = caption
            ctrl.VisibleIndex = index
            ctrl.PropertiesComboBox.DataSourceID = dataSourceID
            ctrl.PropertiesComboBox.TextField = "name"
            ctrl.PropertiesComboBox.ValueField = "id"
            ctrl.PropertiesComboBox.ValidationSettings.RequiredField.IsRequired = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            ' The key column is shown but is read-only and left out of the edit form, so its value
            ' never comes from what the user types.
            Dim idColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("id", "رقم الصنف", 0)
            idColumn.ReadOnly = True
            idColumn.SettingsEditForm.Visible = Global.DevExpress.Utils.DefaultBoolean.False
            __ctrl.Add(idColumn)
            Dim nameColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("name", "إسم الصنف", 1)
            ' Name is the only required text field, so barcode may be left empty.
            nameColumn.PropertiesTextEdit.ValidationSettings.RequiredField.IsRequired = True
            __ctrl.Add(nameColumn)
            __ctrl.Add(Me.__BuildControl__control5("barcode", "الباركود", 2))
            ' The DataSourceID strings given to these lookup columns must match the IDs of the
            ' data sources added in __BuildControlTree.
            __ctrl.Add(Me.__BuildControl__control6("item_type_id", "مجموعة الصنف", 3, "SqlDataSource_item_type"))
            __ctrl.Add(Me.__BuildControl__control6("unit_id", "الوحدة الأساسية", 4, "SqlDataSource_units"))
            Dim priceColumn As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            priceColumn.FieldName = "sls_u_price"
            priceColumn.Caption = "سعر البيع"
            priceColumn.VisibleIndex = 5
            ' Format string g shows the price as a general number, without fixed decimal places.
            priceColumn.PropertiesSpinEdit.DisplayFormatString = "g"
            __ctrl.Add(priceColumn)
            Dim activeColumn As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
            activeColumn.FieldName = "is_active"
            activeColumn.Caption = "مفعل"
            activeColumn.VisibleIndex = 6
            __ctrl.Add(activeColumn)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8(ByVal name As String, ByVal text As String, ByVal command As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand) As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Name = name
            ctrl.Text = text
            ctrl.Command = command
            ' BeginGroup starts a new group at every item, so each one is set apart from the one
            ' before it.
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
            Dim toolbar As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
            toolbar.Name = "toolbar"
            toolbar.Position = Global.DevExpress.Web.GridToolbarPosition.Top
            toolbar.ShowInsidePanel = True
            ' New, Edit and Delete use the grid's built-in commands. The last three items are
            ' Custom, so the grid performs no action for them, and only their Name tells them
            ' apart in the click events.
            toolbar.Items.Add(Me.__BuildControl__control8("New", "إضافة صنف جديد", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.New))
            toolbar.Items.Add(Me.__BuildControl__control8("Edit", "تعديل", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Edit))
            toolbar.Items.Add(Me.__BuildControl__control8("Delete", "حذف", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Delete))
            toolbar.Items.Add(Me.__BuildControl__control8("Import", "إستيراد من إكسل", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom))
            toolbar.Items.Add(Me.__BuildControl__control8("ExportToPDF", "PDF", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom))
            toolbar.Items.Add(Me.__BuildControl__control8("ExportToXLSX", "XLSX", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom))
            __ctrl.Add(toolbar)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As Global.DevExpress.Web.Bootstrap.BootstrapGridView
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridView()
            Me.ASPxGridView1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxGridView1"
            ctrl.ClientInstanceName = "ASPxGridView1"
            ctrl.AutoGenerateColumns = False
            ctrl.DataSourceID = "SqlDataSource1"
            ctrl.KeyFieldName = "id"
            ' AllowFocusedRow keeps one current row for the toolbar commands to act on, and
            ' ConfirmDelete asks the user before a delete goes ahead.
            ctrl.SettingsBehavior.AllowFocusedRow = True
            ctrl.SettingsBehavior.ConfirmDelete = True
            ' The string names a browser function, OnToolbarItemClick, that receives toolbar
            ' clicks on the client. The server-side ToolbarItemClick handler is wired further
            ' down.
            ctrl.ClientSideEvents.ToolbarItemClick = "OnToolbarItemClick"
            Me.__BuildControl__control7(ctrl.Columns)
            Me.__BuildControl__control9(ctrl.Toolbars)
            ' Removing each handler before adding it means the grid never holds the same handler
            ' twice, so each event calls its handler only once.
            RemoveHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
            AddHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
            RemoveHandler ctrl.CellEditorInitialize, AddressOf Me.ASPxGridView1_CellEditorInitialize
            AddHandler ctrl.CellEditorInitialize, AddressOf Me.ASPxGridView1_CellEditorInitialize
            RemoveHandler ctrl.RowInserting, AddressOf Me.ASPxGridView1_RowInserting
            AddHandler ctrl.RowInserting, AddressOf Me.ASPxGridView1_RowInserting
            RemoveHandler ctrl.RowUpdating, AddressOf Me.ASPxGridView1_RowUpdating
            AddHandler ctrl.RowUpdating, AddressOf Me.ASPxGridView1_RowUpdating
            RemoveHandler ctrl.RowDeleting, AddressOf Me.ASPxGridView1_RowDeleting
            AddHandler ctrl.RowDeleting, AddressOf Me.ASPxGridView1_RowDeleting
            RemoveHandler ctrl.ToolbarItemClick, AddressOf Me.ASPxGridView1_ToolbarItemClick
            AddHandler ctrl.ToolbarItemClick, AddressOf Me.ASPxGridView1_ToolbarItemClick
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlfab1() As usercontrols_fab1_ascx
            Dim ctrl As New usercontrols_fab1_ascx()
            ' A user control created with New is attached to this page and initialized by
            ' InitializeAsUserControl before the ID is set and it joins the tree.
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "fab1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_items_ascx)
            ' Children are added in render order: the literals supply the right-to-left wrapper
            ' and the Bootstrap row markup, while the data sources render nothing.
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div dir=""rtl"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlExporter())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""row""><div class=""col d-flex justify-content-center"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlASPxComboBox1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div></div>" & vbCrLf))
            ' Data source IDs are looked up by string when binding happens, so the combo box can
            ' come before its data source and the grid before SqlDataSource1.
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_comps())
            parser.AddParsedSubObject(Me.__BuildControlfab1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""row"" id=""container""><div class=""col w-100 m-0 p-0"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlASPxGridView1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div></div>" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource1())
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_item_type())
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_units())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base runs first, then the whole child tree is built, so every child control
            ' exists before the Init phase.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
