' Builds the fixed control tree of a user control that shows an accounts totals report in a
' DevExpress Bootstrap grid. FrameworkInitialize sets the shared string resource and then calls
' __BuildControlTree, which adds in order a resource literal, a companies data source, a grid
' exporter, the grid, the report data source and an account-tree data source, with literal markup
' between them. The grid binds by ID to SqlDataSource1, whose select passes the session company
' id, two date parameters and a session rounding digit count to get_total_accounts_report. Grid
' events and the two date editors' Init events are wired to handler methods on Me, and the
' toolbar, columns, summary and highlight rule are built by small nested builder methods that each
' configure one object.
Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Partial Public Class usercontrols_total_accounts_ascx
    Inherits Global.userControls_total_accounts

    ''' <summary>
    ''' Shared across every instance in the application domain, so the string resource is read only
    ''' by the first constructor that runs; later instances reuse __stringResource.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the string resource that FrameworkInitialize registers with SetStringResourcePointer;
    ''' the resource-based literal at the top of the tree is read from it.
    ''' </summary>
    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        ' Identifies the markup file this control represents, set on each instance before the
        ' one-time resource read below.
        MyBase.AppRelativeVirtualPath = "~/userControls/total_accounts.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As SessionParameter
        ' Falls back to company 0 when the session has no comp_id, so with the user_id default
        ' below the companies query matches only a company whose id is 0.
        Dim ctrl As New SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As SessionParameter
        Dim ctrl As New SessionParameter()
        ' A missing session user_id becomes -1, which keeps the "0=@user_id" branch of the
        ' companies query false.
        ctrl.DefaultValue = "-1"
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As ParameterCollection)
        ' Each parameter Name matches an @ placeholder in the companies select command.
        Dim compParameter As SessionParameter = __BuildControl__control3()
        __ctrl.Add(compParameter)
        Dim userParameter As SessionParameter = __BuildControl__control4()
        __ctrl.Add(userParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comps() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_comps = ctrl
        ctrl.ID = "SqlDataSource_comps"
        ' Returns every company when the session user_id is 0, otherwise only the session company.
        ' Example: user_id 0, comp_id 7 gives "id=7 or 0=0", true for all rows; user_id 3, comp_id
        ' 7 gives only the row with id 7, ordered by id.
        ctrl.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
        __BuildControl__control2(ctrl.SelectParameters)
        ' The provider name comes from the connection string named "ConnectionString" in
        ' configuration; the other two data sources resolve it the same way.
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As ASPxGridViewExporter
        Dim ctrl As New ASPxGridViewExporter()
        ' GridViewID links the exporter to the grid by its ID string, so renaming the grid's ID
        ' must be mirrored here.
        Exporter = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "Exporter"
        ctrl.GridViewID = "ASPxGridView1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        ' OnToolbarItemClick names a client-side script function that must exist on the page.
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        ' Applied to the same ClientSideEvents after control5, so ToolbarItemClick is set twice to
        ' the same value. A double-click on a row calls PerformCallback(1) on the client grid
        ' named ASPxGridView1, which raises the server CustomCallback handled by
        ' ASPxGridView1_CustomCallback with parameter "1".
        __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As ASPxGridViewDetailSettings)
        ' Expanding one master row collapses any other that is open.
        __ctrl.AllowOnlyOneMasterRowExpanded = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As BootstrapGridViewPagerSettings)
        ' Every report row is rendered on one page and the pager is hidden, so the footer total
        ' covers all rows in view.
        __ctrl.Mode = GridViewPagerMode.ShowAllRecords
        __ctrl.Visible = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As BootstrapGridViewSettings)
        ' The footer must be shown for the custom total summary on f1 to appear.
        __ctrl.ShowFooter = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As BootstrapGridViewTextSettings)
        ' Arabic UI texts for the clear-filter command ("cancel filter") and the search box
        ' placeholder ("search ...").
        __ctrl.CommandClearFilter = "إلغاء الفلتر"
        __ctrl.SearchPanelEditorNullText = "بحث ..."
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As BootstrapGridViewCommandColumn
        ' Hidden, so its header New button is not displayed; VisibleIndex 1 only matters if it is
        ' made visible.
        Dim ctrl As New BootstrapGridViewCommandColumn()
        ctrl.ShowNewButtonInHeader = True
        ctrl.Visible = False
        ctrl.VisibleIndex = 1
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ' Hidden and read-only; id is half of the grid's composite key.
        ctrl.Caption = "id"
        ctrl.FieldName = "id"
        ctrl.ReadOnly = True
        ctrl.Visible = False
        ctrl.VisibleIndex = 0
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "id_no"
        ctrl.FieldName = "id_no"
        ctrl.VisibleIndex = 1
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control20(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As BootstrapTextBoxProperties)
        __BuildControl__control19(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As BootstrapGridViewTextColumn
        ' Bound to f1, which is also part of the key and the column where the custom total is
        ' shown; the nested builders below mark its editor as required.
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "إسم الحساب"
        ctrl.FieldName = "f1"
        ctrl.VisibleIndex = 2
        __BuildControl__control18(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control24(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As BootstrapSpinEditProperties)
        ' The spin editor gets the client name "parent_id", through which client script can reach
        ' it; format "g" shows the value in general numeric form.
        __ctrl.ClientInstanceName = "parent_id"
        __ctrl.DisplayFormatString = "g"
        __BuildControl__control23(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As BootstrapGridViewSpinEditColumn
        ' Values in cr_l arrive already rounded by the report query to the session round digit
        ' count.
        Dim ctrl As New BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "مدين"
        ctrl.FieldName = "cr_l"
        ' VisibleIndex values 2, 3 and 6 keep name, cr_l and db_l in that order; the hidden f5 and
        ' f6 sit at 4 and 5.
        ctrl.VisibleIndex = 3
        __BuildControl__control22(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control28(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As BootstrapSpinEditProperties)
        ' The credit-column editor is reachable from client script as "acc_type".
        __ctrl.ClientInstanceName = "acc_type"
        __ctrl.DisplayFormatString = "g"
        __BuildControl__control27(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As BootstrapGridViewSpinEditColumn
        Dim ctrl As New BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "دائن"
        ctrl.FieldName = "db_l"
        ctrl.VisibleIndex = 6
        __BuildControl__control26(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "f5"
        ctrl.FieldName = "f5"
        ' Hidden, but f5 still drives the bold-row highlight rule.
        ctrl.Visible = False
        ctrl.VisibleIndex = 4
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "f6"
        ctrl.FieldName = "f6"
        ctrl.Visible = False
        ctrl.VisibleIndex = 5
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As BootstrapGridViewColumnCollection)
        ' Display order comes from each column's VisibleIndex, not from the order of these Add
        ' calls.
        Dim commandColumn As BootstrapGridViewCommandColumn = __BuildControl__control14()
        __ctrl.Add(commandColumn)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control15()
        __ctrl.Add(idColumn)
        Dim idNoColumn As BootstrapGridViewTextColumn = __BuildControl__control16()
        __ctrl.Add(idNoColumn)
        Dim nameColumn As BootstrapGridViewTextColumn = __BuildControl__control17()
        __ctrl.Add(nameColumn)
        Dim debitColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control21()
        __ctrl.Add(debitColumn)
        Dim creditColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control25()
        __ctrl.Add(creditColumn)
        Dim f5Column As BootstrapGridViewTextColumn = __BuildControl__control29()
        __ctrl.Add(f5Column)
        Dim f6Column As BootstrapGridViewTextColumn = __BuildControl__control30()
        __ctrl.Add(f6Column)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As BootstrapGridViewBandColumn
        Dim ctrl As New BootstrapGridViewBandColumn()
        ' A band column groups all data columns under a single header captioned "income statement
        ' report", centered and bold through Bootstrap CSS classes.
        ctrl.Caption = "تقرير قائمة الدخل"
        ctrl.Name = "title"
        ctrl.VisibleIndex = 0
        CType(ctrl.CssClasses, BootstrapGridViewColumnCssClasses).HeaderCell = "text-center text-bold"
        __BuildControl__control13(ctrl.Columns)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim bandColumn As BootstrapGridViewBandColumn = __BuildControl__control12()
        __ctrl.Add(bandColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As BootstrapClearButton)
        ' The clear button appears only while the pointer is over the editor.
        __ctrl.DisplayMode = ClearButtonDisplayMode.OnHover
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As ButtonEditClientSideEvents)
        ' Clicking an editor button calls the page's client function search with the event args.
        __ctrl.ButtonClick = "function(s,e) { search(e); }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As BootstrapEditButton
        Dim ctrl As New BootstrapEditButton()
        ctrl.IconCssClass = "fa fa-search text-dark"
        ctrl.ButtonCssClass = "bg-light border-0 p-1"
        ' The search icon button is added but hidden.
        ctrl.Visible = False
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As BootstrapEditButtonCollection)
        Dim searchButton As BootstrapEditButton = __BuildControl__control40()
        __ctrl.Add(searchButton)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As BootstrapButtonEdit
        Dim ctrl As New BootstrapButtonEdit()
        ' Ties the editor to this user control as its template control and applies the page skin
        ' and theme before other properties are set.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tbToolbarSearch"
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        ctrl.NullText = "بحث ..."
        __BuildControl__control37(ctrl.ClearButton)
        __BuildControl__control38(ctrl.ClientSideEvents)
        __BuildControl__control39(ctrl.Buttons)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Whitespace literals around the editor keep the template's markup layout.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
        Dim searchBox As BootstrapButtonEdit = __BuildControl__control36()
        parser.AddParsedSubObject(searchBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 11)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ' The template is built lazily: CompiledTemplateBuilder calls __BuildControl__control35
        ' with the container when the toolbar item instantiates its template.
        ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control35))
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ' Custom commands do nothing on their own; the Name "ExportToPDF" is what the toolbar
        ' click handlers receive to tell this item apart.
        ctrl.Command = BootstrapGridViewToolbarCommand.Custom
        ctrl.Text = "PDF"
        ctrl.Name = "ExportToPDF"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Command = BootstrapGridViewToolbarCommand.Custom
        ctrl.Text = "Excel"
        ctrl.BeginGroup = True
        ' Same pattern as the PDF item, identified by the name "ExportToXLSX".
        ctrl.Name = "ExportToXLSX"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As BootstrapDateEdit
        Dim ctrl As New BootstrapDateEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ' The ID and client name "f_date_" differ from both the toolbar item name "f_date" and the
        ' data source parameter "f_date"; code looking up the editor must use "f_date_".
        ctrl.ID = "f_date_"
        ctrl.ClientInstanceName = "f_date_"
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        ctrl.NullText = "من تاريخ"
        ' Dates are both edited and displayed as yyyy-MM-dd, e.g. 2 March shows as year-03-02.
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        ctrl.HelpTextSettings.Position = HelpTextPosition.Bottom
        ' f_date_Load is attached to Init despite its name; removing before adding leaves exactly
        ' one subscription.
        RemoveHandler ctrl.Init, AddressOf Me.f_date_Load
        AddHandler ctrl.Init, AddressOf Me.f_date_Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Wraps the date editor in a dir="ltr" div so the yyyy-MM-dd value lays out left-to-right
        ' inside the surrounding page direction.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div dir=""ltr"">" & vbCrLf & vbCrLf & "                           " & vbCrLf & "                            "))
        Dim fromDate As BootstrapDateEdit = __BuildControl__control45()
        parser.AddParsedSubObject(fromDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ' Built lazily like the search template; the item name "f_date" identifies it in toolbar
        ' code.
        ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control44))
        ctrl.Name = "f_date"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As BootstrapDateEdit
        Dim ctrl As New BootstrapDateEdit()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "t_date"
        ctrl.NullText = "إلى تاريخ"
        ctrl.Width = New Unit(150.0R, UnitType.Pixel)
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        ctrl.HelpTextSettings.Position = HelpTextPosition.Bottom
        ' Same Init wiring as the from-date editor: one subscription of t_date_Load.
        RemoveHandler ctrl.Init, AddressOf Me.t_date_Load
        AddHandler ctrl.Init, AddressOf Me.t_date_Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim toDate As BootstrapDateEdit = __BuildControl__control48()
        parser.AddParsedSubObject(toDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                           " & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ctrl.Template = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control47))
        ctrl.Name = "t_date"
        ctrl.BeginGroup = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As BootstrapGridViewToolbarItem
        Dim ctrl As New BootstrapGridViewToolbarItem()
        ' Built-in Refresh command captioned "refresh" in Arabic; mx-1 adds horizontal margin.
        ctrl.Command = BootstrapGridViewToolbarCommand.Refresh
        ctrl.BeginGroup = True
        ctrl.Text = "تحديث"
        ctrl.CssClass = "mx-1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As BootstrapGridViewToolbarItemCollection)
        ' Toolbar items appear in the order added: search, PDF, Excel, from date, to date,
        ' refresh; BeginGroup on each starts a new visual group.
        Dim searchItem As BootstrapGridViewToolbarItem = __BuildControl__control34()
        __ctrl.Add(searchItem)
        Dim pdfItem As BootstrapGridViewToolbarItem = __BuildControl__control41()
        __ctrl.Add(pdfItem)
        Dim excelItem As BootstrapGridViewToolbarItem = __BuildControl__control42()
        __ctrl.Add(excelItem)
        Dim fromDateItem As BootstrapGridViewToolbarItem = __BuildControl__control43()
        __ctrl.Add(fromDateItem)
        Dim toDateItem As BootstrapGridViewToolbarItem = __BuildControl__control46()
        __ctrl.Add(toDateItem)
        Dim refreshItem As BootstrapGridViewToolbarItem = __BuildControl__control49()
        __ctrl.Add(refreshItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As BootstrapGridViewToolbar
        Dim ctrl As New BootstrapGridViewToolbar()
        ctrl.Name = "toolbar"
        ctrl.Position = GridToolbarPosition.Top
        ' The toolbar is placed at the top, inside the grid's panel.
        ctrl.ShowInsidePanel = True
        __BuildControl__control33(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As BootstrapGridViewToolbarCollection)
        Dim toolbar As BootstrapGridViewToolbar = __BuildControl__control32()
        __ctrl.Add(toolbar)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As ASPxSummaryItem
        Dim ctrl As New ASPxSummaryItem()
        ctrl.FieldName = "f1"
        ctrl.ShowInColumn = "f1"
        ' A Custom summary type has no built-in aggregate: its value comes from
        ' ASPxGridView1_CustomSummaryCalculate and its text from ASPxGridView1_SummaryDisplayText,
        ' both wired in the grid builder, and it is shown under the f1 column.
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As ASPxSummaryItemCollection)
        Dim summaryItem As ASPxSummaryItem = __BuildControl__control51()
        __ctrl.Add(summaryItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As GridViewRowStyle)
        __ctrl.Font.Bold = True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As GridViewFormatConditionHighlight
        Dim ctrl As New GridViewFormatConditionHighlight()
        ctrl.ApplyToRow = True
        ' Whole rows whose f5 equals 1 are drawn bold; other rows keep normal styling.
        ctrl.Expression = "[f5] = 1"
        ctrl.FieldName = "f5"
        ctrl.Format = GridConditionHighlightFormat.Custom
        __BuildControl__control54(ctrl.RowStyle)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(ByVal __ctrl As GridViewFormatConditionCollection)
        Dim highlight As GridViewFormatConditionHighlight = __BuildControl__control53()
        __ctrl.Add(highlight)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim ctrl As New BootstrapGridView()
        ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ctrl.AutoGenerateColumns = False
        ctrl.ClientInstanceName = "ASPxGridView1"
        ' Rows are keyed by the pair of id and f1 values, so two rows with the same id but
        ' different f1 count as distinct.
        ctrl.KeyFieldName = "id;f1"
        ' The data source is found by ID when the grid binds, so SqlDataSource1 may be added to
        ' the tree after the grid.
        ctrl.DataSourceID = "SqlDataSource1"
        __BuildControl__control5(ctrl.ClientSideEvents)
        __BuildControl__control6(ctrl.ClientSideEvents)
        __BuildControl__control7(ctrl.SettingsDetail)
        __BuildControl__control8(ctrl.SettingsPager)
        __BuildControl__control9(ctrl.Settings)
        __BuildControl__control10(ctrl.SettingsText)
        __BuildControl__control11(ctrl.Columns)
        __BuildControl__control31(ctrl.Toolbars)
        __BuildControl__control50(ctrl.TotalSummary)
        __BuildControl__control52(ctrl.FormatConditions)
        ' Each Remove-then-Add pair keeps a single subscription of each server handler.
        RemoveHandler ctrl.ToolbarItemClick, AddressOf Me.ASPxGridView1_ToolbarItemClick
        AddHandler ctrl.ToolbarItemClick, AddressOf Me.ASPxGridView1_ToolbarItemClick
        RemoveHandler ctrl.CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
        AddHandler ctrl.CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
        RemoveHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
        AddHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler ctrl.CustomSummaryCalculate, AddressOf Me.ASPxGridView1_CustomSummaryCalculate
        AddHandler ctrl.CustomSummaryCalculate, AddressOf Me.ASPxGridView1_CustomSummaryCalculate
        RemoveHandler ctrl.SummaryDisplayText, AddressOf Me.ASPxGridView1_SummaryDisplayText
        AddHandler ctrl.SummaryDisplayText, AddressOf Me.ASPxGridView1_SummaryDisplayText
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ' Here a missing session comp_id becomes -1, unlike the 0 default used by the companies
        ' data source.
        ctrl.DefaultValue = "-1"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.Name = "f_date"
        ' Has no session or control source, so the function receives the string "%" unless
        ' DefaultValue is changed before the select runs; the to-date parameter works the same
        ' way.
        ctrl.DefaultValue = "%"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.Name = "t_date"
        ctrl.DefaultValue = "%"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As SessionParameter
        Dim ctrl As New SessionParameter()
        ' Digits passed to round(); without a session value it is 5. Example: cr_l 12.3456789
        ' becomes 12.34568, or 12.35 with a session round of 2.
        ctrl.DefaultValue = "5"
        ctrl.Name = "round"
        ctrl.SessionField = "round"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(ByVal __ctrl As ParameterCollection)
        Dim compParameter As SessionParameter = __BuildControl__control56()
        __ctrl.Add(compParameter)
        Dim fromDateParameter As System.Web.UI.WebControls.Parameter = __BuildControl__control57()
        __ctrl.Add(fromDateParameter)
        Dim toDateParameter As System.Web.UI.WebControls.Parameter = __BuildControl__control58()
        __ctrl.Add(toDateParameter)
        Dim roundParameter As SessionParameter = __BuildControl__control59()
        __ctrl.Add(roundParameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource1 = ctrl
        ctrl.ID = "SqlDataSource1"
        ' Reads the report rows from the set-returning function get_total_accounts_report,
        ' rounding both amount columns with the same @round value; the grid's f5 highlight depends
        ' on the f5 column selected here.
        ctrl.SelectCommand = "select _id,id,f1,round(cr_l,@round) cr_l,round(db_l,@round) db_l,f3,f5 from get_total_accounts_report(@comp_id,@f_date,@t_date)"
        __BuildControl__control55(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_account_parent() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_account_parent = ctrl
        ctrl.ID = "SqlDataSource_account_parent"
        ' Casting id to text sorts ids as strings, so 10 comes before 2.
        ctrl.SelectCommand = "select id,name from account_tree order by id::text"
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_total_accounts_ascx)
        Dim parser As IParserAccessor = __ctrl
        ' Emits the opening markup taken from the string resource by offset and length; it works
        ' only after FrameworkInitialize has set the resource pointer.
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(30340, 1112, True))
        Dim compsSource As SqlDataSource = __BuildControlSqlDataSource_comps()
        parser.AddParsedSubObject(compsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim gridExporter As ASPxGridViewExporter = __BuildControlExporter()
        parser.AddParsedSubObject(gridExporter)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "  " & vbCrLf & "            "))
        ' The grid is built before SqlDataSource1 exists; binding by DataSourceID resolves it
        ' later.
        Dim grid As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim reportSource As SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(reportSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim parentSource As SqlDataSource = __BuildControlSqlDataSource_account_parent()
        parser.AddParsedSubObject(parentSource)
        ' Closes the container divs opened by the resource literal at the top of the tree.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "                      </div>" & vbCrLf & "      </div>"))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The resource pointer must be set before __BuildControlTree, because the first child is
        ' read from that resource.
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub

End Class
End Namespace
