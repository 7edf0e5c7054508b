Imports DortenorWA.userControls
Namespace Global.ASP

    Public Class usercontrols_inv_list_ascx
        Inherits Global.userControls_inv_list

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/inv_list.ascx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
        End Sub

        '''<summary>
        '''Profile property.
        '''</summary>
        Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
            End Get
        End Property

        '''<summary>
        '''ApplicationInstance property.
        '''</summary>
        Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = "id"
            column.VisibleIndex = 0
            column.Visible = False
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
            column.Caption = "التاريخ"
            column.FieldName = "date_"
            column.VisibleIndex = 2
            column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "إجمالي الكمية"
            column.FieldName = "amount"
            column.ReadOnly = True
            column.VisibleIndex = 7
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "الفرع"
            column.FieldName = "br_name"
            column.VisibleIndex = 3
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "الرقم"
            column.FieldName = "bill_no2"
            column.VisibleIndex = 1
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "البيان"
            column.FieldName = "remarks"
            column.VisibleIndex = 6
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control5()
            __ctrl.Add(idColumn)
            Dim dateColumn As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = __BuildControl__control6()
            __ctrl.Add(dateColumn)
            Dim amountColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control7()
            __ctrl.Add(amountColumn)
            Dim branchColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control8()
            __ctrl.Add(branchColumn)
            Dim numberColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control9()
            __ctrl.Add(numberColumn)
            Dim remarksColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control10()
            __ctrl.Add(remarksColumn)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
            column.Caption = "جرد مخزني"
            column.VisibleIndex = 0
            column.CssClasses.HeaderCell = "text-center text-bold"
            __BuildControl__control4(column.Columns)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim bandColumn As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = __BuildControl__control3()
            __ctrl.Add(bandColumn)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Name = "New"
            item.Text = "جرد مخزني جديد"
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Name = "Edit"
            item.Text = "تعديل"
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Edit
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Delete
            item.Text = "حذف"
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.BeginGroup = True
            item.Name = "Print"
            item.Text = "طباعة"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.BeginGroup = True
            item.Name = "Post"
            item.IconCssClass = "fa fa-check"
            item.Text = "مطابقة المخزون"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapClearButton)
            __ctrl.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.Never
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As DevExpress.Web.ButtonEditClientSideEvents)
            __ctrl.ButtonClick = "function(s,e) { search(e); }"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As DevExpress.Web.Bootstrap.BootstrapEditButton
            Dim button As New DevExpress.Web.Bootstrap.BootstrapEditButton()
            button.IconCssClass = "fa fa-search text-dark"
            button.ButtonCssClass = "bg-light border-0 p-1"
            button.Visible = False
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
            Dim button As DevExpress.Web.Bootstrap.BootstrapEditButton = __BuildControl__control25()
            __ctrl.Add(button)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
            Dim buttonEdit As New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
            buttonEdit.TemplateControl = Me
            buttonEdit.ApplyStyleSheetSkin(Me.Page)
            buttonEdit.ApplyStyleSheetThemeInternal()
            buttonEdit.ID = "tbToolbarSearch"
            buttonEdit.NullText = "بحث ..."
            __BuildControl__control22(buttonEdit.ClearButton)
            __BuildControl__control23(buttonEdit.ClientSideEvents)
            __BuildControl__control24(buttonEdit.Buttons)
            Return buttonEdit
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim searchEdit As DevExpress.Web.Bootstrap.BootstrapButtonEdit = __BuildControl__control21()
            parser.AddParsedSubObject(searchEdit)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control20))
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.Text = "PDF"
            item.Name = "ExportToPDF"
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.Text = "Excel"
            item.BeginGroup = True
            item.CssClass = "mx-1"
            item.Name = "ExportToXLSX"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
            Dim newItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control14()
            __ctrl.Add(newItem)
            Dim editItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control15()
            __ctrl.Add(editItem)
            Dim deleteItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control16()
            __ctrl.Add(deleteItem)
            Dim printItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control17()
            __ctrl.Add(printItem)
            Dim postItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control18()
            __ctrl.Add(postItem)
            Dim searchItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control19()
            __ctrl.Add(searchItem)
            Dim pdfItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control26()
            __ctrl.Add(pdfItem)
            Dim excelItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control27()
            __ctrl.Add(excelItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
            Dim toolbar As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
            toolbar.Name = "toolbar"
            toolbar.Position = DevExpress.Web.GridToolbarPosition.Top
            toolbar.ShowInsidePanel = True
            __BuildControl__control13(toolbar.Items)
            Return toolbar
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
            Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControl__control12()
            __ctrl.Add(toolbar)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.ASPxGridViewSearchPanelSettings)
            __ctrl.CustomEditorID = "tbToolbarSearch"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
            __ctrl.AllowFocusedRow = True
            __ctrl.ConfirmDelete = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            __ctrl.ToolbarItemClick = "OnToolbarItemClick"
            __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
                "           if (s.cp_redirect) {  " & vbCrLf &
                "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
                "        delete (s.cp_redirect);  " & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
            Dim grid As New DevExpress.Web.Bootstrap.BootstrapGridView()
            ASPxGridView1 = grid
            grid.ApplyStyleSheetSkin(Me.Page)
            grid.ApplyStyleSheetThemeInternal()
            grid.ID = "ASPxGridView1"
            grid.DataSourceID = "SqlDataSource1"
            grid.ClientInstanceName = "ASPxGridView1"
            grid.KeyFieldName = "id;tr_type"
            grid.AutoGenerateColumns = False
            __BuildControl__control2(grid.Columns)
            __BuildControl__control11(grid.Toolbars)
            __BuildControl__control28(grid.SettingsSearchPanel)
            __BuildControl__control29(grid.SettingsBehavior)
            __BuildControl__control30(grid.ClientSideEvents)
            RemoveHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
            AddHandler grid.ToolbarItemClick, AddressOf MyBase.Grid_ToolbarItemClick
            RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
            AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
            RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            RemoveHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            AddHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
            Dim gridExporter As New DevExpress.Web.ASPxGridViewExporter()
            Exporter = gridExporter
            gridExporter.ApplyStyleSheetSkin(Me.Page)
            gridExporter.ID = "Exporter"
            gridExporter.GridViewID = "ASPxGridView1"
            Return gridExporter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            parameter.Name = "comp_id"
            parameter.SessionField = "comp_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            parameter.Name = "user_id"
            parameter.SessionField = "user_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim companyParameter As System.Web.UI.WebControls.SessionParameter = __BuildControl__control32()
            __ctrl.Add(companyParameter)
            Dim userParameter As System.Web.UI.WebControls.SessionParameter = __BuildControl__control33()
            __ctrl.Add(userParameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource1 = dataSource
            dataSource.ID = "SqlDataSource1"
            dataSource.SelectCommand = "select b.name bill_type_name,c.name br_name, a.*" & vbCrLf &
                "from bills2 a,bill_type b,branches c" & vbCrLf &
                "where a.bill_type=b.id  " & vbCrLf &
                "and a.br_id=c.id " & vbCrLf &
                "         and  a.comp_id=@comp_id " & vbCrLf &
                vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id) and a.tr_type=7 order by a.date_ desc"
            __BuildControl__control31(dataSource.SelectParameters)
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_inv_list_ascx)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(67547, 923, True))
            Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim gridExporter As DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
            parser.AddParsedSubObject(gridExporter)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
