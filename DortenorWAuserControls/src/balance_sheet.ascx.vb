Option Strict On
Option Explicit On

' Stands in for the generated class of ~/userControls/balance_sheet.ascx (absent from the first
' commit: neither markup nor generated class), written as its siblings trail_balance and
' total_accounts are: a report grid on get_balance_sheet(comp_id, t_date) with the date, export and
' refresh items in its toolbar.
Imports DortenorWA.userControls
Namespace Global.ASP
    ''' <summary>
    ''' Adds no logic of its own. Its members build the control tree once per instance, while the
    ''' grid's server behaviour lives in the base class. The Exporter, ASPxGridView1 and
    ''' SqlDataSource1 members of that base class are assigned here, and its handlers are wired to
    ''' the grid and the date editor.
    ''' </summary>
    Public Class usercontrols_balance_sheet_ascx
        Inherits Global.userControls_balance_sheet

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Fixes the virtual path the control answers to, so relative paths used inside it
            ' resolve against ~/userControls/ rather than against the hosting page.
            MyBase.AppRelativeVirtualPath = "~/userControls/balance_sheet.ascx"
        End Sub

        ''' <summary>
        ''' Casts the request's profile to DefaultProfile; the cast throws InvalidCastException when
        ''' the configured profile is of another type.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Same pattern for the application object: it works only while the running application
        ''' class is the global_asax type.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Creates the exporter and stores it in Exporter before setting anything else, so the base
        ''' class sees this same instance. GridViewID must stay equal to the grid ID set in
        ''' __BuildControlASPxGridView1, because the exporter locates its grid by that string.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
            Dim ctrl As DevExpress.Web.ASPxGridViewExporter = New DevExpress.Web.ASPxGridViewExporter()
            Exporter = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "Exporter"
            ctrl.GridViewID = "ASPxGridView1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Both handlers are script text run in the browser. OnToolbarItemClick must be a function
        ''' the hosting page defines. The double-click handler reaches the grid through the client
        ''' name ASPxGridView1, so renaming ClientInstanceName breaks it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            __ctrl.ToolbarItemClick = "OnToolbarItemClick"
            ' PerformCallback(1) sends a callback whose argument is the text "1". That raises
            ' CustomCallback on the server, which ASPxGridView1_CustomCallback handles.
            __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        End Sub

        ''' <summary>
        ''' The footer is switched on because the two total summaries for f2 and f3 are shown there;
        ''' turning it off hides the totals.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSettings)
            __ctrl.ShowHeaderFilterButton = False
            __ctrl.ShowFooter = True
        End Sub

        ''' <summary>
        ''' Shared factory for the plain text columns; the caller sets Visible afterwards when a
        ''' column must stay hidden.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6(ByVal caption As String, ByVal fieldName As String, ByVal visibleIndex As Integer) As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ctrl.Caption = caption
            ctrl.FieldName = fieldName
            ctrl.VisibleIndex = visibleIndex
            Return ctrl
        End Function

        ''' <summary>
        ''' Same factory for the numeric columns; the spin-edit type is used for the two amount
        ''' fields, f2 and f3.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7(ByVal caption As String, ByVal fieldName As String, ByVal visibleIndex As Integer) As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            ctrl.Caption = caption
            ctrl.FieldName = fieldName
            ctrl.VisibleIndex = visibleIndex
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the band's child columns: main account (f5), account name (f1), assets (f2), and
        ''' liabilities and equity (f3). The field names must match the aliases returned by the
        ''' select in __BuildControlSqlDataSource1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            ' The id column is hidden but kept, because the grid's key is built from id and f1 and
            ' needs both fields bound.
            Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control6("id", "id", 0)
            idColumn.Visible = False
            __ctrl.Add(idColumn)
            __ctrl.Add(__BuildControl__control6("الحساب الرئيسي", "f5", 1))
            __ctrl.Add(__BuildControl__control6("إسم الحساب", "f1", 2))
            __ctrl.Add(__BuildControl__control7("الأصول", "f2", 3))
            __ctrl.Add(__BuildControl__control7("الخصوم وحقوق الملكية", "f3", 4))
        End Sub

        ''' <summary>
        ''' A single band headed "balance sheet" spans the whole grid, so every data column is
        ''' nested under it rather than added to the grid directly.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
            ctrl.Caption = "الميزانية العمومية"
            ctrl.Name = "title"
            ctrl.VisibleIndex = 0
            ' The cast reaches the Bootstrap-specific class set so the band header can be centred
            ' and bold.
            CType(ctrl.CssClasses, DevExpress.Web.Bootstrap.BootstrapGridViewColumnCssClasses).HeaderCell = "text-center text-bold"
            __BuildControl__control5(ctrl.Columns)
            Return ctrl
        End Function

        ''' <summary>
        ''' With the Custom summary type the grid computes nothing itself. The value comes from
        ''' ASPxGridView1_CustomSummaryCalculate, and its text can be reshaped again in
        ''' ASPxGridView1_SummaryDisplayText. ShowInColumn places the total under the same field's
        ''' column in the footer, and {0} prints the value as given.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8(ByVal fieldName As String) As DevExpress.Web.ASPxSummaryItem
            Dim ctrl As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
            ctrl.DisplayFormat = "{0}"
            ctrl.ShowInColumn = fieldName
            ctrl.SummaryType = DevExpress.Data.SummaryItemType.Custom
            ctrl.FieldName = fieldName
            Return ctrl
        End Function

        ''' <summary>
        ''' With the Custom command a click runs no built-in action; it raises ToolbarItemClick
        ''' instead. The server handler tells items apart by the Name passed here, so the names
        ''' ExportToPDF and ExportToXLSX are part of that contract.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9(ByVal name As String, ByVal text As String) As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            ctrl.Text = text
            ctrl.Name = name
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the as-of date editor. TemplateControl is set to this control so the editor
        ''' belongs to it even though it is created inside a toolbar template. Both format strings
        ''' use year-month-day order, so typed text and shown text match.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DevExpress.Web.Bootstrap.BootstrapDateEdit
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapDateEdit = New DevExpress.Web.Bootstrap.BootstrapDateEdit()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "t_date"
            ctrl.NullText = "حتى تاريخ"
            ctrl.Width = New System.Web.UI.WebControls.Unit(150.0, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.EditFormatString = "yyyy-MM-dd"
            ctrl.DisplayFormatString = "yyyy-MM-dd"
            ' Removing before adding keeps exactly one subscription. t_date_Load runs on the
            ' editor's Init event, not on its Load.
            RemoveHandler ctrl.Init, AddressOf MyBase.t_date_Load
            AddHandler ctrl.Init, AddressOf MyBase.t_date_Load
            Return ctrl
        End Function

        ''' <summary>
        ''' Template body for the date toolbar item, run each time the template is instantiated;
        ''' each run makes a fresh date editor. The editor is wrapped in a div with dir="ltr", so
        ''' the date reads left to right even when the surrounding page is laid out right to left.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <div dir=""ltr"">" & vbCrLf & "                            "))
            Dim toDateEdit As DevExpress.Web.Bootstrap.BootstrapDateEdit = __BuildControl__control11()
            parser.AddParsedSubObject(toDateEdit)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Items appear in the order added: PDF, Excel, the date editor, then Refresh, each
        ''' starting a new group.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
            ctrl.Name = "toolbar"
            ctrl.Position = DevExpress.Web.GridToolbarPosition.Top
            ctrl.ShowInsidePanel = True
            ctrl.Items.Add(__BuildControl__control9("ExportToPDF", "PDF"))
            ctrl.Items.Add(__BuildControl__control9("ExportToXLSX", "Excel"))
            Dim toDateItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ' The item renders its template instead of text; the CompiledTemplateBuilder calls
            ' __BuildControl__control10 to produce its contents.
            toDateItem.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control10))
            toDateItem.Name = "t_date"
            toDateItem.BeginGroup = True
            ctrl.Items.Add(toDateItem)
            Dim refreshItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ' Refresh is a built-in command, so it needs no branch in the server click handler;
            ' the grid reloads its rows through its data source.
            refreshItem.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Refresh
            refreshItem.BeginGroup = True
            refreshItem.Text = "تحديث"
            refreshItem.CssClass = "mx-1"
            ctrl.Items.Add(refreshItem)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the report grid and stores it in ASPxGridView1 before configuring it, so the
        ''' base-class handlers act on this instance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridView = New DevExpress.Web.Bootstrap.BootstrapGridView()
            ASPxGridView1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxGridView1"
            ctrl.AutoGenerateColumns = False
            ctrl.ClientInstanceName = "ASPxGridView1"
            ' The key is compound: a row is identified by id together with f1, separated by a
            ' semicolon. Two rows may therefore share an id as long as their f1 differs.
            ctrl.KeyFieldName = "id;f1"
            ' Bound by ID: the grid looks up SqlDataSource1 when it binds, which is why the data
            ' source can be added to the tree after the grid.
            ctrl.DataSourceID = "SqlDataSource1"
            __BuildControl__control2(ctrl.ClientSideEvents)
            __BuildControl__control3(ctrl.Settings)
            ctrl.Columns.Add(__BuildControl__control4())
            ctrl.TotalSummary.Add(__BuildControl__control8("f2"))
            ctrl.TotalSummary.Add(__BuildControl__control8("f3"))
            ctrl.Toolbars.Add(__BuildControl__control12())
            ' Each RemoveHandler before its AddHandler guarantees a single subscription per event,
            ' so no handler runs twice for one event.
            RemoveHandler ctrl.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
            AddHandler ctrl.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
            RemoveHandler ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
            AddHandler ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
            RemoveHandler ctrl.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
            AddHandler ctrl.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
            RemoveHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            AddHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            RemoveHandler ctrl.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
            AddHandler ctrl.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource1 = ctrl
            ctrl.ID = "SqlDataSource1"
            ctrl.SelectCommand = "select id,f1,round(f2,@round) f2,round(f3,@round) f3,f5 from get_balance_sheet(@comp_id,@t_date)"
            ' comp_id comes from session and falls back to -1 when the session holds no value.
            Dim compIdParam As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            compIdParam.Name = "comp_id"
            compIdParam.SessionField = "comp_id"
            compIdParam.DefaultValue = "-1"
            compIdParam.Type = System.TypeCode.Int32
            ctrl.SelectParameters.Add(compIdParam)
            ' t_date has no bound source. The query receives whatever DefaultValue holds when the
            ' select runs, which as built is the string %.
            Dim toDateParam As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            toDateParam.Name = "t_date"
            toDateParam.DefaultValue = "%"
            ctrl.SelectParameters.Add(toDateParam)
            Dim roundParam As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            roundParam.DefaultValue = "5"
            roundParam.Name = "round"
            roundParam.SessionField = "round"
            roundParam.Type = System.TypeCode.Int32
            ctrl.SelectParameters.Add(roundParam)
            ' Only the provider name is read from the connection string entry named
            ' ConnectionString.
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        ''' <summary>
        ''' Adds children in this order: opening Bootstrap layout markup, exporter, grid, data
        ''' source, then closing markup. The literal text keeps the layout divs wrapped around the
        ''' controls.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_balance_sheet_ascx)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""container-fluid"">" & vbCrLf & "    <div class=""row"">" & vbCrLf & "        <div class=""col-12"">" & vbCrLf & "    "))
            Dim gridExporter As DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
            parser.AddParsedSubObject(gridExporter)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
            Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
            Dim reportSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
            parser.AddParsedSubObject(reportSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "</div>"))
        End Sub

        ''' <summary>
        ''' Calls the base first and then builds the tree, so every child control exists before the
        ''' control's own Init runs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
