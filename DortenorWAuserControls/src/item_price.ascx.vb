' Generated-style class for ~/userControls/item_price.ascx, built from its markup
' (userControls/item_price.ascx, first commit); the generated class was not in the first commit.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_item_price_ascx
        Inherits Global.userControls_item_price

        ''' <summary>
        ''' Shared across every instance in the application domain; the constructor sets it to True
        ''' on first construction and nothing else in this class reads it.
        ''' </summary>
        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' The app-relative path ties this instance to its .ascx location, so that "~" URLs and
            ' relative paths inside the control resolve against the userControls folder.
            MyBase.AppRelativeVirtualPath = "~/userControls/item_price.ascx"
            If Not __initialized Then
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Typed view of the request's profile; the CType throws InvalidCastException if
        ''' Context.Profile is not a DefaultProfile.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Typed access to the running application object; the cast throws if the application
        ''' instance is not the global_asax type.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Shared factory for every SqlDataSource in the control: it sets the ID and select text
        ''' from the caller and sets only the provider name, read from the connection-string entry
        ''' named ConnectionString. Every data source built here therefore uses the same provider.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control1(ByVal id As String, ByVal selectCommand As String) As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
            dataSource.ID = id
            dataSource.SelectCommand = selectCommand
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        ''' <summary>
        ''' Int32 select parameter with a fixed default. The two callers pass "0" for item_id, so
        ''' until another value is supplied the history and unit queries filter on item_id = 0.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2(ByVal name As String, ByVal defaultValue As String) As System.Web.UI.WebControls.Parameter
            Dim parameter As New System.Web.UI.WebControls.Parameter()
            parameter.Name = name
            parameter.DefaultValue = defaultValue
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        ''' <summary>
        ''' Int32 parameter read from Session(sessionField); the default is used when that session
        ''' entry is absent. For example, with no "round" in session, SqlDataSource1 rounds to 5
        ''' digits.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3(ByVal name As String, ByVal sessionField As String, ByVal defaultValue As String) As System.Web.UI.WebControls.SessionParameter
            Dim parameter As New System.Web.UI.WebControls.SessionParameter()
            parameter.Name = name
            parameter.SessionField = sessionField
            parameter.DefaultValue = defaultValue
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        ''' <summary>
        ''' Each call returns a new parameter bound to ASPxComboBox1.Value, so SqlDataSource_items
        ''' and SqlDataSource1 each own one. With no company selected, comp_id falls back to -1, and
        ''' both queries then match only rows whose comp_id is -1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As System.Web.UI.WebControls.ControlParameter
            Dim parameter As New System.Web.UI.WebControls.ControlParameter()
            parameter.ControlID = "ASPxComboBox1"
            parameter.DefaultValue = "-1"
            parameter.Name = "comp_id"
            parameter.PropertyName = "Value"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        ''' <summary>
        ''' Text-column factory. VisibleIndex sets display order, and several callers pass the same
        ''' index, such as 3 or 6.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5(ByVal field As String, ByVal caption As String, ByVal index As Integer) As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = field
            column.Caption = caption
            column.VisibleIndex = index
            Return column
        End Function

        ' ---- old prices pop-up ----
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhf() As Global.DevExpress.Web.ASPxHiddenField
            ' Field assignment happens before configuration, so the base class's hf reference is
            ' live even if a later step throws. ClientInstanceName lets client script address the
            ' field as "hf".
            Dim ctrl As New Global.DevExpress.Web.ASPxHiddenField()
            Me.hf = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf"
            ctrl.ClientInstanceName = "hf"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the price-history grid shown inside the pop-up. It reads SqlDataSource_unit_item,
        ''' which sits beside it in the same content container, so the DataSourceID string must
        ''' match that data source's ID exactly.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView4() As Global.DevExpress.Web.Bootstrap.BootstrapGridView
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridView()
            Me.ASPxGridView4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxGridView4"
            ctrl.ClientInstanceName = "ASPxGridView4"
            ctrl.AutoGenerateColumns = False
            ctrl.EnableCallBacks = True
            ctrl.DataSourceID = "SqlDataSource_unit_item"
            ' Composite key, with semicolons separating the fields. All three names are columns
            ' returned by the history query, where unit_id is the unit's name from a subquery
            ' rather than its number.
            ctrl.KeyFieldName = "id;item_id;unit_id"
            ctrl.SettingsBehavior.ConfirmDelete = True
            ' On narrow screens, cells that do not fit are hidden and shown in an adaptive detail
            ' row. Only one such row may be expanded at a time.
            ctrl.SettingsAdaptivity.AdaptivityMode = Global.DevExpress.Web.GridViewAdaptivityMode.HideDataCells
            ctrl.SettingsAdaptivity.AllowOnlyOneAdaptiveDetailExpanded = True
            ctrl.SettingsPager.PageSize = 10
            ' The row id is kept as a hidden, read-only column that is also excluded from the edit
            ' form, so it stays in the row data without being shown or edited.
            Dim idColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("id", "", 1)
            idColumn.ReadOnly = True
            idColumn.Visible = False
            idColumn.SettingsEditForm.Visible = Global.DevExpress.Utils.DefaultBoolean.False
            ctrl.Columns.Add(idColumn)
            Dim nameColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("item_name", "إسم الصنف", 3)
            nameColumn.ReadOnly = True
            ctrl.Columns.Add(nameColumn)
            Dim unitColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("unit_id", "الوحدة", 3)
            unitColumn.ReadOnly = True
            ctrl.Columns.Add(unitColumn)
            ' The history query returns date_ as text (date_::text), so this is a plain text
            ' column rather than a date column. It is hidden from the edit form.
            Dim dateColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("date_", "تاريخ السعر", 6)
            dateColumn.ReadOnly = True
            dateColumn.SettingsEditForm.Visible = Global.DevExpress.Utils.DefaultBoolean.False
            ctrl.Columns.Add(dateColumn)
            ' The price is the only editable history column marked required, so an edit form
            ' submitted with it empty fails client validation. The "g" format shows the number
            ' without fixed decimals.
            Dim priceColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("sls_u_price", "سعر البيع", 4)
            priceColumn.PropertiesTextEdit.DisplayFormatString = "g"
            priceColumn.PropertiesTextEdit.ValidationSettings.RequiredField.IsRequired = True
            ctrl.Columns.Add(priceColumn)
            ctrl.Columns.Add(Me.__BuildControl__control5("curr_name", "العملة", 5))
            ' item_id is hidden but stays in the row data, so handlers can read the item a history
            ' row belongs to.
            Dim itemColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("item_id", "", 2)
            itemColumn.Visible = False
            ctrl.Columns.Add(itemColumn)
            ' Each handler is removed before it is added, so it stays attached exactly once if
            ' this builder runs again on the same grid. Removing a handler that was never attached
            ' does nothing.
            RemoveHandler ctrl.CellEditorInitialize, AddressOf Me.ASPxGridView4_CellEditorInitialize
            AddHandler ctrl.CellEditorInitialize, AddressOf Me.ASPxGridView4_CellEditorInitialize
            RemoveHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView4_InitNewRow
            AddHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView4_InitNewRow
            RemoveHandler ctrl.RowDeleting, AddressOf Me.ASPxGridView4_RowDeleting
            AddHandler ctrl.RowDeleting, AddressOf Me.ASPxGridView4_RowDeleting
            RemoveHandler ctrl.RowInserting, AddressOf Me.ASPxGridView4_RowInserting
            AddHandler ctrl.RowInserting, AddressOf Me.ASPxGridView4_RowInserting
            RemoveHandler ctrl.RowUpdating, AddressOf Me.ASPxGridView4_RowUpdating
            AddHandler ctrl.RowUpdating, AddressOf Me.ASPxGridView4_RowUpdating
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_unit_item() As System.Web.UI.WebControls.SqlDataSource
            ' History query in PostgreSQL syntax (::text). The stored price is multiplied by the
            ' unit factor from unit_item, and COALESCE falls back to 1 when no factor exists: a
            ' price of 2.5 with u_val 12 shows 30, and without a unit_item row it shows 2.5.
            ' cost_price is the constant 0. Only active items are included, newest date first, and
            ' rows sharing a date are ordered by row_number() descending.
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control1("SqlDataSource_unit_item",
                "select a.id,d.item_id,a.name item_name,b.name type_" & vbCrLf &
                vbTab & vbTab & ",d.sls_u_price*COALESCE((select u_val from unit_item where item_id=d.item_id and unit_id=d.unit_id),1) sls_u_price" & vbCrLf &
                "                                            ,d.date_::text date_,0 cost_price,e.name curr_name," & vbCrLf &
                "(select name from units where id=d.unit_id) unit_id" & vbCrLf &
                "        from items a,item_type b,item_price_history d,currency e" & vbCrLf &
                "        where a.item_type_id=b.id and a.id=d.item_id and d.curr_id=e.id" & vbCrLf &
                vbTab & vbTab & "and a.is_active=1 and d.item_id=@item_id" & vbCrLf &
                "         order by d.date_ desc,row_number() over() desc")
            Me.SqlDataSource_unit_item = dataSource
            ' item_id defaults to 0, so the history grid stays empty until the item is supplied.
            dataSource.SelectParameters.Add(Me.__BuildControl__control2("item_id", "0"))
            Return dataSource
        End Function

        ''' <summary>
        ''' Callback panel that refreshes the hidden field, history grid and data source together on
        ''' a client PerformCallback, without a full postback. callbackPanel_Callback handles the
        ''' request on the server.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcallbackPanel() As Global.DevExpress.Web.Bootstrap.BootstrapCallbackPanel
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
            Me.callbackPanel = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "callbackPanel"
            ctrl.ClientInstanceName = "callbackPanel"
            Dim content As New Global.DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            ' Children are added in render order: hidden field, then grid, then data source. The
            ' data source renders no markup, so its position only matters for ID lookup within
            ' this container.
            parser.AddParsedSubObject(Me.__BuildControlhf())
            parser.AddParsedSubObject(Me.__BuildControlASPxGridView4())
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_unit_item())
            ctrl.ContentCollection.Add(content)
            RemoveHandler ctrl.Callback, AddressOf Me.callbackPanel_Callback
            AddHandler ctrl.Callback, AddressOf Me.callbackPanel_Callback
            Return ctrl
        End Function

        ''' <summary>
        ''' Pop-up for old prices, draggable and centred in the browser window. Client script
        ''' reaches it as "popup" and calls Show() on it after asking callbackPanel to reload.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpopup() As Global.DevExpress.Web.Bootstrap.BootstrapPopupControl
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapPopupControl()
            Me.popup = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "popup"
            ctrl.ClientInstanceName = "popup"
            ctrl.AllowDragging = True
            ctrl.PopupHorizontalAlign = Global.DevExpress.Web.PopupHorizontalAlign.WindowCenter
            ctrl.PopupVerticalAlign = Global.DevExpress.Web.PopupVerticalAlign.WindowCenter
            ctrl.HeaderText = "الأسعار القديمة"
            Dim content As New Global.DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(Me.__BuildControlcallbackPanel())
            ' The content is added through the ASPxPopupControlBase view of the control, and its
            ' only child is the history callback panel.
            CType(ctrl, Global.DevExpress.Web.ASPxPopupControlBase).ContentCollection.Add(content)
            Return ctrl
        End Function

        ' ---- prices grid ----
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlExporter() As Global.DevExpress.Web.ASPxGridViewExporter
            ' The exporter finds its grid by the ID string "ASPxGridView1", so renaming that
            ' grid's ID breaks exports. It is not inside the grid's container, and the lookup
            ' depends on both sitting in the same naming container.
            Dim ctrl As New Global.DevExpress.Web.ASPxGridViewExporter()
            Me.Exporter = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "Exporter"
            ctrl.GridViewID = "ASPxGridView1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxComboBox1() As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
            ' Company picker. Its Value feeds the comp_id ControlParameters of SqlDataSource_items
            ' and SqlDataSource1, so the selected company filters both the price grid and the item
            ' list.
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapComboBox()
            Me.ASPxComboBox1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxComboBox1"
            ctrl.ValueField = "id"
            ctrl.TextField = "name"
            ctrl.DataSourceID = "SqlDataSource_comps"
            ' On a client-side change, the price grid re-requests its data, and that re-runs
            ' SqlDataSource1 with the new comp_id. The typeof check skips the refresh while the
            ' grid's client object does not exist yet.
            DirectCast(ctrl, Global.DevExpress.Web.ASPxComboBox).ClientSideEvents.SelectedIndexChanged = "function(s, e) { if (typeof(ASPxGridView1) != 'undefined') ASPxGridView1.Refresh(); }"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_comps() As System.Web.UI.WebControls.SqlDataSource
            ' A session user_id of 0 lists every company through "0=@user_id"; any other user sees
            ' only the company whose id equals the session comp_id. With an empty session the
            ' defaults are comp_id 0 and user_id -1, so only company 0 is listed.
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control1("SqlDataSource_comps", "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id")
            Me.SqlDataSource_comps = dataSource
            dataSource.SelectParameters.Add(Me.__BuildControl__control3("comp_id", "comp_id", "0"))
            dataSource.SelectParameters.Add(Me.__BuildControl__control3("user_id", "user_id", "-1"))
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlfab1() As usercontrols_fab1_ascx
            ' Nested user control. InitializeAsUserControl attaches it to the page before its ID
            ' is set and before it enters the tree.
            Dim ctrl As New usercontrols_fab1_ascx()
            Me.fab1 = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "fab1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Combo-box column factory. Each lookup source must return a "name" column for the text
        ''' and a column named by valueField, which the lookup queries supply through aliases such
        ''' as "id item_id" and "id curr_id".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6(ByVal field As String, ByVal caption As String, ByVal index As Integer, ByVal dataSourceID As String, ByVal valueField As String) As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
            Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
            column.FieldName = field
            column.Caption = caption
            column.VisibleIndex = index
            column.PropertiesComboBox.DataSourceID = dataSourceID
            column.PropertiesComboBox.TextField = "name"
            column.PropertiesComboBox.ValueField = valueField
            Return column
        End Function

        ''' <summary>
        ''' Fills the band with the price grid's columns, in the order they are added here. Display
        ''' order comes from VisibleIndex, not from insertion order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            ' The command column is not visible, so its header New button and row Edit buttons do
            ' not appear.
            Dim command As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
            command.Visible = False
            command.ShowNewButtonInHeader = True
            command.ShowEditButton = True
            command.VisibleIndex = 0
            __ctrl.Add(command)
            Dim idColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("id", "رقم الصنف", 1)
            idColumn.ReadOnly = True
            idColumn.SettingsEditForm.Visible = Global.DevExpress.Utils.DefaultBoolean.False
            __ctrl.Add(idColumn)
            Dim costColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("cost_price", "التكلفة", 6)
            costColumn.ReadOnly = True
            costColumn.SettingsEditForm.Visible = Global.DevExpress.Utils.DefaultBoolean.False
            __ctrl.Add(costColumn)
            ' Hidden column holding the code_name of currency id 0 from the main query. It is
            ' carried in the row data but neither shown nor edited.
            Dim localColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("local_curr", "local_curr", 6)
            localColumn.ReadOnly = True
            localColumn.Visible = False
            localColumn.SettingsEditForm.Visible = Global.DevExpress.Utils.DefaultBoolean.False
            __ctrl.Add(localColumn)
            ' Date column using yyyy-MM-dd for both editing and display, so the edited text
            ' round-trips in the same form. A value is required on insert.
            Dim dateColumn As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
            dateColumn.FieldName = "date_"
            dateColumn.Caption = "تاريخ السعر"
            dateColumn.VisibleIndex = 7
            dateColumn.PropertiesDateEdit.EditFormatString = "yyyy-MM-dd"
            dateColumn.PropertiesDateEdit.DisplayFormatString = "yyyy-MM-dd"
            dateColumn.PropertiesDateEdit.ValidationSettings.RequiredField.IsRequired = True
            __ctrl.Add(dateColumn)
            ' A spin editor restricts the price input to numbers. The "g" format shows the stored
            ' value without padding decimals.
            Dim priceColumn As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            priceColumn.FieldName = "sls_u_price"
            priceColumn.Caption = "سعر البيع"
            priceColumn.VisibleIndex = 4
            priceColumn.PropertiesSpinEdit.DisplayFormatString = "g"
            __ctrl.Add(priceColumn)
            ' The item editor lists SqlDataSource_items, so it only offers items of the company
            ' selected in ASPxComboBox1. On a client-side selection change it passes the editor to
            ' the client function OnCountryChanged.
            Dim itemColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = Me.__BuildControl__control6("item_id", "إسم الصنف", 2, "SqlDataSource_items", "item_id")
            itemColumn.PropertiesComboBox.ValidationSettings.RequiredField.IsRequired = True
            itemColumn.PropertiesComboBox.ClientSideEvents.SelectedIndexChanged = "function(s, e) { OnCountryChanged(s); }"
            __ctrl.Add(itemColumn)
            ' The unit editor lists SqlDataSource_units, which filters unit_item by its item_id
            ' parameter. It therefore only lists units once that parameter holds the chosen item;
            ' with the default of 0 it lists units for item 0.
            Dim unitColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = Me.__BuildControl__control6("unit_id", "الوحدة", 3, "SqlDataSource_units", "unit_id")
            unitColumn.PropertiesComboBox.ValidationSettings.RequiredField.IsRequired = True
            __ctrl.Add(unitColumn)
            __ctrl.Add(Me.__BuildControl__control6("curr_id", "العملة", 5, "SqlDataSource_currency", "curr_id"))
            ' The item group (type_) is display-only: it is shown in the grid but left out of the
            ' edit form.
            Dim typeColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5("type_", "مجموعة الصنف", 3)
            typeColumn.SettingsEditForm.Visible = Global.DevExpress.Utils.DefaultBoolean.False
            __ctrl.Add(typeColumn)
        End Sub

        ''' <summary>
        ''' Toolbar item factory. BeginGroup draws a separator before each item built here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8(ByVal name As String, ByVal text As String, ByVal command As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand) As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Name = name
            item.Text = text
            item.Command = command
            item.BeginGroup = True
            Return item
        End Function

        ''' <summary>
        ''' Main price grid over SqlDataSource1, keyed by the item id. Data security allows inserts
        ''' only: edit and delete are refused whatever the row handlers would do. Client toolbar
        ''' clicks go to the page function OnToolbarItemClick before the server-side
        ''' ToolbarItemClick event.
        ''' </summary>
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
            ctrl.Settings.ShowHeaderFilterButton = False
            ctrl.SettingsBehavior.AllowFocusedRow = True
            ctrl.SettingsBehavior.EnableRowHotTrack = True
            ctrl.SettingsBehavior.ConfirmDelete = True
            ctrl.SettingsDataSecurity.AllowInsert = True
            ctrl.SettingsDataSecurity.AllowDelete = False
            ctrl.SettingsDataSecurity.AllowEdit = False
            ctrl.ClientSideEvents.ToolbarItemClick = "OnToolbarItemClick"
            ' All price columns sit under one banded header, centred and bold.
            Dim band As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
            band.Caption = "أسعار البيع"
            band.VisibleIndex = 0
            band.CssClasses.HeaderCell = "text-center text-bold"
            Me.__BuildControl__control7(band.Columns)
            ctrl.Columns.Add(band)
            Dim toolbar As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
            toolbar.Name = "toolbar"
            toolbar.Position = Global.DevExpress.Web.GridToolbarPosition.Top
            toolbar.ShowInsidePanel = True
            ' The New toolbar item is hidden, so inserting from the toolbar is not offered in the
            ' rendered grid.
            Dim newItem As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = Me.__BuildControl__control8("New", "إضافة سعر جديد", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.New)
            newItem.Visible = False
            toolbar.Items.Add(newItem)
            ' Custom commands carry no built-in action: the export buttons have no text and act
            ' only through the click handlers, keyed by these names.
            toolbar.Items.Add(Me.__BuildControl__control8("ExportToPDF", "", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom))
            toolbar.Items.Add(Me.__BuildControl__control8("ExportToXLSX", "", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom))
            ctrl.Toolbars.Add(toolbar)
            RemoveHandler ctrl.ToolbarItemClick, AddressOf Me.Grid_ToolbarItemClick
            AddHandler ctrl.ToolbarItemClick, AddressOf Me.Grid_ToolbarItemClick
            RemoveHandler ctrl.CellEditorInitialize, AddressOf Me.grid_CellEditorInitialize
            AddHandler ctrl.CellEditorInitialize, AddressOf Me.grid_CellEditorInitialize
            RemoveHandler ctrl.RowInserting, AddressOf Me.ASPxGridView1_RowInserting
            AddHandler ctrl.RowInserting, AddressOf Me.ASPxGridView1_RowInserting
            RemoveHandler ctrl.RowValidating, AddressOf Me.ASPxGridView1_RowValidating
            AddHandler ctrl.RowValidating, AddressOf Me.ASPxGridView1_RowValidating
            RemoveHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
            AddHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
            RemoveHandler ctrl.RowUpdating, AddressOf Me.ASPxGridView1_RowUpdating
            AddHandler ctrl.RowUpdating, AddressOf Me.ASPxGridView1_RowUpdating
            RemoveHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
            AddHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_items() As System.Web.UI.WebControls.SqlDataSource
            ' Items of the selected company for the item editor. "id item_id" supplies the value
            ' field the item column expects.
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control1("SqlDataSource_items", "select id,name,id item_id from items where comp_id=@comp_id order by id")
            Me.SqlDataSource_items = dataSource
            dataSource.SelectParameters.Add(Me.__BuildControl__control4())
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            ' Current prices for the selected company's active items. Both price and cost are
            ' multiplied by the unit factor and rounded to @round digits; cost comes from the most
            ' recent items_cost_calc row by rowid. Unlike the history query there is no COALESCE,
            ' so a missing unit_item row yields NULL. Example: n_u 1.234567 with u_val 6 and round
            ' 2 gives a cost of 7.41. unit_id holds the unit name and unit_id_ its number.
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control1("SqlDataSource1",
                "select a.id,a.id item_id,a.name,b.name type_,a.is_active" & vbCrLf &
                vbTab & vbTab & ",round(d.sls_u_price*(select u_val from unit_item where item_id=d.item_id and unit_id=d.unit_id),@round) sls_u_price" & vbCrLf &
                "        ,d.date_," & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "round((select n_u*(select u_val from unit_item where item_id=d.item_id and unit_id=d.unit_id)" & vbCrLf &
                "         from items_cost_calc where item_id=a.id order by rowid desc limit 1),@round)" & vbCrLf &
                "        " & vbCrLf &
                "        cost_price,(select code_name from currency where id=0) local_curr," & vbCrLf &
                "        d.curr_id,e.name curr_name,(select name from units where id=d.unit_id) unit_id,d.unit_id unit_id_" & vbCrLf &
                "        from items a,item_type b,item_price d,currency e" & vbCrLf &
                "        where a.item_type_id=b.id and a.id=d.item_id and d.curr_id=e.id" & vbCrLf &
                vbTab & vbTab & "and a.is_active=1 and a.comp_id=@comp_id" & vbCrLf &
                "         order by d.date_ desc,row_number() over() desc")
            Me.SqlDataSource1 = dataSource
            ' Two parameters: comp_id comes from the company combo box, and round comes from
            ' Session("round") with a default of 5.
            dataSource.SelectParameters.Add(Me.__BuildControl__control4())
            dataSource.SelectParameters.Add(Me.__BuildControl__control3("round", "round", "5"))
            Return dataSource
        End Function

        ''' <summary>
        ''' Outer callback panel wrapping the pop-up, exporter, company picker, price grid and their
        ''' data sources, so one client callback can re-render all of them.
        ''' ASPxCallbackPanel1_Callback handles it on the server.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxCallbackPanel1() As Global.DevExpress.Web.Bootstrap.BootstrapCallbackPanel
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
            Me.ASPxCallbackPanel1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxCallbackPanel1"
            ctrl.ClientInstanceName = "ASPxCallbackPanel1"
            Dim content As New Global.DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            ' Opens a right-to-left wrapper div and emits an empty target div for the pop-up
            ' before the pop-up itself.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div dir=""rtl"">" & vbCrLf & "<div id=""default-popup-control-1"" class=""popup-target popup-target-sm""></div>" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlpopup())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlExporter())
            ' Bootstrap row that centres the company picker; the literal after the picker closes
            ' both divs.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""row""><div class=""col d-flex justify-content-center"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlASPxComboBox1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div></div>" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_comps())
            parser.AddParsedSubObject(Me.__BuildControlfab1())
            ' Full-width, right-to-left container for the price grid; the following literal closes
            ' it.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""row"" id=""container""><div class=""col w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlASPxGridView1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div></div>" & vbCrLf))
            ' Both data sources are added after the grid. They render nothing, and the grid and
            ' combo boxes look them up by ID when they bind, not when they are added.
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_items())
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource1())
            ctrl.ContentCollection.Add(content)
            RemoveHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
            AddHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the whole tree in render order: a client script, the outer callback panel,
        ''' closing markup, then the currency and unit lookups placed outside the panel. Controls in
        ''' the grid's edit form that reference these lookups still find them by ID through the
        ''' naming-container search.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_item_price_ascx)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' OnArrowClick posts the sender followed by ";" to the history callback panel, then
            ' shows the pop-up. The server callback receives that string as its parameter.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<script type=""text/javascript"">" & vbCrLf &
                "    function OnArrowClick(s, e) {" & vbCrLf &
                "        callbackPanel.PerformCallback(s + ';');" & vbCrLf &
                "        popup.Show();" & vbCrLf &
                "    }" & vbCrLf &
                "</script>" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlASPxCallbackPanel1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "</div>" & vbCrLf))
            ' Currency lookup for the currency column. The "id curr_id" alias matches the column's
            ' value field.
            Dim currency As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control1("SqlDataSource_currency", "select id,name,id curr_id from currency" & vbCrLf & "order by id")
            Me.SqlDataSource_currency = currency
            parser.AddParsedSubObject(currency)
            ' Units available for one item, joined through unit_item. item_id defaults to 0, so
            ' the list stays empty until that parameter is given a real item.
            Dim units As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControl__control1("SqlDataSource_units", "select b.id,b.name,b.id unit_id from unit_item a,units b " & vbCrLf & "        where a.unit_id=b.id and  a.item_id=@item_id   ")
            Me.SqlDataSource_units = units
            units.SelectParameters.Add(Me.__BuildControl__control2("item_id", "0"))
            parser.AddParsedSubObject(units)
        End Sub

        ''' <summary>
        ''' The base initialization runs first, then the tree is built. All child controls, fields
        ''' and event hookups therefore exist before the Init phase, and that is where the handlers
        ''' in userControls_item_price start receiving events.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
