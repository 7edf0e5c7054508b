Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_trail_balance_ascx
        Inherits Global.userControls_trail_balance

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/trail_balance.ascx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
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
        Private Function __BuildControl__control3() As System.Web.UI.WebControls.SessionParameter
            Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            ctrl.DefaultValue = "0"
            ctrl.Name = "comp_id"
            ctrl.SessionField = "comp_id"
            ctrl.Type = System.TypeCode.Int32
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As System.Web.UI.WebControls.SessionParameter
            Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            ctrl.DefaultValue = "-1"
            ctrl.Name = "user_id"
            ctrl.SessionField = "user_id"
            ctrl.Type = System.TypeCode.Int32
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim compIdParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control3()
            __ctrl.Add(compIdParam)
            Dim userIdParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control4()
            __ctrl.Add(userIdParam)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_comps() As System.Web.UI.WebControls.SqlDataSource
            Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource_comps = ctrl
            ctrl.ID = "SqlDataSource_comps"
            ctrl.SelectCommand = "select id,name from companies " & vbCrLf & "where id=@comp_id or 0=@user_id" & vbCrLf & "order by id"
            __BuildControl__control2(ctrl.SelectParameters)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlExporter() As DevExpress.Web.ASPxGridViewExporter
            Dim ctrl As DevExpress.Web.ASPxGridViewExporter = New DevExpress.Web.ASPxGridViewExporter()
            Exporter = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "Exporter"
            ctrl.GridViewID = "ASPxGridView1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            __ctrl.ToolbarItemClick = "OnToolbarItemClick"
            __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbTab & vbCrLf & "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSettings)
            __ctrl.ShowHeaderFilterButton = False
            __ctrl.ShowFooter = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextSettings)
            __ctrl.CommandClearFilter = "إلغاء"
            __ctrl.SearchPanelEditorNullText = "بحث ..."
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
            ctrl.ShowNewButtonInHeader = True
            ctrl.Visible = False
            ctrl.VisibleIndex = 1
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ctrl.Caption = "id"
            ctrl.FieldName = "id"
            ctrl.ReadOnly = True
            ctrl.Visible = False
            ctrl.VisibleIndex = 0
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __BuildControl__control16(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
            __BuildControl__control15(__ctrl.ValidationSettings)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ctrl.Caption = "إسم الحساب"
            ctrl.FieldName = "f1"
            ctrl.VisibleIndex = 2
            __BuildControl__control14(ctrl.PropertiesTextEdit)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ctrl.Caption = "العملة"
            ctrl.FieldName = "f7"
            ctrl.VisibleIndex = 3
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __BuildControl__control21(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
            __ctrl.ClientInstanceName = "parent_id"
            __ctrl.DisplayFormatString = "g"
            __BuildControl__control20(__ctrl.ValidationSettings)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            ctrl.Caption = "مدين_محلي"
            ctrl.FieldName = "cr_l"
            ctrl.VisibleIndex = 4
            __BuildControl__control19(ctrl.PropertiesSpinEdit)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __BuildControl__control25(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
            __ctrl.ClientInstanceName = "acc_type"
            __ctrl.DisplayFormatString = "g"
            __BuildControl__control24(__ctrl.ValidationSettings)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            ctrl.Caption = "دائن_محلي"
            ctrl.FieldName = "db_l"
            ctrl.VisibleIndex = 5
            __BuildControl__control23(ctrl.PropertiesSpinEdit)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
            __ctrl.DisplayFormatString = "g"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            ctrl.Caption = "مدين_أجنبي"
            ctrl.FieldName = "cr_f"
            ctrl.VisibleIndex = 6
            __BuildControl__control27(ctrl.PropertiesSpinEdit)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
            __ctrl.DisplayFormatString = "g"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            ctrl.Caption = "دائن_أجنبي"
            ctrl.FieldName = "db_f"
            ctrl.VisibleIndex = 9
            __BuildControl__control29(ctrl.PropertiesSpinEdit)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ctrl.Caption = "f5"
            ctrl.FieldName = "f5"
            ctrl.Visible = False
            ctrl.VisibleIndex = 7
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ctrl.Caption = "f6"
            ctrl.FieldName = "f6"
            ctrl.Visible = False
            ctrl.VisibleIndex = 8
            __BuildControl__control32(ctrl.SettingsEditForm)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim commandColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControl__control11()
            __ctrl.Add(commandColumn)
            Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control12()
            __ctrl.Add(idColumn)
            Dim nameColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control13()
            __ctrl.Add(nameColumn)
            Dim currencyColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control17()
            __ctrl.Add(currencyColumn)
            Dim localDebitColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControl__control18()
            __ctrl.Add(localDebitColumn)
            Dim localCreditColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControl__control22()
            __ctrl.Add(localCreditColumn)
            Dim foreignDebitColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControl__control26()
            __ctrl.Add(foreignDebitColumn)
            Dim foreignCreditColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControl__control28()
            __ctrl.Add(foreignCreditColumn)
            Dim f5Column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control30()
            __ctrl.Add(f5Column)
            Dim f6Column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control31()
            __ctrl.Add(f6Column)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
            ctrl.Caption = "تقرير ميزان المراجعة"
            ctrl.Name = "title"
            ctrl.VisibleIndex = 0
            CType(ctrl.CssClasses, DevExpress.Web.Bootstrap.BootstrapGridViewColumnCssClasses).HeaderCell = "text-center text-bold"
            __BuildControl__control10(ctrl.Columns)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim bandColumn As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = __BuildControl__control9()
            __ctrl.Add(bandColumn)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As DevExpress.Web.ASPxGridViewDetailSettings)
            __ctrl.AllowOnlyOneMasterRowExpanded = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As DevExpress.Web.ASPxSummaryItem
            Dim ctrl As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
            ctrl.DisplayFormat = "{0}"
            ctrl.ShowInColumn = "f1"
            ctrl.SummaryType = DevExpress.Data.SummaryItemType.Custom
            ctrl.FieldName = "f5"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As DevExpress.Web.ASPxSummaryItem
            Dim ctrl As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
            ctrl.DisplayFormat = "{0}"
            ctrl.ShowInColumn = "cr_l"
            ctrl.SummaryType = DevExpress.Data.SummaryItemType.Custom
            ctrl.FieldName = "cr_l"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As DevExpress.Web.ASPxSummaryItem
            Dim ctrl As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
            ctrl.DisplayFormat = "{0}"
            ctrl.ShowInColumn = "db_l"
            ctrl.SummaryType = DevExpress.Data.SummaryItemType.Custom
            ctrl.FieldName = "db_l"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As DevExpress.Web.ASPxSummaryItemCollection)
            Dim f5Summary As DevExpress.Web.ASPxSummaryItem = __BuildControl__control35()
            __ctrl.Add(f5Summary)
            Dim localDebitSummary As DevExpress.Web.ASPxSummaryItem = __BuildControl__control36()
            __ctrl.Add(localDebitSummary)
            Dim localCreditSummary As DevExpress.Web.ASPxSummaryItem = __BuildControl__control37()
            __ctrl.Add(localCreditSummary)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As DevExpress.Web.GridViewRowStyle)
            __ctrl.Font.Bold = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As DevExpress.Web.GridViewFormatConditionHighlight
            Dim ctrl As DevExpress.Web.GridViewFormatConditionHighlight = New DevExpress.Web.GridViewFormatConditionHighlight()
            ctrl.ApplyToRow = True
            ctrl.Expression = "[f5] = 1"
            ctrl.FieldName = "f5"
            ctrl.Format = DevExpress.Web.GridConditionHighlightFormat.Custom
            __BuildControl__control40(ctrl.RowStyle)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(ByVal __ctrl As DevExpress.Web.GridViewFormatConditionCollection)
            Dim highlightCondition As DevExpress.Web.GridViewFormatConditionHighlight = __BuildControl__control39()
            __ctrl.Add(highlightCondition)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Name = "New"
            ctrl.Text = "إضافة قيد"
            ctrl.IconCssClass = "fa fa-plus"
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Name = "Edit"
            ctrl.Text = "كشف الحساب"
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapClearButton)
            __ctrl.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.Never
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As DevExpress.Web.ButtonEditClientSideEvents)
            __ctrl.ButtonClick = "function(s,e) { search(e); }"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As DevExpress.Web.Bootstrap.BootstrapEditButton
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapEditButton = New DevExpress.Web.Bootstrap.BootstrapEditButton()
            ctrl.IconCssClass = "fa fa-search text-dark"
            ctrl.ButtonCssClass = "bg-light border-0 p-1"
            ctrl.Visible = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
            Dim searchButton As DevExpress.Web.Bootstrap.BootstrapEditButton = __BuildControl__control52()
            __ctrl.Add(searchButton)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapButtonEdit = New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tbToolbarSearch"
            ctrl.Width = New System.Web.UI.WebControls.Unit(150.0, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.NullText = "بحث ..."
            __BuildControl__control49(ctrl.ClearButton)
            __BuildControl__control50(CType(ctrl, DevExpress.Web.ASPxButtonEdit).ClientSideEvents)
            __BuildControl__control51(ctrl.Buttons)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
            Dim searchEdit As DevExpress.Web.Bootstrap.BootstrapButtonEdit = __BuildControl__control48()
            parser.AddParsedSubObject(searchEdit)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(11, vbTab)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control47))
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            ctrl.Text = "PDF"
            ctrl.Name = "ExportToPDF"
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Custom
            ctrl.Text = "Excel"
            ctrl.BeginGroup = True
            ctrl.Name = "ExportToXLSX"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As DevExpress.Web.Bootstrap.BootstrapDateEdit
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapDateEdit = New DevExpress.Web.Bootstrap.BootstrapDateEdit()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "f_date_"
            ctrl.ClientInstanceName = "f_date_"
            ctrl.Width = New System.Web.UI.WebControls.Unit(150.0, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.NullText = "من تاريخ"
            ctrl.EditFormatString = "yyyy-MM-dd"
            ctrl.DisplayFormatString = "yyyy-MM-dd"
            ctrl.HelpTextSettings.Position = DevExpress.Web.HelpTextPosition.Top
            RemoveHandler ctrl.Init, AddressOf MyBase.f_date_Load
            AddHandler ctrl.Init, AddressOf MyBase.f_date_Load
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control56(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <div dir=""ltr"">" & vbCrLf & vbCrLf & "                           " & vbCrLf & "                            "))
            Dim fromDateEdit As DevExpress.Web.Bootstrap.BootstrapDateEdit = __BuildControl__control57()
            parser.AddParsedSubObject(fromDateEdit)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control56))
            ctrl.Name = "f_date"
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As DevExpress.Web.Bootstrap.BootstrapDateEdit
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapDateEdit = New DevExpress.Web.Bootstrap.BootstrapDateEdit()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "t_date"
            ctrl.NullText = "إلى تاريخ"
            ctrl.Width = New System.Web.UI.WebControls.Unit(150.0, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.EditFormatString = "yyyy-MM-dd"
            ctrl.DisplayFormatString = "yyyy-MM-dd"
            ctrl.HelpTextSettings.Position = DevExpress.Web.HelpTextPosition.Top
            RemoveHandler ctrl.Init, AddressOf MyBase.t_date_Load
            AddHandler ctrl.Init, AddressOf MyBase.t_date_Load
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            Dim toDateEdit As DevExpress.Web.Bootstrap.BootstrapDateEdit = __BuildControl__control60()
            parser.AddParsedSubObject(toDateEdit)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                           " & vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Template = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control59))
            ctrl.Name = "t_date"
            ctrl.BeginGroup = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem()
            ctrl.Command = DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCommand.Refresh
            ctrl.BeginGroup = True
            ctrl.Text = "تحديث"
            ctrl.CssClass = "mx-1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItemCollection)
            Dim newItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control44()
            __ctrl.Add(newItem)
            Dim statementItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control45()
            __ctrl.Add(statementItem)
            Dim searchItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control46()
            __ctrl.Add(searchItem)
            Dim pdfItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control53()
            __ctrl.Add(pdfItem)
            Dim excelItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control54()
            __ctrl.Add(excelItem)
            Dim fromDateItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control55()
            __ctrl.Add(fromDateItem)
            Dim toDateItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control58()
            __ctrl.Add(toDateItem)
            Dim refreshItem As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarItem = __BuildControl__control61()
            __ctrl.Add(refreshItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = New DevExpress.Web.Bootstrap.BootstrapGridViewToolbar()
            ctrl.Name = "toolbar"
            ctrl.Position = DevExpress.Web.GridToolbarPosition.Top
            ctrl.ShowInsidePanel = True
            __BuildControl__control43(ctrl.Items)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewToolbarCollection)
            Dim toolbar As DevExpress.Web.Bootstrap.BootstrapGridViewToolbar = __BuildControl__control42()
            __ctrl.Add(toolbar)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control62(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            __ctrl.ToolbarItemClick = "OnToolbarItemClick"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As DevExpress.Web.ASPxGridViewTemplateReplacement
            Dim ctrl As DevExpress.Web.ASPxGridViewTemplateReplacement = New DevExpress.Web.ASPxGridViewTemplateReplacement()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ReplacementType = DevExpress.Web.GridViewTemplateReplacementType.EditFormEditors
            ctrl.ID = "ASPxGridViewTemplateReplacement3"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As DevExpress.Web.ASPxGridViewTemplateReplacement
            Dim ctrl As DevExpress.Web.ASPxGridViewTemplateReplacement = New DevExpress.Web.ASPxGridViewTemplateReplacement()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "ASPxGridViewTemplateReplacement1"
            ctrl.ReplacementType = DevExpress.Web.GridViewTemplateReplacementType.EditFormCancelButton
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As DevExpress.Web.ASPxGridViewTemplateReplacement
            Dim ctrl As DevExpress.Web.ASPxGridViewTemplateReplacement = New DevExpress.Web.ASPxGridViewTemplateReplacement()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "ASPxGridViewTemplateReplacement2"
            ctrl.ReplacementType = DevExpress.Web.GridViewTemplateReplacementType.EditFormUpdateButton
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <table style=""width: 100%"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                            "))
            Dim editorsReplacement As DevExpress.Web.ASPxGridViewTemplateReplacement = __BuildControl__control65()
            parser.AddParsedSubObject(editorsReplacement)
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(43660, 386, True))
            Dim cancelReplacement As DevExpress.Web.ASPxGridViewTemplateReplacement = __BuildControl__control66()
            parser.AddParsedSubObject(cancelReplacement)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td width=""30%"" align=""center"">" & vbCrLf & "                                "))
            Dim updateReplacement As DevExpress.Web.ASPxGridViewTemplateReplacement = __BuildControl__control67()
            parser.AddParsedSubObject(updateReplacement)
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(44046, 284, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTemplates)
            __ctrl.EditForm = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control64), Nothing)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
            Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridView = New DevExpress.Web.Bootstrap.BootstrapGridView()
            ASPxGridView1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxGridView1"
            ctrl.AutoGenerateColumns = False
            ctrl.ClientInstanceName = "ASPxGridView1"
            ctrl.KeyFieldName = "id;f1"
            ctrl.DataSourceID = "SqlDataSource1"
            __BuildControl__control5(ctrl.ClientSideEvents)
            __BuildControl__control62(ctrl.ClientSideEvents)
            __BuildControl__control6(ctrl.Settings)
            __BuildControl__control7(ctrl.SettingsText)
            __BuildControl__control8(ctrl.Columns)
            __BuildControl__control33(ctrl.SettingsDetail)
            __BuildControl__control34(ctrl.TotalSummary)
            __BuildControl__control38(ctrl.FormatConditions)
            __BuildControl__control41(ctrl.Toolbars)
            __BuildControl__control63(ctrl.Templates)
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
        Private Function __BuildControl__control69() As System.Web.UI.WebControls.SessionParameter
            Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            ctrl.Name = "comp_id"
            ctrl.SessionField = "comp_id"
            ctrl.DefaultValue = "-1"
            ctrl.Type = System.TypeCode.Int32
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As System.Web.UI.WebControls.Parameter
            Dim ctrl As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            ctrl.Name = "f_date"
            ctrl.DefaultValue = "%"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As System.Web.UI.WebControls.Parameter
            Dim ctrl As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            ctrl.Name = "t_date"
            ctrl.DefaultValue = "%"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As System.Web.UI.WebControls.SessionParameter
            Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            ctrl.DefaultValue = "5"
            ctrl.Name = "round"
            ctrl.SessionField = "round"
            ctrl.Type = System.TypeCode.Int32
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim compIdParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control69()
            __ctrl.Add(compIdParam)
            Dim fromDateParam As System.Web.UI.WebControls.Parameter = __BuildControl__control70()
            __ctrl.Add(fromDateParam)
            Dim toDateParam As System.Web.UI.WebControls.Parameter = __BuildControl__control71()
            __ctrl.Add(toDateParam)
            Dim roundParam As System.Web.UI.WebControls.SessionParameter = __BuildControl__control72()
            __ctrl.Add(roundParam)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource1 = ctrl
            ctrl.ID = "SqlDataSource1"
            ctrl.SelectCommand = "  select _id,id,f1,round(cr_l,@round) cr_l," & vbCrLf & "                round(db_l,@round) db_l,round(cr_f,@round) cr_f," & vbCrLf & "                round(db_f,@round) db_f,f5,f6,f7" & vbCrLf & "                from get_trail_bal(@comp_id,@f_date,@t_date)"
            __BuildControl__control68(ctrl.SelectParameters)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_account_parent() As System.Web.UI.WebControls.SqlDataSource
            Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource_account_parent = ctrl
            ctrl.ID = "SqlDataSource_account_parent"
            ctrl.SelectCommand = "select id,name from account_tree order by id::text"
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_trail_balance_ascx)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(44330, 1112, True))
            Dim compsSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_comps()
            parser.AddParsedSubObject(compsSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            Dim gridExporter As DevExpress.Web.ASPxGridViewExporter = __BuildControlExporter()
            parser.AddParsedSubObject(gridExporter)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "  " & vbCrLf & "            "))
            Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
            Dim balanceSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
            parser.AddParsedSubObject(balanceSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
            Dim accountParentSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_account_parent()
            parser.AddParsedSubObject(accountParentSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "                     </div>" & vbCrLf & "     </div>"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
