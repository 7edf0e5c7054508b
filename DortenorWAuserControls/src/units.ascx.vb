' Generated-style class for ~/userControls/units.ascx (no markup or generated class in the first
' commit): a grid over the units table with adding, editing and deleting.
Imports DortenorWA.userControls
Namespace Global.ASP
    ''' <summary>
    ''' Builds in code the units editor: an exporter, an editable grid with a toolbar, and one data
    ''' source holding the select, insert, update and delete statements the grid edits through.
    ''' </summary>
    Public Class usercontrols_units_ascx
        Inherits Global.userControls_units

        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Setting the app-relative path makes ~ and relative paths inside the control resolve
            ' as if it were loaded from ~/userControls/units.ascx.
            MyBase.AppRelativeVirtualPath = "~/userControls/units.ascx"
            If Not __initialized Then
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlExporter() As Global.DevExpress.Web.ASPxGridViewExporter
            Dim ctrl As New Global.DevExpress.Web.ASPxGridViewExporter()
            Me.Exporter = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "Exporter"
            ' The exporter locates its grid by the ID string ASPxGridView1, so this string and the
            ' grid's ID must change together.
            ctrl.GridViewID = "ASPxGridView1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2(ByVal field As String, ByVal caption As String, ByVal index As Integer, ByVal required As Boolean) As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ctrl.FieldName = field
            ctrl.Caption = caption
            ctrl.VisibleIndex = index
            ctrl.PropertiesTextEdit.ValidationSettings.RequiredField.IsRequired = required
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            ' The key column is read-only and hidden from the edit form, so an update's @id comes
            ' from the grid's key rather than from anything the user types.
            Dim idColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control2("id", "رقم الوحدة", 0, False)
            idColumn.ReadOnly = True
            idColumn.SettingsEditForm.Visible = Global.DevExpress.Utils.DefaultBoolean.False
            __ctrl.Add(idColumn)
            __ctrl.Add(Me.__BuildControl__control2("name", "إسم الوحدة", 1, True))
            __ctrl.Add(Me.__BuildControl__control2("code", "الرمز", 2, False))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4(ByVal name As String, ByVal text As String, ByVal command As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand) As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Name = name
            ctrl.Text = text
            ctrl.Command = command
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
            Dim toolbar As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
            toolbar.Name = "toolbar"
            toolbar.Position = Global.DevExpress.Web.GridToolbarPosition.Top
            toolbar.ShowInsidePanel = True
            ' New, Edit and Delete use the grid's built-in commands, while the two export items
            ' are Custom and are told apart only by Name in the click events.
            toolbar.Items.Add(Me.__BuildControl__control4("New", "إضافة وحدة قياس", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.New))
            toolbar.Items.Add(Me.__BuildControl__control4("Edit", "تعديل", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Edit))
            toolbar.Items.Add(Me.__BuildControl__control4("Delete", "حذف", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Delete))
            toolbar.Items.Add(Me.__BuildControl__control4("ExportToPDF", "PDF", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom))
            toolbar.Items.Add(Me.__BuildControl__control4("ExportToXLSX", "XLSX", Global.DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom))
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
            ' AllowFocusedRow gives the toolbar commands one current row to act on, and
            ' ConfirmDelete asks the user before the delete command runs.
            ctrl.SettingsBehavior.AllowFocusedRow = True
            ctrl.SettingsBehavior.ConfirmDelete = True
            ' The string names the browser function OnToolbarItemClick, which receives toolbar
            ' clicks on the client.
            ctrl.ClientSideEvents.ToolbarItemClick = "OnToolbarItemClick"
            Me.__BuildControl__control3(ctrl.Columns)
            Me.__BuildControl__control5(ctrl.Toolbars)
            ' Removing each handler before adding it keeps every event wired to its handler
            ' exactly once.
            RemoveHandler ctrl.CellEditorInitialize, AddressOf Me.ASPxGridView1_CellEditorInitialize
            AddHandler ctrl.CellEditorInitialize, AddressOf Me.ASPxGridView1_CellEditorInitialize
            RemoveHandler ctrl.ToolbarItemClick, AddressOf Me.ASPxGridView1_ToolbarItemClick
            AddHandler ctrl.ToolbarItemClick, AddressOf Me.ASPxGridView1_ToolbarItemClick
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
            Me.SqlDataSource1 = dataSource
            dataSource.ID = "SqlDataSource1"
            dataSource.SelectCommand = "select id,name,code from units order by id"
            ' id is left out of the insert, so its value comes from the units table itself. @name
            ' and @code are filled from the edited fields with those names.
            dataSource.InsertCommand = "insert into units(name,code) values(@name,@code)"
            ' @id is the row's key value from KeyFieldName id, and ::integer casts it to an
            ' integer in the SQL so it compares as a number with the id column.
            dataSource.UpdateCommand = "update units set name=@name,code=@code where id=@id::integer"
            ' A unit is removed only when no item uses it as its unit_id and no unit_item row
            ' refers to it; otherwise the statement matches nothing and the row stays. Example: if
            ' any item has unit_id 4, deleting unit 4 affects 0 rows.
            dataSource.DeleteCommand = "delete from units where id=@id::integer" & vbCrLf &
                " and not exists (select 1 from items where unit_id=@id::integer)" & vbCrLf &
                " and not exists (select 1 from unit_item where unit_id=@id::integer)"
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_units_ascx)
            ' Children are added in render order: the literals supply the right-to-left wrapper
            ' and the Bootstrap row, and the data source renders nothing.
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div dir=""rtl"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlExporter())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div class=""row"" id=""container""><div class=""col w-100 m-0 p-0"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlASPxGridView1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div></div>" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControlSqlDataSource1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base runs first, then the exporter, grid and data source are built, so all of
            ' them exist before the Init phase.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
