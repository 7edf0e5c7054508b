' Builds the control tree for a user control that lists payment documents in a DevExpress
' Bootstrap grid, with an exporter and a SQL data source wired to it. FrameworkInitialize points
' the control at its string resource and then calls BuildControlTree, which emits markup literals,
' the grid, the exporter and the data source in page order. The grid reaches the other two
' controls by ID: the data source through DataSourceID and the exporter through GridViewID. Server
' events go to handlers in the base class, and client events go to script functions on the page.
' Each Build method creates one object or configures one settings block, and its parent builder
' adds the result.
Imports DortenorWA.userControls
Imports System.Web.UI
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Partial Public Class usercontrols_docs_list_ascx
    Inherits Global.userControls_docs_list

    ''' <summary>
    ''' Shared across every instance in the application domain, so the string resource is read only
    ''' when the first instance is constructed.
    ''' </summary>
    Private Shared initialized As Boolean
    ''' <summary>
    ''' Holds the string resource read once in the constructor. FrameworkInitialize hands it to
    ''' every instance so resource-based literals can be cut from it.
    ''' </summary>
    Private Shared stringResource As Object

    ''' <summary>
    ''' The virtual path is set before the shared resource is read, so ReadStringResource runs
    ''' against this control's path.
    ''' </summary>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/docs_list.ascx"
        If Not initialized Then
            stringResource = MyBase.ReadStringResource()
            initialized = True
        End If
    End Sub

    ''' <summary>
    ''' BuildBehaviorSettings1, 2 and 3 all write to the same SettingsBehavior object in that order.
    ''' A later call overwrites any property an earlier one set. As written, the only overlaps
    ''' assign the same True values.
    ''' </summary>
    Private Sub BuildBehaviorSettings1(ByVal settings As BootstrapGridViewBehaviorSettings)
        settings.AllowFocusedRow = True
        settings.EnableRowHotTrack = True
        settings.ConfirmDelete = True
    End Sub

    ''' <summary>
    ''' Turns off the per-column header filter buttons. Filtering is left to the toolbar search box.
    ''' </summary>
    Private Sub BuildGridSettings(ByVal settings As BootstrapGridViewSettings)
        settings.ShowHeaderFilterButton = False
    End Sub

    ''' <summary>
    ''' Sorts by the text shown in a cell rather than the raw value. That text can be changed by the
    ''' CustomColumnDisplayText handler wired in BuildASPxGridView1.
    ''' </summary>
    Private Sub BuildBehaviorSettings2(ByVal settings As BootstrapGridViewBehaviorSettings)
        settings.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        settings.AutoExpandAllGroups = True
    End Sub

    ''' <summary>
    ''' Without these flags the grid refuses the matching operations. AllowDelete is what lets the
    ''' Delete toolbar command reach the data source's DeleteCommand.
    ''' </summary>
    Private Sub BuildDataSecurity(ByVal settings As BootstrapGridViewDataSecuritySettings)
        settings.AllowInsert = True
        settings.AllowDelete = True
        settings.AllowEdit = True
    End Sub

    ''' <summary>
    ''' FocusedRow gives the focused row the Bootstrap table-primary style. PanelHeading strips
    ''' padding so the toolbar panel spans the full width.
    ''' </summary>
    Private Sub BuildCssClasses(ByVal classes As BootstrapGridViewCssClasses)
        classes.FocusedRow = "td table-primary"
        classes.PanelHeading = "px-0 py-0 w-100"
    End Sub

    ''' <summary>
    ''' On narrow screens, cells that do not fit are hidden and moved into an adaptive detail row.
    ''' At most one such detail row is open at a time.
    ''' </summary>
    Private Sub BuildAdaptivity(ByVal settings As BootstrapGridViewAdaptivitySettings)
        settings.AdaptivityMode = GridViewAdaptivityMode.HideDataCells
        settings.AllowOnlyOneAdaptiveDetailExpanded = True
    End Sub

    ''' <summary>
    ''' Hidden column at index 0. Rows are identified by KeyFieldName, not by this column.
    ''' </summary>
    Private Function BuildIdColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.FieldName = "_id"
        column.VisibleIndex = 0
        column.Visible = False
        Return column
    End Function

    ''' <summary>
    ''' Shows p_date as day/month/year, so 2 March of a year renders as 02/03/yyyy.
    ''' </summary>
    Private Function BuildDateColumn() As BootstrapGridViewDateColumn
        Dim column As New BootstrapGridViewDateColumn()
        column.Caption = "التاريخ"
        column.FieldName = "p_date"
        column.VisibleIndex = 3
        column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        Return column
    End Function

    ''' <summary>
    ''' Read-only because p_amount is an aggregate computed in the SELECT, not a stored column the
    ''' grid could write back.
    ''' </summary>
    Private Function BuildAmountColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "المبلع"
        column.FieldName = "p_amount"
        column.ReadOnly = True
        column.VisibleIndex = 5
        Return column
    End Function

    Private Function BuildRemarksColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "البيان"
        column.FieldName = "p_remarks"
        column.VisibleIndex = 7
        Return column
    End Function

    ''' <summary>
    ''' Shares VisibleIndex 7 with the remarks column, so both claim the same position.
    ''' </summary>
    Private Function BuildCostCenterColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "مركز التكلفة"
        column.FieldName = "cc_cus"
        column.VisibleIndex = 7
        Return column
    End Function

    ''' <summary>
    ''' This column and the cash, document type and payment type columns show names looked up by
    ''' scalar subqueries in the SELECT. They are therefore marked read-only.
    ''' </summary>
    Private Function BuildCurrencyColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "العملة"
        column.FieldName = "curr_name"
        column.ReadOnly = True
        column.VisibleIndex = 4
        Return column
    End Function

    Private Function BuildCashColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "حساب الصندوق/البنك"
        column.FieldName = "cash_name"
        column.ReadOnly = True
        column.VisibleIndex = 6
        Return column
    End Function

    Private Function BuildDocTypeColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "نوع السند"
        column.FieldName = "doc_type"
        column.ReadOnly = True
        column.VisibleIndex = 2
        Return column
    End Function

    ''' <summary>
    ''' Shares VisibleIndex 2 with the document type column.
    ''' </summary>
    Private Function BuildPayTypeColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "طريقة الدفع"
        column.FieldName = "pay_type"
        column.ReadOnly = True
        column.VisibleIndex = 2
        Return column
    End Function

    Private Function BuildRefNoColumn() As BootstrapGridViewTextColumn
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "رقم السند"
        column.FieldName = "p_ref_no"
        column.VisibleIndex = 1
        Return column
    End Function

    ''' <summary>
    ''' The order of Add calls does not fix on-screen order. Each column's VisibleIndex does, from 0
    ''' (hidden id) up to 7.
    ''' </summary>
    Private Sub BuildBandColumns(ByVal columns As BootstrapGridViewColumnCollection)
        Dim idColumn As BootstrapGridViewTextColumn = BuildIdColumn()
        columns.Add(idColumn)
        Dim dateColumn As BootstrapGridViewDateColumn = BuildDateColumn()
        columns.Add(dateColumn)
        Dim amountColumn As BootstrapGridViewTextColumn = BuildAmountColumn()
        columns.Add(amountColumn)
        Dim remarksColumn As BootstrapGridViewTextColumn = BuildRemarksColumn()
        columns.Add(remarksColumn)
        Dim costCenterColumn As BootstrapGridViewTextColumn = BuildCostCenterColumn()
        columns.Add(costCenterColumn)
        Dim currencyColumn As BootstrapGridViewTextColumn = BuildCurrencyColumn()
        columns.Add(currencyColumn)
        Dim cashColumn As BootstrapGridViewTextColumn = BuildCashColumn()
        columns.Add(cashColumn)
        Dim docTypeColumn As BootstrapGridViewTextColumn = BuildDocTypeColumn()
        columns.Add(docTypeColumn)
        Dim payTypeColumn As BootstrapGridViewTextColumn = BuildPayTypeColumn()
        columns.Add(payTypeColumn)
        Dim refNoColumn As BootstrapGridViewTextColumn = BuildRefNoColumn()
        columns.Add(refNoColumn)
    End Sub

    ''' <summary>
    ''' Groups every data column under one centred header band, so the columns are added to the
    ''' band's own collection, not to the grid's.
    ''' </summary>
    Private Function BuildBandColumn() As BootstrapGridViewBandColumn
        Dim column As New BootstrapGridViewBandColumn()
        column.Caption = "السندات"
        column.VisibleIndex = 0
        column.CssClasses.HeaderCell = "text-center text-bold"
        BuildBandColumns(column.Columns)
        Return column
    End Function

    Private Sub BuildGridColumns(ByVal columns As BootstrapGridViewColumnCollection)
        Dim bandColumn As BootstrapGridViewBandColumn = BuildBandColumn()
        columns.Add(bandColumn)
    End Sub

    ''' <summary>
    ''' No Command is set, so the grid takes no built-in action. The click is left to the toolbar
    ''' click handlers, which can tell items apart by Name.
    ''' </summary>
    Private Function BuildNewItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "New"
        item.Text = "إضافة سند"
        Return item
    End Function

    ''' <summary>
    ''' The built-in Edit command acts on the focused row, which AllowFocusedRow enables.
    ''' </summary>
    Private Function BuildEditItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "تعديل"
        item.Command = BootstrapGridViewToolbarCommand.Edit
        item.BeginGroup = True
        Return item
    End Function

    ''' <summary>
    ''' The built-in Delete command runs the data source's DeleteCommand for the focused row, after
    ''' the confirmation that ConfirmDelete turns on.
    ''' </summary>
    Private Function BuildDeleteItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Delete
        item.Name = "Delete"
        item.Text = "حذف"
        item.BeginGroup = True
        Return item
    End Function

    ''' <summary>
    ''' Custom command, so printing happens only in the client OnToolbarItemClick script or the
    ''' server Grid_ToolbarItemClick handler, keyed on the Name "Print".
    ''' </summary>
    Private Function BuildPrintItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.BeginGroup = True
        item.Name = "Print"
        item.Text = "طباعة"
        Return item
    End Function

    Private Sub BuildSearchClearButton(ByVal button As BootstrapClearButton)
        button.DisplayMode = ClearButtonDisplayMode.OnHover
    End Sub

    Private Sub BuildSearchClientEvents(ByVal events As ButtonEditClientSideEvents)
        events.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    ''' <summary>
    ''' The edit button is added but hidden. The client ButtonClick script is attached to the editor
    ''' regardless.
    ''' </summary>
    Private Function BuildSearchButton() As BootstrapEditButton
        Dim button As New BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    Private Sub BuildSearchButtons(ByVal buttons As BootstrapEditButtonCollection)
        Dim button As BootstrapEditButton = BuildSearchButton()
        buttons.Add(button)
    End Sub

    ''' <summary>
    ''' The skin is applied before any property is set, so the explicit values below override the
    ''' theme. The ID must stay "tbToolbarSearch" because BuildSearchPanel links the grid's search
    ''' panel to that ID.
    ''' </summary>
    Private Function BuildSearchEdit() As BootstrapButtonEdit
        Dim edit As New BootstrapButtonEdit()
        edit.TemplateControl = Me
        edit.ApplyStyleSheetSkin(Me.Page)
        edit.ApplyStyleSheetThemeInternal()
        edit.ID = "tbToolbarSearch"
        edit.NullText = "بحث ..."
        BuildSearchClearButton(edit.ClearButton)
        BuildSearchClientEvents(DirectCast(edit, ASPxButtonEdit).ClientSideEvents)
        BuildSearchButtons(edit.Buttons)
        Return edit
    End Function

    ''' <summary>
    ''' Runs each time the toolbar instantiates the template. Every instance therefore gets a fresh
    ''' editor, surrounded by whitespace literals that reproduce the markup's indentation.
    ''' </summary>
    Private Sub BuildSearchTemplate(ByVal container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(9, vbTab)))
        Dim searchEdit As BootstrapButtonEdit = BuildSearchEdit()
        parser.AddParsedSubObject(searchEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(8, vbTab)))
    End Sub

    Private Function BuildSearchItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        ' Wraps BuildSearchTemplate as a delegate, so the editor is built when the toolbar renders
        ' its item, not when the toolbar is constructed.
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildSearchTemplate))
        item.BeginGroup = True
        Return item
    End Function

    ''' <summary>
    ''' The PDF and Excel items are custom commands. Handlers tell them apart by the names
    ''' "ExportToPDF" and "ExportToXLSX", which drive the Exporter control built later.
    ''' </summary>
    Private Function BuildPdfItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    Private Function BuildExcelItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.Name = "ExportToXLSX"
        Return item
    End Function

    ''' <summary>
    ''' ClearGrouping and ShowGroupPanel are built-in commands the grid handles without server code.
    ''' AutoExpandAllGroups keeps any new grouping expanded.
    ''' </summary>
    Private Function BuildClearGroupingItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.ClearGrouping
        item.Name = "ClearGrouping"
        item.Text = "إلغاء المجموعات"
        item.BeginGroup = True
        Return item
    End Function

    Private Function BuildShowGroupPanelItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.ShowGroupPanel
        item.Name = "ShowGroupPanel"
        item.Text = "إظهار المجموعات"
        item.BeginGroup = True
        item.CssClass = "mx-1"
        Return item
    End Function

    Private Sub BuildToolbarItems(ByVal items As BootstrapGridViewToolbarItemCollection)
        Dim newItem As BootstrapGridViewToolbarItem = BuildNewItem()
        items.Add(newItem)
        Dim editItem As BootstrapGridViewToolbarItem = BuildEditItem()
        items.Add(editItem)
        Dim deleteItem As BootstrapGridViewToolbarItem = BuildDeleteItem()
        items.Add(deleteItem)
        Dim printItem As BootstrapGridViewToolbarItem = BuildPrintItem()
        items.Add(printItem)
        Dim searchItem As BootstrapGridViewToolbarItem = BuildSearchItem()
        items.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = BuildPdfItem()
        items.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = BuildExcelItem()
        items.Add(excelItem)
        Dim clearGroupingItem As BootstrapGridViewToolbarItem = BuildClearGroupingItem()
        items.Add(clearGroupingItem)
        Dim showGroupPanelItem As BootstrapGridViewToolbarItem = BuildShowGroupPanelItem()
        items.Add(showGroupPanelItem)
    End Sub

    ''' <summary>
    ''' A single toolbar, drawn at the top inside the grid's panel heading. That is why PanelHeading
    ''' padding is removed in BuildCssClasses.
    ''' </summary>
    Private Function BuildToolbar() As BootstrapGridViewToolbar
        Dim toolbar As New BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Position = GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        BuildToolbarItems(toolbar.Items)
        Return toolbar
    End Function

    Private Sub BuildToolbars(ByVal toolbars As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = BuildToolbar()
        toolbars.Add(toolbar)
    End Sub

    ''' <summary>
    ''' Makes the toolbar's tbToolbarSearch editor act as the grid's search box. Its ID must match
    ''' the one set in BuildSearchEdit.
    ''' </summary>
    Private Sub BuildSearchPanel(ByVal settings As ASPxGridViewSearchPanelSettings)
        settings.CustomEditorID = "tbToolbarSearch"
    End Sub

    Private Sub BuildBehaviorSettings3(ByVal settings As BootstrapGridViewBehaviorSettings)
        settings.AllowFocusedRow = True
        settings.ConfirmDelete = True
    End Sub

    Private Sub BuildClientSideEvents(ByVal events As BootstrapGridViewClientSideEvents)
        ' Names a page-level script function, which is called on every toolbar click on the
        ' client.
        events.ToolbarItemClick = "OnToolbarItemClick"
        ' A double-click sends a callback with argument 1 to the server CustomCallback handler.
        ' "ASPxGridView1" here must match ClientInstanceName.
        events.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        ' After each callback, if the server set the cp_redirect property, the script opens
        ' cp_redirect_url in a new tab. It then deletes the flag so later callbacks without a new
        ' redirect do not reopen the page.
        events.EndCallback = "function(s, e) {" & vbCrLf &
            "           if (s.cp_redirect) {  " & vbCrLf &
            "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
            "        delete (s.cp_redirect);  " & vbCrLf &
            "    }" & vbCrLf & vbCrLf & "}"
    End Sub

    ''' <summary>
    ''' Assembles the grid. Skin and theme are applied first, then identity and data binding, then
    ''' the settings blocks, columns, toolbar, search and client events, and finally the server
    ''' event handlers.
    ''' </summary>
    Private Function BuildASPxGridView1() As BootstrapGridView
        Dim grid As New BootstrapGridView()
        ' The field is assigned before configuration, so base-class code that uses ASPxGridView1
        ' sees this instance.
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        ' Resolved by ID at data-binding time. The data source can therefore be added to the tree
        ' after the grid.
        grid.DataSourceID = "SqlDataSource1"
        grid.ClientInstanceName = "ASPxGridView1"
        ' Composite key of p_id and tr_type, which matches the two non-session parameters of the
        ' DeleteCommand. Deleting a row with p_id 42 and tr_type 5 supplies exactly those two
        ' values.
        grid.KeyFieldName = "p_id;tr_type"
        grid.AutoGenerateColumns = False
        BuildBehaviorSettings1(grid.SettingsBehavior)
        BuildBehaviorSettings2(grid.SettingsBehavior)
        BuildBehaviorSettings3(grid.SettingsBehavior)
        BuildGridSettings(grid.Settings)
        BuildDataSecurity(grid.SettingsDataSecurity)
        BuildCssClasses(grid.CssClasses)
        BuildAdaptivity(grid.SettingsAdaptivity)
        BuildGridColumns(grid.Columns)
        BuildToolbars(grid.Toolbars)
        BuildSearchPanel(DirectCast(grid, ASPxGridView).SettingsSearchPanel)
        BuildClientSideEvents(grid.ClientSideEvents)
        ' All three server handlers live in the base class. CustomColumnDisplayText also affects
        ' sorting, because SortMode is DisplayText.
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
        AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        Return grid
    End Function

    ''' <summary>
    ''' Exports the grid found by the ID "ASPxGridView1". The toolbar's custom export items depend
    ''' on this control being present.
    ''' </summary>
    Private Function BuildExporter() As ASPxGridViewExporter
        Dim gridExporter As New ASPxGridViewExporter()
        Exporter = gridExporter
        gridExporter.ApplyStyleSheetSkin(Me.Page)
        gridExporter.ID = "Exporter"
        gridExporter.GridViewID = "ASPxGridView1"
        Return gridExporter
    End Function

    ''' <summary>
    ''' Reads comp_id from session as an Int32. When the session has no value it falls back to 0, so
    ''' the query then filters on company 0 instead of failing.
    ''' </summary>
    Private Function BuildSelectCompId() As System.Web.UI.WebControls.SessionParameter
        Dim param As New System.Web.UI.WebControls.SessionParameter()
        param.DefaultValue = "0"
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    ''' <summary>
    ''' Same fallback as comp_id: a missing session user_id becomes 0 before it reaches check_user.
    ''' </summary>
    Private Function BuildSelectUserId() As System.Web.UI.WebControls.SessionParameter
        Dim param As New System.Web.UI.WebControls.SessionParameter()
        param.DefaultValue = "0"
        param.Name = "user_id"
        param.SessionField = "user_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    Private Sub BuildSelectParameters(ByVal parameters As System.Web.UI.WebControls.ParameterCollection)
        Dim compId As System.Web.UI.WebControls.SessionParameter = BuildSelectCompId()
        parameters.Add(compId)
        Dim userId As System.Web.UI.WebControls.SessionParameter = BuildSelectUserId()
        parameters.Add(userId)
    End Sub

    Private Function BuildDeleteCompId() As System.Web.UI.WebControls.SessionParameter
        Dim param As New System.Web.UI.WebControls.SessionParameter()
        param.DefaultValue = "0"
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    Private Function BuildDeleteUserId() As System.Web.UI.WebControls.SessionParameter
        Dim param As New System.Web.UI.WebControls.SessionParameter()
        param.DefaultValue = "0"
        param.Name = "user_id"
        param.SessionField = "user_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    ''' <summary>
    ''' No default and no source, so the value comes from the grid's key for the row being deleted,
    ''' matched by the name p_id.
    ''' </summary>
    Private Function BuildDeletePId() As System.Web.UI.WebControls.Parameter
        Dim param As New System.Web.UI.WebControls.Parameter()
        param.Name = "p_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    Private Function BuildDeleteTrType() As System.Web.UI.WebControls.Parameter
        Dim param As New System.Web.UI.WebControls.Parameter()
        param.Name = "tr_type"
        param.Type = TypeCode.Int32
        Return param
    End Function

    ''' <summary>
    ''' Combines the session-scoped company and user values with the row key. A delete therefore
    ''' touches only rows of the current company that also pass check_user for this user.
    ''' </summary>
    Private Sub BuildDeleteParameters(ByVal parameters As System.Web.UI.WebControls.ParameterCollection)
        Dim compId As System.Web.UI.WebControls.SessionParameter = BuildDeleteCompId()
        parameters.Add(compId)
        Dim userId As System.Web.UI.WebControls.SessionParameter = BuildDeleteUserId()
        parameters.Add(userId)
        Dim pId As System.Web.UI.WebControls.Parameter = BuildDeletePId()
        parameters.Add(pId)
        Dim trType As System.Web.UI.WebControls.Parameter = BuildDeleteTrType()
        parameters.Add(trType)
    End Sub

    ''' <summary>
    ''' Selects the grid's rows and deletes them. Both commands filter on bill_id = -3, so a delete
    ''' stays within the same kind of rows that the list shows.
    ''' </summary>
    Private Function BuildSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim source As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource1 = source
        source.ID = "SqlDataSource1"
        ' Each row's p_amount sums in*out*curr_price/p_curr_price over its group, with a zero
        ' price treated as 1. For example, out 100, curr_price 3.75 and p_curr_price 0 give
        ' 100*1*3.75/1 = 375. The WHERE keeps only "in"=1, so the else 0 branch is not reached.
        ' Newest dates come first, with p_id descending to break ties.
        source.SelectCommand = "SELECT distinct a.p_id ,a.p_date p_date  ," & vbCrLf &
            "            (case when a.""in""=1 then sum((a.""in""*out " & vbCrLf &
            "            *(case when curr_price=0 then 1 else curr_price end ) " & vbCrLf &
            "            /(case when p_curr_price=0 then 1 else p_curr_price end ) " & vbCrLf &
            "            )) " & vbCrLf &
            "             else 0 end ) " & vbCrLf &
            "             p_amount " & vbCrLf &
            "            , a.p_remarks p_remarks , " & vbCrLf &
            "            (select h.name from currency h where h.id=a.p_curr_id)" & vbCrLf &
            "curr_name, " & vbCrLf &
            "(select h.name from customers h where h.id=a.cash_id and h.comp_id=a.comp_id ) cash_name, " & vbCrLf &
            "(select h.name from tran_type h where h.id=a.tr_type) doc_type, " & vbCrLf &
            "            a.p_ref_no p_ref_no ,max(a.id) max_id,a.tr_type," & vbCrLf &
            "        (select h.name from cc_customers h where h.id=(select bb.p_cc_cus_id from transactions_v bb" & vbCrLf &
            "        where bb.p_id=a.p_id and bb.comp_id=a.comp_id and bb.p_cc_cus_id is not null) and h.comp_id=a.comp_id ) cc_cus" & vbCrLf &
            "        ,(select h.name from pay_type h where h.id=a.pay_id) pay_type" & vbCrLf &
            "             from transactions_v a   " & vbCrLf &
            "             where  a.bill_id=-3 and a.""in""=1 " & vbCrLf &
            vbTab & vbTab & vbTab & " and a.comp_id=@comp_id" & vbCrLf &
            vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id)" & vbCrLf &
            "          " & vbCrLf &
            "     group by" & vbCrLf &
            "a.p_id,a.comp_id,a.p_date,a.p_remarks,a.p_curr_id,a.p_ref_no,a.in ,a.cash_id,a.tr_type ,a.pay_id" & vbCrLf &
            "            order by a.p_date" & vbCrLf &
            "desc,a.p_id desc ;"
        ' Deletes every transactions row that shares the composite key, not a single line, and
        ' applies the same company and check_user filters as the SELECT.
        source.DeleteCommand = "delete from transactions  where  comp_id=@comp_id" & vbCrLf &
            vbTab & vbTab & vbTab & " and check_user(r_user_id,@user_id) and p_id=@p_id and bill_id=-3 and tr_type=@tr_type"
        BuildSelectParameters(source.SelectParameters)
        BuildDeleteParameters(source.DeleteParameters)
        ' Takes the provider name from the "ConnectionString" entry in the configuration's
        ' connection strings, so the SQL dialect follows the configured provider.
        source.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return source
    End Function

    ''' <summary>
    ''' Controls are added in markup order: leading markup from the string resource, the grid, the
    ''' exporter, the data source and the closing tags. Each is separated by whitespace literals.
    ''' </summary>
    Private Sub BuildControlTree(ByVal control As usercontrols_docs_list_ascx)
        Dim parser As IParserAccessor = control
        ' Writes a slice of the shared string resource as literal markup. This only works after
        ' FrameworkInitialize has set the resource pointer.
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(75434, 818, True))
        Dim grid As BootstrapGridView = BuildASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim gridExporter As ASPxGridViewExporter = BuildExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim source As System.Web.UI.WebControls.SqlDataSource = BuildSqlDataSource1()
        parser.AddParsedSubObject(source)
        ' Closes three div elements after the last control.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & "</div>" & vbCrLf & vbTab & "</div>" & vbCrLf & "</div>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' The base class initializes first, then the resource pointer is set, then the tree is built.
    ''' Building earlier would make CreateResourceBasedLiteralControl read from an unset resource.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(stringResource, 0)
        BuildControlTree(Me)
    End Sub
End Class
End Namespace
