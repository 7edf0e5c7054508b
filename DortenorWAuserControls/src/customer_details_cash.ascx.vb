' Generated-style class of ~/userControls/customer_details_cash.ascx (the cash statement that
' report_customer_details2.aspx builds), absent from the first commit in both languages; code-behind:
' 001/customer_details_cash.ascx.cs. Laid out as the account statement (customer_details_list) over the
' cash and bank accounts (121, 122).
Namespace Global.ASP
Public Class usercontrols_customer_details_cash_ascx
    Inherits Global.userControls_customer_details_cash

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Setting the app-relative path lets ASP.NET resolve relative URLs and the theme against
        ' ~/userControls/ rather than against the hosting page's folder.
        MyBase.AppRelativeVirtualPath = "~/userControls/customer_details_cash.ascx"
    End Sub

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            ' CType throws InvalidCastException if the current profile is not a DefaultProfile.
            ' The property only narrows Context.Profile and keeps no state of its own.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            ' This narrows the running application object to the site's global_asax type. The cast
            ' throws if the application instance is of any other type.
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlinp_cus_name_() As DevExpress.Web.Bootstrap.BootstrapComboBox
        ' The combo lists the accounts a statement can be shown for. Its items come from
        ' SqlDataSource_accounts, which is found by that ID string when the combo binds. That ID,
        ' and the id and name columns of its query, must stay in step with ValueField and
        ' TextField.
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapComboBox = New DevExpress.Web.Bootstrap.BootstrapComboBox()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "inp_cus_name_"
        ctrl.DataSourceID = "SqlDataSource_accounts"
        ctrl.ValueField = "id"
        ctrl.TextField = "name"
        ctrl.NullText = "الصندوق"
        ' Because ValueType is String, the selected id reaches server code as a string, whatever
        ' the type of the id column.
        ctrl.ValueType = GetType(String)
        ' Picking an account starts a callback on the enclosing panel with argument 100. The panel
        ' re-renders its whole content, so the grid is redrawn in the same round trip.
        ctrl.ClientSideEvents.SelectedIndexChanged = "function(s, e) {" & vbCrLf & " ASPxCallbackPanel1.PerformCallback(100);//refresh gv" & vbCrLf & "}"
        ' Removing the handler before adding it keeps exactly one subscription even if this
        ' builder runs twice, because RemoveHandler does nothing when no handler is attached. The
        ' base method runs at Init despite its _Load name.
        RemoveHandler ctrl.Init, AddressOf MyBase.cus_name_Load
        AddHandler ctrl.Init, AddressOf MyBase.cus_name_Load
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlf_date_() As DevExpress.Web.Bootstrap.BootstrapDateEdit
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapDateEdit = New DevExpress.Web.Bootstrap.BootstrapDateEdit()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "f_date_"
        ctrl.NullText = "من تاريخ"
        ' This uses the same remove-then-add pattern, so the base handler runs once at this date
        ' edit's Init.
        RemoveHandler ctrl.Init, AddressOf MyBase.f_date__Load
        AddHandler ctrl.Init, AddressOf MyBase.f_date__Load
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlt_date() As DevExpress.Web.Bootstrap.BootstrapDateEdit
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapDateEdit = New DevExpress.Web.Bootstrap.BootstrapDateEdit()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ' Unlike f_date_, this ID has no trailing underscore. Code that looks controls up by ID
        ' must use these exact strings.
        ctrl.ID = "t_date"
        ctrl.NullText = "إلى تاريخ"
        RemoveHandler ctrl.Init, AddressOf MyBase.t_date_Load
        AddHandler ctrl.Init, AddressOf MyBase.t_date_Load
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlColumn(ByVal caption As String, ByVal field As String, ByVal index As Integer) As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        ' This helper builds every plain text column. VisibleIndex sets column order, so the
        ' columns built with indexes 1 to 8 follow the date column at 0.
        Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        column.Caption = caption
        column.FieldName = field
        column.VisibleIndex = index
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlColumns(ByVal columns As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        ' The date column is built separately because only it needs date-edit properties. The
        ' format shows a two-digit day and month and a four-digit year, separated by slashes.
        Dim dateColumn As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
        dateColumn.Caption = "التاريخ"
        dateColumn.FieldName = "date_"
        dateColumn.VisibleIndex = 0
        dateColumn.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
        columns.Add(dateColumn)
        columns.Add(Me.__BuildControlColumn("رقم المستند", "p_id", 1))
        columns.Add(Me.__BuildControlColumn("نوع المستند", "doc_type", 2))
        columns.Add(Me.__BuildControlColumn("التفاصيل", "org_remarks", 3))
        columns.Add(Me.__BuildControlColumn("الحساب المقابل", "other_account", 4))
        columns.Add(Me.__BuildControlColumn("مدين", "cr", 5))
        columns.Add(Me.__BuildControlColumn("دائن", "db", 6))
        columns.Add(Me.__BuildControlColumn("الرصيد", "bal", 7))
        columns.Add(Me.__BuildControlColumn("العملة", "curr_name", 8))
        ' bill_id and bill_tr_type are added but hidden. They stay in the column collection at
        ' indexes 9 and 10 without being rendered, and bill_id is also one of the grid's key
        ' fields.
        Dim hiddenColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControlColumn("bill_id", "bill_id", 9)
        hiddenColumn.Visible = False
        columns.Add(hiddenColumn)
        hiddenColumn = Me.__BuildControlColumn("bill_tr_type", "bill_tr_type", 10)
        hiddenColumn.Visible = False
        columns.Add(hiddenColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlToolbarItem(ByVal name As String, ByVal text As String) As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
        Dim item As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
        ' With the Custom command the grid runs no built-in action on click. Instead it raises
        ' ToolbarItemClick, and the item's Name is what tells Edit, Print, ExportToPDF and
        ' ExportToXLSX apart there.
        item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
        item.Name = name
        item.Text = text
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlToolbars(ByVal toolbars As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
        Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
        toolbar.Name = "toolbar"
        toolbar.Items.Add(Me.__BuildControlToolbarItem("Edit", "تعديل"))
        toolbar.Items.Add(Me.__BuildControlToolbarItem("Print", "طباعة"))
        toolbar.Items.Add(Me.__BuildControlToolbarItem("ExportToPDF", "PDF"))
        toolbar.Items.Add(Me.__BuildControlToolbarItem("ExportToXLSX", "Excel"))
        toolbars.Add(toolbar)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = New DevExpress.Web.Bootstrap.BootstrapGridView()
        ' The field is assigned before any configuration, so the base class works with the same
        ' instance that this builder adds to the tree.
        Me.ASPxGridView1 = grid
        grid.ApplyStyleSheetSkin(Me.Page)
        grid.ApplyStyleSheetThemeInternal()
        grid.ID = "ASPxGridView1"
        ' With AutoGenerateColumns off, the grid shows only the columns built in
        ' __BuildControlColumns.
        grid.AutoGenerateColumns = False
        grid.ClientInstanceName = "ASPxGridView1"
        grid.EnableCallBacks = True
        ' The row key is three fields joined by semicolons. _id is the alias that the
        ' SqlDataSource1 query gives a.id, so that alias must stay in the query for keys to
        ' resolve.
        grid.KeyFieldName = "_id;bill_id;org_p_id"
        grid.DataSourceID = "SqlDataSource1"
        grid.Settings.ShowFooter = True
        grid.SettingsBehavior.AllowFocusedRow = True
        ' Double-clicking a row sends a grid callback with argument 1 to the CustomCallback
        ' handler wired below. AllowFocusedRow lets the clicked row become the focused row.
        grid.ClientSideEvents.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbCrLf & "}"
        ' After each grid callback, if the server set the custom property cp_redirect, the URL in
        ' cp_redirect_url opens in a new tab. The flag is then deleted, so a later callback that
        ' does not set it again opens nothing.
        grid.ClientSideEvents.EndCallback = "function(s, e) {" & vbCrLf & " if (s.cp_redirect) { window.open(s.cp_redirect_url, '_blank'); delete (s.cp_redirect); }" & vbCrLf & "}"
        Me.__BuildControlColumns(grid.Columns)
        Me.__BuildControlToolbars(grid.Toolbars)
        ' The footer total of bal is a Custom summary. Its value comes from the
        ' CustomSummaryCalculate handler and its text from SummaryDisplayText, both wired below.
        ' ShowFooter is what makes the total visible.
        Dim summary As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
        summary.FieldName = "bal"
        summary.SummaryType = DevExpress.Data.SummaryItemType.Custom
        grid.TotalSummary.Add(summary)
        RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        AddHandler grid.ToolbarItemClick, AddressOf MyBase.ASPxGridView1_ToolbarItemClick
        RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler grid.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
        AddHandler grid.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
        RemoveHandler grid.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
        AddHandler grid.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
        RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
        ' The exporter finds the grid through the ID string ASPxGridView1, so that string must
        ' match grid.ID. The base class reaches the exporter through the Exporter field.
        Dim ctrl As DevExpress.Web.ASPxGridViewExporter = New DevExpress.Web.ASPxGridViewExporter()
        Me.Exporter = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "Exporter"
        ctrl.GridViewID = "ASPxGridView1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSessionParameter(ByVal name As String, ByVal field As String, ByVal defaultValue As String) As System.Web.UI.WebControls.SessionParameter
        ' Each session parameter reads Session(field) when the select runs, uses defaultValue when
        ' that entry is missing, and is typed Int32. For example, with no company in session every
        ' query here runs with comp_id 0.
        Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        parameter.Name = name
        parameter.SessionField = field
        parameter.DefaultValue = defaultValue
        parameter.Type = System.TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_accounts() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_accounts = ctrl
        ctrl.ID = "SqlDataSource_accounts"
        ' This lists only the customers whose acc_p_id is 121 or 122 within the session's company,
        ' ordered by id, as the combo's items.
        ctrl.SelectCommand = "select id,name from customers where acc_p_id in (121,122) and comp_id=@comp_id order by id"
        ctrl.SelectParameters.Add(Me.__BuildControlSessionParameter("comp_id", "comp_id", "0"))
        ' Only ProviderName is set here, taken from the connection string named ConnectionString
        ' in configuration.
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource1 = ctrl
        ctrl.ID = "SqlDataSource1"
        ' Rows come from the get_account_det function. a.id is repeated as _id so that the grid's
        ' KeyFieldName can refer to it alongside a.*.
        ctrl.SelectCommand = "select a.id as _id, a.* from get_account_det(@cus_details_id, @comp_id, @f_date, @t_date) a"
        ' The parameter is named cus_details_id but reads the session key cash_details_id. When
        ' that key is empty, the statement is requested for account 0.
        ctrl.SelectParameters.Add(Me.__BuildControlSessionParameter("cus_details_id", "cash_details_id", "0"))
        ctrl.SelectParameters.Add(Me.__BuildControlSessionParameter("comp_id", "comp_id", "0"))
        ' Both dates are plain parameters with the default value % and are bound to no session
        ' entry or control here. Unless code changes them, the function receives % for each.
        Dim fromDate As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter("f_date", System.TypeCode.String, "%")
        ctrl.SelectParameters.Add(fromDate)
        Dim toDate As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter("t_date", System.TypeCode.String, "%")
        ctrl.SelectParameters.Add(toDate)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCallbackContent() As DevExpress.Web.ContentControl
        Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        content.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = content
        ' The literals open a row of three columns around the combo and the two date edits. Each
        ' literal closes the div the previous one opened, so inserting a control means splitting
        ' the markup to keep the divs balanced.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""row m-2"">" & vbCrLf & "<div class=""col"">"))
        parser.AddParsedSubObject(Me.__BuildControlinp_cus_name_())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</div>" & vbCrLf & "<div class=""col"">"))
        parser.AddParsedSubObject(Me.__BuildControlf_date_())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</div>" & vbCrLf & "<div class=""col"">"))
        parser.AddParsedSubObject(Me.__BuildControlt_date())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</div>" & vbCrLf & "</div>" & vbCrLf))
        ' Insertion order is render order: the filters, then the grid, then the exporter and the
        ' two data sources. All of them sit inside the panel, so one panel callback redraws them
        ' together.
        parser.AddParsedSubObject(Me.__BuildControlASPxGridView1())
        parser.AddParsedSubObject(Me.__BuildControlExporter())
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource_accounts())
        parser.AddParsedSubObject(Me.__BuildControlSqlDataSource1())
        Return content
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        Me.ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        ' This is the same redirect script as the grid's EndCallback, so redirect properties set
        ' during a panel callback also open in a new tab.
        ctrl.ClientSideEvents.EndCallback = "function(s, e) {" & vbCrLf & " if (s.cp_redirect) { window.open(s.cp_redirect_url, '_blank'); delete (s.cp_redirect); }" & vbCrLf & "}"
        ' The panel's only content is the container from __BuildControlCallbackContent. The
        ' Callback event wired below handles every client PerformCallback on the panel.
        ctrl.ContentCollection.Add(Me.__BuildControlCallbackContent())
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal owner As usercontrols_customer_details_cash_ascx)
        Dim parser As System.Web.UI.IParserAccessor = owner
        ' The wrapper div sets right-to-left direction for everything the control renders.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""container-fluid"" style=""direction:rtl;"">" & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControlASPxCallbackPanel1())
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization runs first and the tree is built after it, so every child control
        ' exists before its Init handler fires.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
