' Builds the control tree for the list user control at ~/userControls/daily_list.ascx. That tree
' is a DevExpress Bootstrap grid, an exporter bound to the grid, and a SqlDataSource that feeds
' it. FrameworkInitialize attaches the shared string resource and then calls __BuildControlTree,
' which appends a resource literal, the grid, the exporter and the data source in that order. The
' grid builder hands its band of columns, toolbar, search panel, behavior and client scripts to
' small factory methods, and wires three server events to handlers inherited from the base class.
' The controls find each other by string IDs (SqlDataSource1, ASPxGridView1, tbToolbarSearch), so
' renaming one end of a link means renaming the other as well.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_daily_list_ascx
        Inherits Global.userControls_daily_list

        ''' <summary>
        ''' Shared by every instance in the application domain; it turns True after the first
        ''' constructor has loaded the string resource, so later instances skip the read.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the string resource loaded once by the first instance; FrameworkInitialize passes
        ''' it to the base class so resource-based literals can be read from it.
        ''' </summary>
        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode>
        Public Sub New()
            ' The app-relative path lets the control resolve ~-relative URLs against the location
            ' of its markup.
            MyBase.AppRelativeVirtualPath = "~/userControls/daily_list.ascx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Casts the request's profile to DefaultProfile; the cast throws InvalidCastException if
        ''' the configured profile is of another type.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Same pattern for the application instance: the cast to global_asax throws if the running
        ''' application class is of another type.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control5() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            ' The column bound to _id sits at VisibleIndex 0 but has Visible False, so it stays in
            ' the column collection without being rendered.
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = "_id"
            column.VisibleIndex = 0
            column.Visible = False
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control6() As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
            column.Caption = "التاريخ"
            column.FieldName = "p_date"
            column.VisibleIndex = 3
            ' Dates show as a two-digit day and month followed by a four-digit year, separated by
            ' slashes.
            column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control7() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "المبلع"
            column.FieldName = "p_amount"
            ' ReadOnly keeps p_amount out of editing, since the SELECT computes it as an aggregate
            ' rather than reading a stored field.
            column.ReadOnly = True
            column.VisibleIndex = 5
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "البيان"
            column.FieldName = "p_remarks"
            column.VisibleIndex = 7
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control9() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "العملة"
            column.FieldName = "curr_name"
            ' curr_name comes from a subquery on the currency table, so it is also read-only.
            column.ReadOnly = True
            column.VisibleIndex = 4
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control10() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "رقم القيد"
            ' VisibleIndex 1 is the lowest visible position, because index 0 belongs to the hidden
            ' _id column, so the reference number shows first.
            column.FieldName = "p_ref_no"
            column.VisibleIndex = 1
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control4(ByVal columns As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            ' Screen position comes from VisibleIndex, not from the order of Add calls. The
            ' indexes 1, 3, 4, 5 and 7 give the sequence reference number, date, currency, amount,
            ' remarks, and the gaps leave no empty slots.
            Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control5()
            columns.Add(idColumn)
            Dim dateColumn As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = Me.__BuildControl__control6()
            columns.Add(dateColumn)
            Dim amountColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control7()
            columns.Add(amountColumn)
            Dim remarksColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control8()
            columns.Add(remarksColumn)
            Dim currencyColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control9()
            columns.Add(currencyColumn)
            Dim refNoColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control10()
            columns.Add(refNoColumn)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control3() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
            ' The band puts every data column under one shared header row; HeaderCell styling
            ' centers and bolds only that band header.
            Dim band As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
            band.Caption = "قيود يومية"
            band.VisibleIndex = 0
            band.CssClasses.HeaderCell = "text-center text-bold"
            Me.__BuildControl__control4(band.Columns)
            Return band
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control2(ByVal columns As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            ' The band is the grid's only top-level column, so the data columns are reached
            ' through the band's Columns, not the grid's.
            Dim band As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = Me.__BuildControl__control3()
            columns.Add(band)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control14() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ' No Command is set, so the item keeps the default; its Name "New" is what click
            ' handlers can match on.
            item.Name = "New"
            item.Text = "إضافة قيد يومي"
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control15() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Name = "Edit"
            item.Text = "تعديل"
            ' The built-in Edit command works on the focused row, which relies on AllowFocusedRow
            ' set in __BuildControl__control28.
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Edit
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control16() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ' The built-in Delete command asks for confirmation first because ConfirmDelete is
            ' set, then runs SqlDataSource1's DeleteCommand.
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Delete
            item.Name = "Delete"
            item.Text = "حذف"
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control17() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Refresh
            item.BeginGroup = True
            item.Name = "Print"
            item.Text = "طباعة"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control21(ByVal clearButton As DevExpress.Web.Bootstrap.BootstrapClearButton)
            ' The clear button appears only while the pointer is over the editor.
            clearButton.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.OnHover
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control22(ByVal clientEvents As DevExpress.Web.ButtonEditClientSideEvents)
            ' When an editor button is clicked, the browser calls search with the event arguments.
            clientEvents.ButtonClick = "function(s,e) { search(e); }"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control24() As DevExpress.Web.Bootstrap.BootstrapEditButton
            Dim button As DevExpress.Web.Bootstrap.BootstrapEditButton = New DevExpress.Web.Bootstrap.BootstrapEditButton()
            button.IconCssClass = "fa fa-search text-dark"
            button.ButtonCssClass = "bg-light border-0 p-1"
            ' The search icon button is built hidden; its icon and CSS only take effect if
            ' something makes it visible.
            button.Visible = False
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control23(ByVal buttons As DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
            Dim button As DevExpress.Web.Bootstrap.BootstrapEditButton = Me.__BuildControl__control24()
            buttons.Add(button)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control20() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
            Dim editor As DevExpress.Web.Bootstrap.BootstrapButtonEdit = New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
            ' TemplateControl, skin and theme are applied before the explicit settings below, so
            ' those settings override the theme defaults.
            editor.TemplateControl = Me
            editor.ApplyStyleSheetSkin(Me.Page)
            editor.ApplyStyleSheetThemeInternal()
            ' This ID must equal the CustomEditorID set in __BuildControl__control27; that match
            ' is what makes the grid use this editor as its search box.
            editor.ID = "tbToolbarSearch"
            ' The cast reaches NullText on ASPxButtonEdit; the hint text shows only while the
            ' editor is empty.
            DirectCast(editor, DevExpress.Web.ASPxButtonEdit).NullText = "بحث ..."
            Me.__BuildControl__control21(editor.ClearButton)
            Me.__BuildControl__control22(DirectCast(editor, DevExpress.Web.ASPxButtonEdit).ClientSideEvents)
            Me.__BuildControl__control23(editor.Buttons)
            Return editor
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control19(ByVal container As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = CType(container, System.Web.UI.IParserAccessor)
            ' The whitespace literals on either side of the editor render as plain text inside the
            ' toolbar template container.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim editor As DevExpress.Web.Bootstrap.BootstrapButtonEdit = Me.__BuildControl__control20()
            parser.AddParsedSubObject(editor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control18() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ' The template wraps a delegate to __BuildControl__control19, so a new search editor
            ' is built each time the toolbar instantiates the template, not once here.
            item.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control25() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ' With the Custom command the grid does no built-in action; the PDF export has to come
            ' from the click handlers, which see the Name ExportToPDF.
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.Text = "PDF"
            item.Name = "ExportToPDF"
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control26() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.Text = "Excel"
            item.BeginGroup = True
            ' As with PDF, the Custom command leaves the work to the click handlers, which
            ' identify this item by the Name ExportToXLSX.
            item.Name = "ExportToXLSX"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control13(ByVal items As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
            ' The order of Add calls sets the toolbar order: New, Edit, Delete, Print, search box,
            ' PDF, Excel. BeginGroup on each item starts a new group before every one of them.
            Dim newItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = Me.__BuildControl__control14()
            items.Add(newItem)
            Dim editItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = Me.__BuildControl__control15()
            items.Add(editItem)
            Dim deleteItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = Me.__BuildControl__control16()
            items.Add(deleteItem)
            Dim printItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = Me.__BuildControl__control17()
            items.Add(printItem)
            Dim searchItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = Me.__BuildControl__control18()
            items.Add(searchItem)
            Dim pdfItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = Me.__BuildControl__control25()
            items.Add(pdfItem)
            Dim excelItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = Me.__BuildControl__control26()
            items.Add(excelItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control12() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
            Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
            ' The toolbar sits at the top, inside the grid's panel.
            toolbar.Name = "toolbar"
            toolbar.Position = DevExpress.Web.GridToolbarPosition.Top
            toolbar.ShowInsidePanel = True
            Me.__BuildControl__control13(toolbar.Items)
            Return toolbar
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control11(ByVal toolbars As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
            Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = Me.__BuildControl__control12()
            ' This is the grid's only toolbar.
            toolbars.Add(toolbar)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control27(ByVal searchPanel As DevExpress.Web.ASPxGridViewSearchPanelSettings)
            ' Points the grid's search panel at the templated editor with ID tbToolbarSearch
            ' instead of the grid's own search box.
            searchPanel.CustomEditorID = "tbToolbarSearch"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control28(ByVal behavior As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
            ' AllowFocusedRow keeps one current row for the Edit and Delete commands to act on.
            behavior.AllowFocusedRow = True
            behavior.ConfirmDelete = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control29(ByVal clientEvents As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            ' Names a browser function, OnToolbarItemClick, that must be defined in the page
            ' script for client-side toolbar clicks to be handled.
            clientEvents.ToolbarItemClick = "OnToolbarItemClick"
            ' A row double-click sends a custom callback with argument 1, which reaches
            ' ASPxGridView1_CustomCallback on the server; ASPxGridView1 here is the
            ' ClientInstanceName set in the grid builder.
            clientEvents.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
            ' After each callback, if the server set cp_redirect, the URL in cp_redirect_url opens
            ' in a new tab. Deleting the flag stops the same URL from opening again after a later,
            ' unrelated callback.
            clientEvents.EndCallback = "function(s, e) {" & vbCrLf &
                "           if (s.cp_redirect) {  " & vbCrLf &
                "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
                "        delete (s.cp_redirect);  " & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
            Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = New DevExpress.Web.Bootstrap.BootstrapGridView()
            ' Stores the grid in the ASPxGridView1 field before configuring it, so the base
            ' class's handlers reach this same instance.
            Me.ASPxGridView1 = grid
            grid.ApplyStyleSheetSkin(Me.Page)
            grid.ApplyStyleSheetThemeInternal()
            grid.ID = "ASPxGridView1"
            ' Refers to the data source by ID; the lookup happens at data binding, so building
            ' SqlDataSource1 later in the tree still works.
            grid.DataSourceID = "SqlDataSource1"
            grid.ClientInstanceName = "ASPxGridView1"
            ' A composite key: each row is identified by p_id and tr_type together, both returned
            ' by the SELECT. Key values are passed by name to delete parameters, which is how
            ' @p_id gets filled.
            grid.KeyFieldName = "p_id;tr_type"
            ' Only the columns built below appear; result fields such as cash_name, doc_type,
            ' max_id and tr_type get no column.
            grid.AutoGenerateColumns = False
            Me.__BuildControl__control2(grid.Columns)
            Me.__BuildControl__control11(grid.Toolbars)
            Me.__BuildControl__control27(DirectCast(grid, DevExpress.Web.ASPxGridView).SettingsSearchPanel)
            Me.__BuildControl__control28(grid.SettingsBehavior)
            Me.__BuildControl__control29(grid.ClientSideEvents)
            ' Removing before adding keeps each handler attached once, even if this builder runs
            ' again on the same instance.
            RemoveHandler grid.ToolbarItemClick, AddressOf Me.Grid_ToolbarItemClick
            AddHandler grid.ToolbarItemClick, AddressOf Me.Grid_ToolbarItemClick
            RemoveHandler DirectCast(grid, DevExpress.Web.ASPxGridView).CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
            AddHandler DirectCast(grid, DevExpress.Web.ASPxGridView).CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
            RemoveHandler grid.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
            AddHandler grid.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
            Dim gridExporter As DevExpress.Web.ASPxGridViewExporter = New DevExpress.Web.ASPxGridViewExporter()
            Me.Exporter = gridExporter
            gridExporter.ApplyStyleSheetSkin(Me.Page)
            gridExporter.ID = "Exporter"
            ' Finds the grid by the ID ASPxGridView1, so renaming the grid means changing this
            ' value too.
            gridExporter.GridViewID = "ASPxGridView1"
            Return gridExporter
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control31() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            ' If the session has no comp_id, the default "0" is used and converted to Int32, so
            ' the query runs with comp_id 0 instead of failing.
            parameter.DefaultValue = "0"
            parameter.Name = "comp_id"
            parameter.SessionField = "comp_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control32() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            ' Same fallback for user_id: with no session value, @user_id receives 0.
            parameter.Name = "user_id"
            parameter.SessionField = "user_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control30(ByVal parameters As System.Web.UI.WebControls.ParameterCollection)
            ' These two parameters fill @comp_id and @user_id in the SelectCommand by name.
            Dim compIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control31()
            parameters.Add(compIdParameter)
            Dim userIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control32()
            parameters.Add(userIdParameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control34() As System.Web.UI.WebControls.SessionParameter
            ' The delete collection gets its own parameter objects with the same settings as the
            ' select ones, so changing one collection leaves the other alone.
            Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            parameter.Name = "comp_id"
            parameter.SessionField = "comp_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control35() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            parameter.Name = "user_id"
            parameter.SessionField = "user_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control36() As System.Web.UI.WebControls.Parameter
            Dim parameter As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            ' Has no default and no source; its value arrives from the row key at delete time,
            ' converted to Int32.
            parameter.Name = "p_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control33(ByVal parameters As System.Web.UI.WebControls.ParameterCollection)
            Dim compIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control34()
            parameters.Add(compIdParameter)
            Dim userIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control35()
            parameters.Add(userIdParameter)
            Dim idParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control36()
            parameters.Add(idParameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            Me.SqlDataSource1 = dataSource
            dataSource.ID = "SqlDataSource1"
            ' Groups transaction lines into one row per entry and sums
            ' in*out*curr_price/p_curr_price, replacing a zero price with 1 to avoid division by
            ' zero. For example, a line with in=1, out=200, curr_price=3 and p_curr_price=0 adds
            ' 1*200*3/1 = 600. Rows are limited to bill_id -2, in=1, the session company and lines
            ' that check_user accepts for @user_id. Ordering by max(a.id) descending puts the
            ' entry with the highest line id first.
            dataSource.SelectCommand = "SELECT distinct a.p_id ,a.p_date p_date  ," & vbCrLf &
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
                "            a.p_ref_no p_ref_no ,max(a.id) max_id,a.tr_type" & vbCrLf &
                "             from transactions_v a   " & vbCrLf &
                "             where  a.bill_id=-2 and a.""in""=1 " & vbCrLf &
                vbTab & vbTab & vbTab & " and a.comp_id=@comp_id" & vbCrLf &
                vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id)" & vbCrLf &
                "          " & vbCrLf &
                "     group by" & vbCrLf &
                "a.p_id,a.comp_id,a.p_date,a.p_remarks,a.p_curr_id,a.p_ref_no,a.in ,a.cash_id,a.tr_type " & vbCrLf &
                "            order by max_id desc,a.p_date" & vbCrLf &
                "desc,a.p_id desc ;"
            ' Removes every transactions row of the entry matching p_id, company and bill_id -2,
            ' under the same check_user test as the select.
            dataSource.DeleteCommand = "delete from transactions  where  comp_id=@comp_id" & vbCrLf &
                vbTab & vbTab & vbTab & " and check_user(r_user_id,@user_id) and p_id=@p_id and bill_id=-2"
            Me.__BuildControl__control30(dataSource.SelectParameters)
            Me.__BuildControl__control33(dataSource.DeleteParameters)
            ' The provider name is read from the ConnectionString entry in configuration.
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CType(System.Globalization.CultureInfo.CurrentCulture, System.IFormatProvider))
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControlTree(ByVal owner As usercontrols_daily_list_ascx)
            Dim parser As System.Web.UI.IParserAccessor = CType(owner, System.Web.UI.IParserAccessor)
            ' The resource literal is added first, so it renders before the grid.
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(55267, 931, True))
            Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = Me.__BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim gridExporter As DevExpress.Web.ASPxGridViewExporter = Me.__BuildControlExporter()
            parser.AddParsedSubObject(gridExporter)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource1()
            parser.AddParsedSubObject(dataSource)
            ' The closing tags end the markup that surrounds the grid, exporter and data source.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            ' The base initialization runs first, then the resource pointer is set, and only then
            ' is the tree built; __BuildControlTree reads its first literal from that resource, so
            ' the pointer must be in place beforehand.
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
