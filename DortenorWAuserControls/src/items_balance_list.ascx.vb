' Builds the control tree for an inventory report view: a Bootstrap grid showing per-item
' quantities, values and balances, a toolbar with search, export and date-range items, and three
' SQL data sources. FrameworkInitialize starts the chain by registering the string resource and
' calling BuildControlTree. BuildControlTree calls one builder per child control, and each builder
' configures its object through smaller Build helpers before returning it to be added under the
' user control. The grid reads its rows from SqlDataSource1 through DataSourceID, and session
' values supply the company, user and rounding parameters to the queries. Events raised by the
' grid and its two date editors are routed to handlers defined in the inherited base class.
Imports DortenorWA.userControls
Imports DortenorWA
Imports System.Web.Optimization
Imports DevExpress.Web
Imports DevExpress.XtraPrinting
Imports DevExpress.Web.Bootstrap
Imports System.Globalization
Imports System.Web.Compilation
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.ASP
''' <summary>
''' Sets up the base control's fields and events through private builder methods, so the base class
''' handlers work on the instances created here.
''' </summary>
Public Class usercontrols_items_balance_list_ascx
    Inherits Global.userControls_items_balance_list

    ''' <summary>
    ''' Shared across every instance in the application domain, so the string resource is read only
    ''' once, on the first construction.
    ''' </summary>
    Private Shared initialized As Boolean
    ''' <summary>
    ''' Holds the resource read in the constructor, which FrameworkInitialize registers before any
    ''' resource-based literal is created.
    ''' </summary>
    Private Shared stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The virtual path is set before the resource is read, so the base class knows which
        ' control file it belongs to.
        MyBase.AppRelativeVirtualPath = "~/userControls/items_balance_list.ascx"
        ' Only the first instance reads the resource; later instances reuse the shared value
        ' already stored.
        If Not initialized Then
            stringResource = MyBase.ReadStringResource()
            initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Typed shortcut to the request's profile; the cast fails if the profile is not a
    ''' DefaultProfile.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Typed shortcut to the running HttpApplication, cast to the application's global_asax type.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildCompIdSessionParameter() As SessionParameter
        ' Binds @comp_id to the "comp_id" session entry, falling back to 0 when the session has no
        ' such entry.
        Dim parameter As New SessionParameter()
        parameter.DefaultValue = "0"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildUserIdSessionParameter() As SessionParameter
        ' Binds @user_id to the "user_id" session entry; the fallback of -1 never equals 0, so a
        ' session without a user gets only the matching company.
        Dim parameter As New SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCompsSelectParameters(parameters As ParameterCollection)
        Dim compId As SessionParameter = BuildCompIdSessionParameter()
        parameters.Add(compId)
        Dim userId As SessionParameter = BuildUserIdSessionParameter()
        parameters.Add(userId)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildSqlDataSourceComps() As SqlDataSource
        Dim dataSource As New SqlDataSource()
        ' The new source is stored in the inherited field before it is configured, so base class
        ' code refers to this same instance.
        SqlDataSource_comps = dataSource
        dataSource.ID = "SqlDataSource_comps"
        ' Returns one company unless the user id is 0, in which case every company matches: with
        ' comp_id 3 and user_id 7 only company 3 is returned, while with user_id 0 all rows are
        ' returned, ordered by id.
        dataSource.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
        BuildCompsSelectParameters(dataSource.SelectParameters)
        ' The provider name is looked up from the "ConnectionString" entry so the source uses the
        ' same provider as that connection.
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridBehaviorSettings(settings As BootstrapGridViewBehaviorSettings)
        ' A focused row lets a row be selected, and it takes the table-primary style set in
        ' BuildGridCssClasses.
        settings.AllowFocusedRow = True
        settings.EnableRowHotTrack = True
        ' Delete requests ask the user to confirm before they proceed.
        settings.ConfirmDelete = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridSettings(settings As BootstrapGridViewSettings)
        settings.ShowHeaderFilterButton = False
        settings.ShowFooter = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridSortSettings(settings As BootstrapGridViewBehaviorSettings)
        ' Sorting compares the displayed text, not the underlying values, so values shown as "10"
        ' and "9" sort as text, with "10" first.
        settings.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        ' When rows are grouped, each group opens already expanded.
        settings.AutoExpandAllGroups = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridDataSecurity(settings As BootstrapGridViewDataSecuritySettings)
        ' Insert, delete and edit are all allowed at the data-security level; the columns and
        ' toolbar decide what the user can actually reach.
        settings.AllowInsert = True
        settings.AllowDelete = True
        settings.AllowEdit = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridCssClasses(cssClasses As BootstrapGridViewCssClasses)
        ' Multiple classes are given as one space-separated string; the panel heading drops its
        ' padding and spans the full width so the toolbar fits.
        cssClasses.FocusedRow = "td table-primary"
        cssClasses.PanelHeading = "px-0 py-0 w-100"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridAdaptivity(settings As BootstrapGridViewAdaptivitySettings)
        ' Cells that do not fit the screen width are hidden and shown in an adaptive detail row,
        ' and only one such detail row can be open at a time.
        settings.AdaptivityMode = GridViewAdaptivityMode.HideDataCells
        settings.AllowOnlyOneAdaptiveDetailExpanded = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridToolbarClientEvents(clientEvents As BootstrapGridViewClientSideEvents)
        ' Names a client-side function that the page must define; the grid calls it whenever a
        ' toolbar item is clicked.
        clientEvents.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridClientEvents(clientEvents As BootstrapGridViewClientSideEvents)
        ' Assigns the same ToolbarItemClick value that BuildGridToolbarClientEvents set, so the
        ' order of the two calls does not change the result.
        clientEvents.ToolbarItemClick = "OnToolbarItemClick"
        ' A double-click on a row sends a callback with argument 1 to the server, where it raises
        ' CustomCallback, which is handled by the base class ASPxGridView1_CustomCallback.
        clientEvents.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridSearchPanel(settings As ASPxGridViewSearchPanelSettings)
        ' Links the grid's search panel to the toolbar editor whose ID is "tbToolbarSearch", so
        ' typing there filters the grid; the ID in BuildSearchEdit must stay the same.
        settings.CustomEditorID = "tbToolbarSearch"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridText(settings As BootstrapGridViewTextSettings)
        ' The captions and placeholder text are Arabic, matching the column captions.
        settings.CommandClearFilter = "إلغاء الفلتر"
        settings.SearchPanelEditorNullText = "بحث ..."
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildAccIdEditForm(settings As BootstrapGridColumnEditFormSettings)
        ' Keeps the hidden acc_id value out of the edit form.
        settings.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildAccIdColumn() As BootstrapGridViewTextColumn
        ' Hidden, read-only column that keeps acc_id on the client-side row model without
        ' displaying it.
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "id"
        column.FieldName = "acc_id"
        column.ReadOnly = True
        column.Visible = False
        ' VisibleIndex 12 only takes effect if the column is made visible; it would then be placed
        ' after every other title column.
        column.VisibleIndex = 12
        BuildAccIdEditForm(column.SettingsEditForm)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildBranchRequiredField(pattern As RequiredFieldValidationPattern)
        ' Each required-field pattern makes the editor reject empty input when a row is edited.
        pattern.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildBranchValidation(settings As BootstrapEditorValidationSettings)
        ' Each validation helper only passes the RequiredField settings on, so each column's chain
        ' ends in a single IsRequired flag.
        BuildBranchRequiredField(settings.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildBranchProperties(properties As BootstrapTextBoxProperties)
        BuildBranchValidation(properties.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildBranchColumn() As BootstrapGridViewTextColumn
        ' Branch name column bound to the field "_id"; its values can be filtered through the
        ' header filter and must not be empty when edited.
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "إسم الفرع"
        column.FieldName = "_id"
        column.VisibleIndex = 0
        column.Settings.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
        BuildBranchProperties(column.PropertiesTextEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildItemNameRequiredField(pattern As RequiredFieldValidationPattern)
        pattern.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildItemNameValidation(settings As BootstrapEditorValidationSettings)
        BuildItemNameRequiredField(settings.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildItemNameProperties(properties As BootstrapTextBoxProperties)
        BuildItemNameValidation(properties.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildItemNameColumn() As BootstrapGridViewTextColumn
        ' Item name column bound to "f1"; it has a header filter and must not be empty when
        ' edited.
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "إسم الصنف"
        column.FieldName = "f1"
        column.Settings.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
        column.VisibleIndex = 1
        BuildItemNameProperties(column.PropertiesTextEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildUnitColumn() As BootstrapGridViewTextColumn
        ' Base unit column bound to "f10", which the query returns without rounding, unlike f2 to
        ' f9.
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "الوحدة الأساسية"
        column.FieldName = "f10"
        column.VisibleIndex = 2
        column.Settings.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildBrIdColumn() As BootstrapGridViewTextColumn
        ' br_id is hidden but forms part of the grid's composite key "id;br_id", so it must stay
        ' in the query.
        Dim column As New BootstrapGridViewTextColumn()
        column.Caption = "br_id"
        column.FieldName = "br_id"
        column.Visible = False
        column.VisibleIndex = 9
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildInQuantityProperties(properties As BootstrapSpinEditProperties)
        ' The general format "g" shows the value as the query returned it, already rounded to
        ' @round places.
        properties.DisplayFormatString = "g"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildInQuantityColumn() As BootstrapGridViewSpinEditColumn
        ' Incoming quantity (f2); VisibleIndex 0 is relative to the parent band, not to the whole
        ' grid.
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "الكمية"
        column.FieldName = "f2"
        column.VisibleIndex = 0
        BuildInQuantityProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildInValueRequiredField(pattern As RequiredFieldValidationPattern)
        pattern.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildInValueValidation(settings As BootstrapEditorValidationSettings)
        BuildInValueRequiredField(settings.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildInValueProperties(properties As BootstrapSpinEditProperties)
        ' The client instance name "parent_id" is the name client script uses to reach this
        ' editor.
        properties.ClientInstanceName = "parent_id"
        properties.DisplayFormatString = "g"
        BuildInValueValidation(properties.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildInValueColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        ' Incoming value column (f7), the second column inside the incoming band.
        column.Caption = "القيمة"
        column.FieldName = "f7"
        column.VisibleIndex = 1
        BuildInValueProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildInColumns(columns As BootstrapGridViewColumnCollection)
        Dim quantityColumn As BootstrapGridViewSpinEditColumn = BuildInQuantityColumn()
        columns.Add(quantityColumn)
        Dim valueColumn As BootstrapGridViewSpinEditColumn = BuildInValueColumn()
        columns.Add(valueColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildInBand() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "الوارد"
        ' Bands are ordered by VisibleIndex among their sibling columns inside the title band, so
        ' this band follows the unit column (index 2).
        band.VisibleIndex = 3
        band.CssClasses.HeaderCell = "text-center"
        BuildInColumns(band.Columns)
        Return band
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildOutQuantityRequiredField(pattern As RequiredFieldValidationPattern)
        pattern.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildOutQuantityValidation(settings As BootstrapEditorValidationSettings)
        BuildOutQuantityRequiredField(settings.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildOutQuantityProperties(properties As BootstrapSpinEditProperties)
        ' This editor is reachable from client script as "acc_type"; its value is required when a
        ' row is edited.
        properties.ClientInstanceName = "acc_type"
        properties.DisplayFormatString = "g"
        BuildOutQuantityValidation(properties.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildOutQuantityColumn() As BootstrapGridViewSpinEditColumn
        ' Outgoing quantity (f4) is required when edited, while the outgoing value (f9) is not.
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "الكمية"
        column.FieldName = "f4"
        column.VisibleIndex = 0
        BuildOutQuantityProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildOutValueProperties(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildOutValueColumn() As BootstrapGridViewSpinEditColumn
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "القيمة"
        column.FieldName = "f9"
        column.VisibleIndex = 1
        BuildOutValueProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildOutColumns(columns As BootstrapGridViewColumnCollection)
        Dim quantityColumn As BootstrapGridViewSpinEditColumn = BuildOutQuantityColumn()
        columns.Add(quantityColumn)
        Dim valueColumn As BootstrapGridViewSpinEditColumn = BuildOutValueColumn()
        columns.Add(valueColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildOutBand() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "المنصرف"
        ' Index 4 places the outgoing band directly after the incoming band.
        band.VisibleIndex = 4
        band.CssClasses.HeaderCell = "text-center"
        BuildOutColumns(band.Columns)
        Return band
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildAvailableProperties(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildAvailableColumn() As BootstrapGridViewSpinEditColumn
        ' Available quantity (f5), the first column of the balance band.
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "المتاح"
        column.FieldName = "f5"
        column.VisibleIndex = 0
        BuildAvailableProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildCostProperties(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildCostColumn() As BootstrapGridViewSpinEditColumn
        ' Cost column (f6); the total summary has no item for f6, so the footer shows no total for
        ' this column.
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "التكلفة"
        column.FieldName = "f6"
        column.VisibleIndex = 1
        BuildCostProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTotalProperties(properties As BootstrapSpinEditProperties)
        properties.DisplayFormatString = "g"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTotalColumn() As BootstrapGridViewSpinEditColumn
        ' Total column (f8), the last column of the balance band.
        Dim column As New BootstrapGridViewSpinEditColumn()
        column.Caption = "المجموع"
        column.FieldName = "f8"
        column.VisibleIndex = 2
        BuildTotalProperties(column.PropertiesSpinEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildBalanceColumns(columns As BootstrapGridViewColumnCollection)
        Dim availableColumn As BootstrapGridViewSpinEditColumn = BuildAvailableColumn()
        columns.Add(availableColumn)
        Dim costColumn As BootstrapGridViewSpinEditColumn = BuildCostColumn()
        columns.Add(costColumn)
        Dim totalColumn As BootstrapGridViewSpinEditColumn = BuildTotalColumn()
        columns.Add(totalColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildBalanceBand() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "الرصيد"
        ' Only the relative order matters: 7 is larger than 4, so the balance band comes after the
        ' outgoing band even though no sibling uses 5 or 6.
        band.VisibleIndex = 7
        band.CssClasses.HeaderCell = "text-center"
        BuildBalanceColumns(band.Columns)
        Return band
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTitleColumns(columns As BootstrapGridViewColumnCollection)
        Dim accIdColumn As BootstrapGridViewTextColumn = BuildAccIdColumn()
        columns.Add(accIdColumn)
        Dim branchColumn As BootstrapGridViewTextColumn = BuildBranchColumn()
        columns.Add(branchColumn)
        Dim itemNameColumn As BootstrapGridViewTextColumn = BuildItemNameColumn()
        columns.Add(itemNameColumn)
        Dim unitColumn As BootstrapGridViewTextColumn = BuildUnitColumn()
        columns.Add(unitColumn)
        Dim brIdColumn As BootstrapGridViewTextColumn = BuildBrIdColumn()
        columns.Add(brIdColumn)
        Dim inBand As BootstrapGridViewBandColumn = BuildInBand()
        columns.Add(inBand)
        Dim outBand As BootstrapGridViewBandColumn = BuildOutBand()
        columns.Add(outBand)
        Dim balanceBand As BootstrapGridViewBandColumn = BuildBalanceBand()
        columns.Add(balanceBand)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTitleBand() As BootstrapGridViewBandColumn
        Dim band As New BootstrapGridViewBandColumn()
        band.Caption = "تقرير حركة الأصناف"
        ' The Name "title" lets code find this band by name; the report caption shows as a bold,
        ' centered header above every other column.
        band.Name = "title"
        band.VisibleIndex = 0
        band.CssClasses.HeaderCell = "text-center text-bold"
        BuildTitleColumns(band.Columns)
        Return band
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildGridColumns(columns As BootstrapGridViewColumnCollection)
        ' Every column sits under the single title band, so the title caption spans the whole
        ' grid.
        Dim titleBand As BootstrapGridViewBandColumn = BuildTitleBand()
        columns.Add(titleBand)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildMovementToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Name = "Edit"
        item.Text = "حركة الصنف"
        ' The command and display mode are cast from integer values of their enums; the Name
        ' "Edit" is what toolbar click handlers receive to identify this item.
        item.Command = CType(14, BootstrapGridViewToolbarCommand)
        item.DisplayMode = CType(2, GridToolbarItemDisplayMode)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildSearchClearButton(clearButton As BootstrapClearButton)
        ' The clear button's display mode is also set by casting an integer to the enum.
        clearButton.DisplayMode = CType(3, ClearButtonDisplayMode)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildSearchButton() As BootstrapEditButton
        Dim button As New BootstrapEditButton()
        button.IconCssClass = "fa fa-search text-dark"
        button.ButtonCssClass = "bg-light border-0 p-1"
        button.Visible = False
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildSearchButtons(buttons As BootstrapEditButtonCollection)
        Dim searchButton As BootstrapEditButton = BuildSearchButton()
        buttons.Add(searchButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildSearchEdit() As BootstrapButtonEdit
        Dim searchEdit As New BootstrapButtonEdit()
        ' Setting TemplateControl and applying the page skin and theme prepares the editor as if
        ' it had been declared in markup inside this control.
        searchEdit.TemplateControl = Me
        searchEdit.ApplyStyleSheetSkin(Me.Page)
        searchEdit.ApplyStyleSheetThemeInternal()
        ' This ID must equal the grid's SettingsSearchPanel.CustomEditorID, or the search panel
        ' loses its editor.
        searchEdit.ID = "tbToolbarSearch"
        searchEdit.Width = New Unit(150.0, UnitType.Pixel)
        searchEdit.NullText = "بحث ..."
        BuildSearchClearButton(searchEdit.ClearButton)
        BuildSearchButtons(searchEdit.Buttons)
        Return searchEdit
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildSearchTemplate(container As System.Web.UI.Control)
        ' Adds child controls to the template container through IParserAccessor, the same path
        ' that parsed markup follows; the literal text around the editor is whitespace only.
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
        Dim searchEdit As BootstrapButtonEdit = BuildSearchEdit()
        parser.AddParsedSubObject(searchEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 11)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildSearchToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        ' The template is built lazily: the grid calls BuildSearchTemplate when it creates the
        ' item's content, and each call creates a new editor.
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildSearchTemplate))
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildPdfToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        ' A Custom command does nothing on its own; the click reaches the client
        ' OnToolbarItemClick and the server ToolbarItemClick handler with the name "ExportToPDF".
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "PDF"
        item.Name = "ExportToPDF"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildExcelToolbarItem() As BootstrapGridViewToolbarItem
        ' Same pattern as the PDF item; handlers tell the two apart by the name "ExportToXLSX".
        Dim item As New BootstrapGridViewToolbarItem()
        item.Command = BootstrapGridViewToolbarCommand.Custom
        item.Text = "Excel"
        item.BeginGroup = True
        item.Name = "ExportToXLSX"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildFromDateEdit() As BootstrapDateEdit
        Dim dateEdit As New BootstrapDateEdit()
        dateEdit.TemplateControl = Me
        dateEdit.ApplyStyleSheetSkin(Me.Page)
        dateEdit.ApplyStyleSheetThemeInternal()
        dateEdit.ID = "f_date_"
        ' The client instance name lets client script read the start date as "f_date_"; the
        ' to-date editor sets no client instance name.
        dateEdit.ClientInstanceName = "f_date_"
        dateEdit.NullText = "من تاريخ"
        ' Edit and display formats are identical, so the typed text and the shown text always use
        ' the same year-month-day layout.
        dateEdit.EditFormatString = "yyyy-MM-dd"
        dateEdit.DisplayFormatString = "yyyy-MM-dd"
        dateEdit.HelpTextSettings.Position = CType(3, HelpTextPosition)
        ' Removing the handler before adding it keeps a single subscription even if this builder
        ' runs again on the same editor; the base method runs at the editor's Init, not at Load.
        RemoveHandler dateEdit.Init, AddressOf MyBase.f_date__Load
        AddHandler dateEdit.Init, AddressOf MyBase.f_date__Load
        Return dateEdit
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildFromDateTemplate(container As System.Web.UI.Control)
        Dim parser As IParserAccessor = container
        ' The wrapping div sets left-to-right direction, so the yyyy-MM-dd text keeps its order
        ' whatever the surrounding direction is.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             <div dir=""ltr"">" & vbCrLf & "                            "))
        Dim dateEdit As BootstrapDateEdit = BuildFromDateEdit()
        parser.AddParsedSubObject(dateEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           </div>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildFromDateToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        ' The item is named "f_date" while the editor inside it has the ID "f_date_", so code that
        ' looks up either one must use the matching name.
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildFromDateTemplate))
        item.Name = "f_date"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildToDateEdit() As BootstrapDateEdit
        Dim dateEdit As New BootstrapDateEdit()
        dateEdit.TemplateControl = Me
        dateEdit.ApplyStyleSheetSkin(Me.Page)
        dateEdit.ApplyStyleSheetThemeInternal()
        dateEdit.ID = "t_date"
        dateEdit.NullText = "إلى تاريخ"
        dateEdit.EditFormatString = "yyyy-MM-dd"
        dateEdit.DisplayFormatString = "yyyy-MM-dd"
        dateEdit.HelpTextSettings.Position = CType(3, HelpTextPosition)
        RemoveHandler dateEdit.Init, AddressOf MyBase.t_date_Load
        AddHandler dateEdit.Init, AddressOf MyBase.t_date_Load
        Return dateEdit
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildToDateTemplate(container As System.Web.UI.Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             <div dir=""ltr"">" & vbCrLf & "                            "))
        Dim dateEdit As BootstrapDateEdit = BuildToDateEdit()
        parser.AddParsedSubObject(dateEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           </div>" & vbCrLf & "                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildToDateToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        item.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildToDateTemplate))
        item.Name = "t_date"
        item.BeginGroup = True
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildRefreshToolbarItem() As BootstrapGridViewToolbarItem
        Dim item As New BootstrapGridViewToolbarItem()
        ' The refresh item's command and display mode are set by casting integers, and "mx-1" adds
        ' horizontal margin.
        item.Command = CType(12, BootstrapGridViewToolbarCommand)
        item.BeginGroup = True
        item.Text = "تحديث"
        item.DisplayMode = CType(1, GridToolbarItemDisplayMode)
        item.CssClass = "mx-1"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildToolbarItems(items As BootstrapGridViewToolbarItemCollection)
        Dim movementItem As BootstrapGridViewToolbarItem = BuildMovementToolbarItem()
        items.Add(movementItem)
        Dim searchItem As BootstrapGridViewToolbarItem = BuildSearchToolbarItem()
        items.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = BuildPdfToolbarItem()
        items.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = BuildExcelToolbarItem()
        items.Add(excelItem)
        Dim fromDateItem As BootstrapGridViewToolbarItem = BuildFromDateToolbarItem()
        items.Add(fromDateItem)
        Dim toDateItem As BootstrapGridViewToolbarItem = BuildToDateToolbarItem()
        items.Add(toDateItem)
        Dim refreshItem As BootstrapGridViewToolbarItem = BuildRefreshToolbarItem()
        items.Add(refreshItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildToolbar() As BootstrapGridViewToolbar
        Dim toolbar As New BootstrapGridViewToolbar()
        ' One toolbar at the top, drawn inside the grid's panel heading, whose padding
        ' BuildGridCssClasses removes.
        toolbar.Name = "toolbar"
        toolbar.Position = GridToolbarPosition.Top
        toolbar.ShowInsidePanel = True
        BuildToolbarItems(toolbar.Items)
        Return toolbar
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildToolbars(toolbars As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = BuildToolbar()
        toolbars.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildInQuantitySummary() As ASPxSummaryItem
        ' Each summary sums one field over all rows, and "{0}" shows the bare sum; the base
        ' SummaryDisplayText handler can still change the text that is shown.
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f2"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildInValueSummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f7"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildOutQuantitySummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f4"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildOutValueSummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f9"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildAvailableSummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f5"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildTotalSummary() As ASPxSummaryItem
        Dim summary As New ASPxSummaryItem()
        summary.DisplayFormat = "{0}"
        summary.FieldName = "f8"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Return summary
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildTotalSummaryItems(summaries As ASPxSummaryItemCollection)
        Dim inQuantity As ASPxSummaryItem = BuildInQuantitySummary()
        summaries.Add(inQuantity)
        Dim inValue As ASPxSummaryItem = BuildInValueSummary()
        summaries.Add(inValue)
        Dim outQuantity As ASPxSummaryItem = BuildOutQuantitySummary()
        summaries.Add(outQuantity)
        Dim outValue As ASPxSummaryItem = BuildOutValueSummary()
        summaries.Add(outValue)
        Dim available As ASPxSummaryItem = BuildAvailableSummary()
        summaries.Add(available)
        Dim total As ASPxSummaryItem = BuildTotalSummary()
        summaries.Add(total)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildBalanceIconSet() As GridViewFormatConditionIconSet
        Dim condition As New GridViewFormatConditionIconSet()
        ' The icon set is tied to a field named "balance", and its format is cast from an integer
        ' value of GridConditionIconSetFormat.
        condition.FieldName = "balance"
        condition.Format = CType(20, GridConditionIconSetFormat)
        Return condition
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildFormatConditions(conditions As GridViewFormatConditionCollection)
        Dim iconSet As GridViewFormatConditionIconSet = BuildBalanceIconSet()
        conditions.Add(iconSet)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildASPxGridView1() As BootstrapGridView
        Dim grid As New BootstrapGridView()
        ' Stored in the inherited field first, so base class handlers use this same grid instance.
        ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        grid.AutoGenerateColumns = False
        grid.ClientInstanceName = "ASPxGridView1"
        ' A row is identified by the pair id and br_id, so the same item id can appear once for
        ' each branch.
        grid.KeyFieldName = "id;br_id"
        ' The data source is found by ID when the grid binds, so SqlDataSource1 can be added to
        ' the tree after the grid, as BuildControlTree does.
        grid.DataSourceID = "SqlDataSource1"
        grid.Width = New Unit(95.0, UnitType.Percentage)
        ' SettingsBehavior is passed to two helpers, and each sets different properties, so their
        ' order does not matter.
        BuildGridBehaviorSettings(grid.SettingsBehavior)
        BuildGridSortSettings(grid.SettingsBehavior)
        BuildGridSettings(grid.Settings)
        BuildGridDataSecurity(grid.SettingsDataSecurity)
        BuildGridCssClasses(grid.CssClasses)
        BuildGridAdaptivity(grid.SettingsAdaptivity)
        BuildGridToolbarClientEvents(grid.ClientSideEvents)
        BuildGridClientEvents(grid.ClientSideEvents)
        BuildGridSearchPanel(grid.SettingsSearchPanel)
        BuildGridText(grid.SettingsText)
        BuildGridColumns(grid.Columns)
        BuildToolbars(grid.Toolbars)
        BuildTotalSummaryItems(grid.TotalSummary)
        BuildFormatConditions(grid.FormatConditions)
        ' Each event is unsubscribed before it is subscribed, so every base handler is attached
        ' exactly once.
        RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        ' CustomCallback receives the argument 1 that the row double-click script sends.
        RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler grid.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
        AddHandler grid.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildCompIdParameter() As WebControls.Parameter
        ' Unlike the companies query, this comp_id is a plain parameter with a default of -1 and
        ' no session binding.
        Dim parameter As New WebControls.Parameter()
        parameter.Name = "comp_id"
        parameter.DefaultValue = "-1"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildFromDateParameter() As WebControls.Parameter
        Dim parameter As New WebControls.Parameter()
        ' With no other value assigned, both date parameters reach get_items_det as the literal
        ' text "%".
        parameter.Name = "f_date"
        parameter.DefaultValue = "%"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildToDateParameter() As WebControls.Parameter
        Dim parameter As New WebControls.Parameter()
        parameter.Name = "t_date"
        parameter.DefaultValue = "%"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildRoundParameter() As SessionParameter
        ' Takes the decimal places from the "round" session entry, defaulting to 5.
        Dim parameter As New SessionParameter()
        parameter.DefaultValue = "5"
        parameter.Name = "round"
        parameter.SessionField = "round"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildItemsSelectParameters(parameters As ParameterCollection)
        Dim compId As WebControls.Parameter = BuildCompIdParameter()
        parameters.Add(compId)
        Dim fromDate As WebControls.Parameter = BuildFromDateParameter()
        parameters.Add(fromDate)
        Dim toDate As WebControls.Parameter = BuildToDateParameter()
        parameters.Add(toDate)
        Dim round As SessionParameter = BuildRoundParameter()
        parameters.Add(round)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildSqlDataSource1() As SqlDataSource
        Dim dataSource As New SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select id,br_id,_id,f1,round(f2,@round) f2" & vbCrLf &
            "                ,round(f3,@round) f3,round(f4,@round) f4,round(f5,@round) f5," & vbCrLf &
            "                round(f6,@round) f6,round(f7,@round) f7,round(f8,@round) f8" & vbCrLf &
            "                ,round(f9,@round) f9,f10 from get_items_det(@comp_id,@f_date,@t_date)"
        ' The parameter names comp_id, f_date, t_date and round must match the placeholders in the
        ' query text.
        BuildItemsSelectParameters(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function BuildSqlDataSourceAccountParent() As SqlDataSource
        Dim dataSource As New SqlDataSource()
        SqlDataSource_account_parent = dataSource
        dataSource.ID = "SqlDataSource_account_parent"
        ' The id is cast to text before sorting, so ids sort as strings: 10 comes before 2, and 1,
        ' 10, 11 come before 2.
        dataSource.SelectCommand = "select id,name from account_tree order by id::text"
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub BuildControlTree(control As usercontrols_items_balance_list_ascx)
        Dim parser As IParserAccessor = control
        ' Emits the opening markup from the registered string resource at the given offset and
        ' length; this needs the resource registered in FrameworkInitialize.
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(65272, 1187, True))
        ' Children are added in the order they render: resource markup, companies source, grid,
        ' items source and account-parent source, separated by whitespace literals.
        Dim compsDataSource As SqlDataSource = BuildSqlDataSourceComps()
        parser.AddParsedSubObject(compsDataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & "            "))
        Dim grid As BootstrapGridView = BuildASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim itemsDataSource As SqlDataSource = BuildSqlDataSource1()
        parser.AddParsedSubObject(itemsDataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim accountParentDataSource As SqlDataSource = BuildSqlDataSourceAccountParent()
        parser.AddParsedSubObject(accountParentDataSource)
        ' The final literal closes the three div elements that the resource-based opening markup
        ' left open.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "                     </div>" & vbCrLf & "     </div>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(stringResource, 0)
        BuildControlTree(Me)
    End Sub
End Class
End Namespace
