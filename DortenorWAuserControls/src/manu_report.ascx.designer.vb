Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_manu_report_ascx
        Inherits Global.userControls_manu_report

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/manu_report.ascx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
        End Sub

        '''<summary>
        '''Profile property.
        '''</summary>
        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        '''<summary>
        '''ApplicationInstance property.
        '''</summary>
        Protected ReadOnly Property ApplicationInstance As ASP.global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, ASP.global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlAdaptivity(settings As DevExpress.Web.Bootstrap.BootstrapGridViewAdaptivitySettings)
            settings.AdaptivityMode = DevExpress.Web.GridViewAdaptivityMode.HideDataCells
            settings.AllowOnlyOneAdaptiveDetailExpanded = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlIdColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = "id"
            column.VisibleIndex = 0
            column.Visible = False
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDateColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
            column.Caption = "تاريخ التوريد"
            column.FieldName = "date_"
            column.VisibleIndex = 2
            column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlCurrencySettings(settings As DevExpress.Web.Bootstrap.BootstrapGridViewDataColumnSettings)
            settings.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlCurrencyColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "العملة"
            column.FieldName = "curr_name"
            column.ReadOnly = True
            column.VisibleIndex = 5
            __BuildControlCurrencySettings(column.Settings)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlRemarksSettings(settings As DevExpress.Web.Bootstrap.BootstrapGridViewDataColumnSettings)
            settings.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRemarksColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "البيان"
            column.FieldName = "remarks"
            column.ReadOnly = True
            column.VisibleIndex = 6
            __BuildControlRemarksSettings(column.Settings)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlUnitSettings(settings As DevExpress.Web.Bootstrap.BootstrapGridViewDataColumnSettings)
            settings.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUnitColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "الوحدة"
            column.FieldName = "unit_name"
            column.VisibleIndex = 4
            __BuildControlUnitSettings(column.Settings)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlItemSettings(settings As DevExpress.Web.Bootstrap.BootstrapGridViewDataColumnSettings)
            settings.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlItemColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "المنتج"
            column.FieldName = "item_name"
            column.VisibleIndex = 3
            __BuildControlItemSettings(column.Settings)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlBillNoSettings(settings As DevExpress.Web.Bootstrap.BootstrapGridViewDataColumnSettings)
            settings.AllowHeaderFilter = DevExpress.Utils.DefaultBoolean.True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBillNoColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "رقم التوريد"
            column.FieldName = "bill_no2"
            column.VisibleIndex = 1
            __BuildControlBillNoSettings(column.Settings)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlInQtyColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "الكمية"
            column.FieldName = "in_qty"
            column.VisibleIndex = 7
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlManuQtyColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "كمية التصنيع"
            column.FieldName = "m_qty"
            column.VisibleIndex = 7
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMaterialCostColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            column.Caption = "تكلفة المواد"
            column.FieldName = "amount_no_cost"
            column.VisibleIndex = 8
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlOperatingCostColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            column.Caption = "تكاليف تشغيلية"
            column.FieldName = "amount_t_cost"
            column.VisibleIndex = 9
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTotalCostColumn() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "إجمالي التكلفة"
            column.FieldName = "amount_total"
            column.ReadOnly = True
            column.VisibleIndex = 10
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlBandColumns(columns As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlIdColumn()
            columns.Add(idColumn)
            Dim dateColumn As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = __BuildControlDateColumn()
            columns.Add(dateColumn)
            Dim currencyColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlCurrencyColumn()
            columns.Add(currencyColumn)
            Dim remarksColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlRemarksColumn()
            columns.Add(remarksColumn)
            Dim unitColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlUnitColumn()
            columns.Add(unitColumn)
            Dim itemColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlItemColumn()
            columns.Add(itemColumn)
            Dim billNoColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlBillNoColumn()
            columns.Add(billNoColumn)
            Dim inQtyColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlInQtyColumn()
            columns.Add(inQtyColumn)
            Dim manuQtyColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlManuQtyColumn()
            columns.Add(manuQtyColumn)
            Dim materialCostColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControlMaterialCostColumn()
            columns.Add(materialCostColumn)
            Dim operatingCostColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControlOperatingCostColumn()
            columns.Add(operatingCostColumn)
            Dim totalCostColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControlTotalCostColumn()
            columns.Add(totalCostColumn)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBand() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
            Dim band As New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
            band.Caption = "تقرير-تكلفة الإنتاج"
            band.VisibleIndex = 0
            band.CssClasses.HeaderCell = "text-center text-bold"
            __BuildControlBandColumns(band.Columns)
            Return band
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlGridColumns(columns As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim band As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = __BuildControlBand()
            columns.Add(band)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlBackItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Name = "btn_back"
            item.Text = "رجوع"
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.IconCssClass = "fa fa-arrow-circle-o-left"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchClearButton(clearButton As DevExpress.Web.Bootstrap.BootstrapClearButton)
            clearButton.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.Never
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchClientEvents(events As DevExpress.Web.ButtonEditClientSideEvents)
            events.ButtonClick = "function(s,e) { search(e); }"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchButton() As DevExpress.Web.Bootstrap.BootstrapEditButton
            Dim button As New DevExpress.Web.Bootstrap.BootstrapEditButton()
            button.IconCssClass = "fa fa-search text-dark"
            button.ButtonCssClass = "bg-light border-0 p-1"
            button.Visible = False
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchButtons(buttons As DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
            Dim button As DevExpress.Web.Bootstrap.BootstrapEditButton = __BuildControlSearchButton()
            buttons.Add(button)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchBox() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
            Dim searchBox As New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
            searchBox.TemplateControl = Me
            searchBox.ApplyStyleSheetSkin(Me.Page)
            searchBox.ApplyStyleSheetThemeInternal()
            searchBox.ID = "tbToolbarSearch"
            searchBox.NullText = "بحث ..."
            __BuildControlSearchClearButton(searchBox.ClearButton)
            __BuildControlSearchClientEvents(searchBox.ClientSideEvents)
            __BuildControlSearchButtons(searchBox.Buttons)
            Return searchBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchTemplate(container As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = container
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim searchBox As DevExpress.Web.Bootstrap.BootstrapButtonEdit = __BuildControlSearchBox()
            parser.AddParsedSubObject(searchBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSearchItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlSearchTemplate))
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPdfItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.Text = "PDF"
            item.Name = "ExportToPDF"
            item.BeginGroup = True
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlExcelItem() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            item.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            item.Text = "Excel"
            item.BeginGroup = True
            item.Name = "ExportToXLSX"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlToolbarItems(items As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
            Dim backItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlBackItem()
            items.Add(backItem)
            Dim searchItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlSearchItem()
            items.Add(searchItem)
            Dim pdfItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlPdfItem()
            items.Add(pdfItem)
            Dim excelItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControlExcelItem()
            items.Add(excelItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlToolbar() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
            Dim toolbar As New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
            toolbar.Name = "toolbar"
            toolbar.Position = DevExpress.Web.GridToolbarPosition.Top
            toolbar.ShowInsidePanel = True
            __BuildControlToolbarItems(toolbar.Items)
            Return toolbar
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlToolbars(toolbars As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
            Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControlToolbar()
            toolbars.Add(toolbar)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSearchPanel(settings As DevExpress.Web.ASPxGridViewSearchPanelSettings)
            settings.CustomEditorID = "tbToolbarSearch"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlClientEvents(events As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            events.ToolbarItemClick = "OnToolbarItemClick"
            events.RowDblClick = "function(s, e) {" & vbCrLf &
                "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf &
                "}"
            events.EndCallback = "function(s, e) {" & vbCrLf &
                "           // alert('EndCallback'+s.cp_redirect+':'+s.cp_print_thr);" & vbCrLf &
                "           if (s.cp_redirect) {  " & vbCrLf &
                "            delete (s.cp_redirect); " & vbCrLf &
                "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
                "         " & vbCrLf &
                "    }" & vbCrLf &
                "          else  if (s.cp_print_thr) {" & vbCrLf &
                "          //  alert(s.cp_print_thr);" & vbCrLf &
                "           // alert(s.cp_print_file);" & vbCrLf &
                "            delete (s.cp_print_thr);" & vbCrLf &
                "          print_client(s.cp_print_file);" & vbCrLf &
                "          " & vbCrLf &
                "    }" & vbCrLf &
                vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlBehavior(settings As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
            settings.AllowFocusedRow = True
            settings.ConfirmDelete = True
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
            __BuildControlAdaptivity(grid.SettingsAdaptivity)
            __BuildControlGridColumns(grid.Columns)
            __BuildControlToolbars(grid.Toolbars)
            __BuildControlSearchPanel(grid.SettingsSearchPanel)
            __BuildControlClientEvents(grid.ClientSideEvents)
            __BuildControlBehavior(grid.SettingsBehavior)
            RemoveHandler grid.ToolbarItemClick, AddressOf Me.Grid_ToolbarItemClick
            AddHandler grid.ToolbarItemClick, AddressOf Me.Grid_ToolbarItemClick
            RemoveHandler grid.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
            AddHandler grid.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
            RemoveHandler grid.CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
            AddHandler grid.CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
            RemoveHandler grid.RowDeleting, AddressOf Me.ASPxGridView1_RowDeleting
            AddHandler grid.RowDeleting, AddressOf Me.ASPxGridView1_RowDeleting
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
        Private Function __BuildControlCompIdParameter() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            parameter.Name = "comp_id"
            parameter.SessionField = "comp_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUserIdParameter() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            parameter.Name = "user_id"
            parameter.SessionField = "user_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRoundParameter() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "5"
            parameter.Name = "round_"
            parameter.SessionField = "round_"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlSelectParameters(parameters As System.Web.UI.WebControls.ParameterCollection)
            Dim compIdParameter As System.Web.UI.WebControls.SessionParameter = __BuildControlCompIdParameter()
            parameters.Add(compIdParameter)
            Dim userIdParameter As System.Web.UI.WebControls.SessionParameter = __BuildControlUserIdParameter()
            parameters.Add(userIdParameter)
            Dim roundParameter As System.Web.UI.WebControls.SessionParameter = __BuildControlRoundParameter()
            parameters.Add(roundParameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource1 = dataSource
            dataSource.ID = "SqlDataSource1"
            dataSource.SelectCommand = "select a.id,a.tr_type,a.bill_no2,a.date_,c.name item_name,d.name unit_name,(select cc.name from currency cc where cc.id=a.curr_id) curr_name" & vbCrLf &
                ",a.remarks,(select cc.qty from bill_transactions cc where cc.bill_id=a.id) in_qty,b.qty m_qty" & vbCrLf &
                ",trim_zero(round(a.amount-b.cost_t*((select cc.qty from bill_transactions cc where cc.bill_id=a.id)/b.qty),@round_)) amount_no_cost" & vbCrLf &
                ",trim_zero(round(b.cost_t*((select cc.qty from bill_transactions cc where cc.bill_id=a.id)/b.qty),@round_)) amount_t_cost" & vbCrLf &
                ",trim_zero(round(a.amount,@round_)) amount_total" & vbCrLf &
                " from bills a,bills3 b ,items c,units d" & vbCrLf &
                "where  a.order_id=b.id and a.tr_type=211" & vbCrLf &
                "and b.item_id=c.id and b.unit_id=d.id" & vbCrLf &
                "        and a.comp_id=@comp_id" & vbCrLf &
                vbTab & vbTab & vbTab & " and check_user(a.r_user_id,@user_id)" & vbCrLf &
                "         order by a.date_ desc,a.id desc"
            __BuildControlSelectParameters(dataSource.SelectParameters)
            dataSource.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(control As usercontrols_manu_report_ascx)
            Dim parser As System.Web.UI.IParserAccessor = control
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(41402, 946, True))
            Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim gridExporter As DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
            parser.AddParsedSubObject(gridExporter)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "</div>" & vbCrLf & "    </div>"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
