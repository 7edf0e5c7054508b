Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports System.Globalization
Imports System.Web
Imports System.Web.Compilation
Imports System.Web.Optimization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
    Public Class usercontrols_move_edit_ascx
        Inherits Global.userControls_move_edit

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/move_edit.ascx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
        End Sub

        Protected Shadows ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As PlaceHolder
            Dim ctrl As PlaceHolder = New PlaceHolder()
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return ctrl
        End Function

        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            __w.Write(HttpUtility.HtmlEncode(CObj(Scripts.Render("~/bundles/js_bill_edit"))))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            ctrl.EnablePageMethods = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapCallbackPanelClientSideEvents)
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
                "           if (s.cp_redirect) {  " & vbCrLf &
                "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
                "        delete (s.cp_redirect);  " & vbCrLf &
                "    }" & vbCrLf &
                "else if(s.cp_add_item)" & vbCrLf &
                "{" & vbCrLf &
                vbCrLf &
                "add_item_screen(s.cp_add_item,s.cp_comp_id);//in bill_edit.js" & vbCrLf &
                "delete (s.cp_add_item);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & StrDup(6, vbTab) & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlh_comp_id() As BootstrapTextBox
            Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
            h_comp_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "h_comp_id"
            ctrl.ClientVisible = False
            ctrl.ClientInstanceName = "h_comp_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlheader_bill() As usercontrols_header_bill_ascx
            Dim ctrl As usercontrols_header_bill_ascx = New usercontrols_header_bill_ascx()
            header_bill = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "header_bill"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapFormLayoutCssClasses)
            __ctrl.Control = "d-flex p-0 m-0 pt-5"
            __ctrl.ItemControl = "p-0 m-0"
            __ctrl.Item = "p-0 m-0"
            __ctrl.ItemCaption = "p-0 m-0"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1_E1() As BootstrapSpinEdit
            Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
            ASPxFormLayout1_E1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxFormLayout1_E1"
            ctrl.Number = 0D
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab)))
            Dim spinEdit As BootstrapSpinEdit = Me.__BuildControlASPxFormLayout1_E1()
            parser.AddParsedSubObject(spinEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(10, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control10()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.FieldName = "id"
            ctrl.Visible = False
            Me.__BuildControl__control9(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As ComboBoxClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(7);//refresh to_branch and update item qty" & vbTab & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlbr_name() As BootstrapComboBox
            Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
            br_name = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "br_name"
            ctrl.ClientInstanceName = "br_name"
            ctrl.DataSourceID = "SqlDataSource_branches"
            ctrl.TextField = "name"
            ctrl.ValueField = "br_id"
            Me.__BuildControl__control18(ctrl.ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.DefaultValue = "0"
            ctrl.Name = "comp_id"
            ctrl.SessionField = "comp_id"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As ParameterCollection)
            Dim compParameter As SessionParameter = Me.__BuildControl__control20()
            __ctrl.Add(compParameter)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_branches() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource_branches = ctrl
            ctrl.ID = "SqlDataSource_branches"
            ctrl.SelectCommand = "select id,name ,id br_id from branches where comp_id=@comp_id and is_active=1"
            Me.__BuildControl__control19(ctrl.SelectParameters)
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim comboBox As BootstrapComboBox = Me.__BuildControlbr_name()
            parser.AddParsedSubObject(comboBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim dataSource As SqlDataSource = Me.__BuildControlSqlDataSource_branches()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control17()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "من الفرع"
            ctrl.ColSpanMd = 4
            ctrl.FieldName = "br_id"
            Me.__BuildControl__control16(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control25(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlto_br_name() As BootstrapComboBox
            Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
            to_br_name = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "to_br_name"
            ctrl.DataSourceID = "SqlDataSource_branches_to"
            ctrl.TextField = "name"
            ctrl.ValueField = "to_br_id"
            Me.__BuildControl__control24(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.DefaultValue = "0"
            ctrl.Name = "comp_id"
            ctrl.SessionField = "comp_id"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As ControlParameter
            Dim ctrl As ControlParameter = New ControlParameter()
            ctrl.ControlID = "br_name"
            ctrl.DefaultValue = "-1"
            ctrl.Name = "br_name"
            ctrl.PropertyName = "Value"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As ParameterCollection)
            Dim compParameter As SessionParameter = Me.__BuildControl__control27()
            __ctrl.Add(compParameter)
            Dim branchParameter As ControlParameter = Me.__BuildControl__control28()
            __ctrl.Add(branchParameter)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_branches_to() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource_branches_to = ctrl
            ctrl.ID = "SqlDataSource_branches_to"
            ctrl.SelectCommand = "select id,name ,id to_br_id from branches where comp_id=@comp_id and is_active=1 " & vbCrLf &
                "and id!=@br_name"
            Me.__BuildControl__control26(ctrl.SelectParameters)
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = True
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlamount() As BootstrapSpinEdit
            Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
            amount = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "amount"
            ctrl.Number = 0D
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            ctrl.ClientInstanceName = "amount"
            ctrl.Visible = False
            Me.__BuildControl__control29(ctrl.SpinButtons)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim comboBox As BootstrapComboBox = Me.__BuildControlto_br_name()
            parser.AddParsedSubObject(comboBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim dataSource As SqlDataSource = Me.__BuildControlSqlDataSource_branches_to()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim spinEdit As BootstrapSpinEdit = Me.__BuildControlamount()
            parser.AddParsedSubObject(spinEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control23()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "إلى الفرع"
            ctrl.FieldName = "to_br_id"
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control22(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As DateEditClientSideEvents)
            __ctrl.DateChanged = "function(s, e) {" & vbCrLf &
                "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
                "  //          }" & vbCrLf &
                vbTab & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control35(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldate_() As BootstrapDateEdit
            Dim ctrl As BootstrapDateEdit = New BootstrapDateEdit()
            date_ = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "date_"
            ctrl.ClientInstanceName = "date_"
            ctrl.EditFormatString = "yyyy-MM-dd"
            ctrl.DisplayFormatString = "yyyy-MM-dd"
            Me.__BuildControl__control33(ctrl.ClientSideEvents)
            Me.__BuildControl__control34(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim dateEdit As BootstrapDateEdit = Me.__BuildControldate_()
            parser.AddParsedSubObject(dateEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control32()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "التاريخ"
            ctrl.FieldName = "date_"
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control31(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As BootstrapEditorValidationSettings)
            Me.__BuildControl__control41(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldoc_ref_no() As BootstrapSpinEdit
            Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
            doc_ref_no = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "doc_ref_no"
            ctrl.ClientInstanceName = "doc_ref_no"
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            Me.__BuildControl__control39(ctrl.SpinButtons)
            Me.__BuildControl__control40(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim spinEdit As BootstrapSpinEdit = Me.__BuildControldoc_ref_no()
            parser.AddParsedSubObject(spinEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control38()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "رقم الفاتورة"
            ctrl.FieldName = "p_ref_no"
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control37(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlremarks() As BootstrapTextBox
            Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
            remarks = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "remarks"
            ctrl.ClientInstanceName = "remarks"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim textBox As BootstrapTextBox = Me.__BuildControlremarks()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control44()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "ملاحظات"
            ctrl.FieldName = "remarks"
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Right
            ctrl.ColSpanMd = 8
            Me.__BuildControl__control43(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltr_id() As BootstrapTextBox
            Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
            tr_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tr_id"
            ctrl.ClientVisible = False
            ctrl.ClientInstanceName = "tr_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(15, vbTab)))
            Dim textBox As BootstrapTextBox = Me.__BuildControltr_id()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(14, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control46(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control47()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = ""
            ctrl.FieldName = "p_id"
            ctrl.ColSpanMd = 2
            Me.__BuildControl__control46(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlh_item_id() As ASPxHiddenField
            Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
            h_item_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "h_item_id"
            ctrl.ClientInstanceName = "h_item_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_tax() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource_tax = ctrl
            ctrl.ID = "SqlDataSource_tax"
            ctrl.SelectCommand = "select id,name,id tax_id from tax order by id"
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal __ctrl As BootstrapGridViewClientSideEvents)
            __ctrl.Init = "OnInit"
            __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
            __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
            __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
            __ctrl.FocusedCellChanging = "FocusedCellChanging"
            __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
            __ctrl.FocusedRowChanged = "onFocusedRowChanged"
            __ctrl.RowClick = "onRowClick"
            __ctrl.EndCallback = "EndCallback_gv"
            __ctrl.CustomButtonClick = "function(s, e) {  " & vbCrLf &
                "            //alert(e.buttonID);" & vbCrLf &
                "        if(e.buttonID == 'item_help'){  " & vbCrLf &
                "          //  alert('get_qty_price');" & vbCrLf &
                "            index = e.visibleIndex;" & vbCrLf &
                "                              get_qty_price();" & vbCrLf &
                "                         }  " & vbCrLf &
                "    }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal __ctrl As BootstrapGridViewEditingSettings)
            __ctrl.Mode = GridViewEditingMode.Batch
            __ctrl.NewItemRowPosition = GridViewNewItemRowPosition.Bottom
            __ctrl.BatchEditSettings.ShowConfirmOnLosingChanges = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As BootstrapGridViewSettings)
            __ctrl.ShowFooter = True
            __ctrl.ShowStatusBar = GridViewStatusBarMode.Hidden
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal __ctrl As BootstrapGridViewPagerSettings)
            __ctrl.Mode = GridViewPagerMode.ShowPager
            __ctrl.PageSize = 5
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
            __ctrl.ConfirmDelete = True
            __ctrl.AllowFocusedRow = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control56(ByVal __ctrl As BootstrapGridViewDataSecuritySettings)
            __ctrl.AllowInsert = True
            __ctrl.AllowDelete = True
            __ctrl.AllowEdit = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(ByVal __ctrl As ButtonClientSideEvents)
            __ctrl.Click = "function(s,e) { " & vbCrLf &
                "                                                    " & vbCrLf &
                "    new_row();" & vbCrLf &
                "                                                    " & vbCrLf &
                "                                                    }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As BootstrapButton
            Dim ctrl As BootstrapButton = New BootstrapButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "btnAdd"
            ctrl.Text = ""
            ctrl.ClientInstanceName = "btnAdd"
            ctrl.AutoPostBack = False
            ctrl.CssClasses.Icon = "fa fa-plus"
            ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Secondary
            Me.__BuildControl__control61(ctrl.ClientSideEvents)
            RemoveHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
            AddHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(21, vbTab)))
            Dim button As BootstrapButton = Me.__BuildControl__control60()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(20, vbTab)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlitem_help() As BootstrapGridViewCommandColumnCustomButton
            Dim ctrl As BootstrapGridViewCommandColumnCustomButton = New BootstrapGridViewCommandColumnCustomButton()
            item_help = ctrl
            ctrl.ID = "item_help"
            ctrl.Text = " "
            ctrl.IconCssClass = "fa fa-question"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control62(ByVal __ctrl As BootstrapGridViewCommandColumnCustomButtonCollection)
            Dim helpButton As BootstrapGridViewCommandColumnCustomButton = Me.__BuildControlitem_help()
            __ctrl.Add(New BootstrapGridViewCommandColumnCustomButton() {helpButton})
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As BootstrapGridViewCommandColumn
            Dim ctrl As BootstrapGridViewCommandColumn = New BootstrapGridViewCommandColumn()
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control59))
            ctrl.VisibleIndex = 0
            ctrl.ShowNewButtonInHeader = False
            ctrl.CssClasses.Cell = "myClass"
            Me.__BuildControl__control62(ctrl.CustomButtons)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As BootstrapGridViewTextColumn
            Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
            ctrl.FieldName = "id"
            ctrl.ReadOnly = True
            ctrl.VisibleIndex = 1
            ctrl.Visible = False
            Me.__BuildControl__control64(ctrl.SettingsEditForm)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control67(ByVal __ctrl As TextBoxClientSideEvents)
            __ctrl.LostFocus = "OnLostFocus"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control66(ByVal __ctrl As BootstrapTextBoxProperties)
            __ctrl.ClientInstanceName = "remark"
            Me.__BuildControl__control67(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As BootstrapGridViewTextColumn
            Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
            ctrl.Caption = "ملاحظات"
            ctrl.FieldName = "remark"
            ctrl.VisibleIndex = 7
            Me.__BuildControl__control66(ctrl.PropertiesTextEdit)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control71(ByVal __ctrl As ButtonClientSideEvents)
            __ctrl.Click = "function(s,e) { " & vbCrLf &
                "                                                    " & vbCrLf &
                StrDup(16, vbTab) & "refresh_gv();" & vbCrLf &
                "                                                    " & vbCrLf &
                "                                                    }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As BootstrapButton
            Dim ctrl As BootstrapButton = New BootstrapButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "btnRefresh"
            ctrl.Text = ""
            ctrl.ClientInstanceName = "btnRefresh"
            ctrl.AutoPostBack = False
            ctrl.CssClasses.Icon = "fa fa-refresh"
            ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Secondary
            Me.__BuildControl__control71(ctrl.ClientSideEvents)
            RemoveHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
            AddHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(21, vbTab)))
            Dim button As BootstrapButton = Me.__BuildControl__control70()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(20, vbTab)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(ByVal __ctrl As TextBoxClientSideEvents)
            __ctrl.LostFocus = "OnLost"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As BootstrapTextBoxProperties)
            __ctrl.ClientInstanceName = "barcode"
            Me.__BuildControl__control73(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As BootstrapGridViewTextColumn
            Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control69))
            ctrl.Caption = "الباركود"
            ctrl.VisibleIndex = 1
            ctrl.FieldName = "barcode"
            Me.__BuildControl__control72(ctrl.PropertiesTextEdit)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & StrDup(4, vbTab) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf &
                "              <div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
                "                <h6 class=""m-0"">")
            ctrl.SetStaticString(1, " </h6>" & vbCrLf &
                "            </div> " & vbCrLf &
                "        </div>" & vbCrLf & StrDup(17, vbTab))
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control77
            Return ctrl
        End Function

        Public Sub __DataBind__control77(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As ListEditItemTemplateContainer = CType(target.BindingContainer, ListEditItemTemplateContainer)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(MyBase.Eval("name"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control77()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control78(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control79(ByVal __ctrl As ComboBoxClientSideEvents)
            __ctrl.SelectedIndexChanged = "item_choose"
            __ctrl.KeyUp = "function(s, e) {" & vbCrLf &
                "        if (e.htmlEvent.keyCode != 13) return;" & vbCrLf &
                "        if (s.GetValue()==null) return;" & vbCrLf &
                "       // alert('up');" & vbCrLf &
                "         if(s.GetSelectedIndex()==0) {" & vbCrLf &
                "       // alert('first_up');" & vbCrLf &
                "          CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
                "        " & vbCrLf &
                "        }" & vbCrLf &
                "        //OnLostFocus_item2();" & vbCrLf &
                "        return;" & vbCrLf &
                "                            }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control75(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control76))
            __ctrl.DropDownStyle = DropDownStyle.DropDownList
            __ctrl.DataSourceID = "SqlDataSource_items"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "item_id"
            __ctrl.ClientInstanceName = "item_id"
            __ctrl.IncrementalFilteringDelay = 0
            __ctrl.EnableCallbackMode = True
            Me.__BuildControl__control78(__ctrl.ValidationSettings)
            Me.__BuildControl__control79(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As BootstrapGridViewComboBoxColumn
            Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
            ctrl.FieldName = "item_id"
            ctrl.Caption = "إسم الصنف"
            ctrl.VisibleIndex = 2
            Me.__BuildControl__control75(ctrl.PropertiesComboBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As BootstrapGridViewCommandColumn
            Dim ctrl As BootstrapGridViewCommandColumn = New BootstrapGridViewCommandColumn()
            ctrl.ShowDeleteButton = True
            ctrl.VisibleIndex = 8
            ctrl.Name = "command"
            ctrl.ButtonRenderMode = GridCommandButtonRenderMode.Image
            ctrl.CssClasses.Cell = "myClass"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control83(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control84(ByVal __ctrl As ComboBoxClientSideEvents)
            __ctrl.LostFocus = "function(s, e) {unit_focus=true; update_qty_price(); }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control82(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.TextField = "name"
            __ctrl.ValueField = "unit_id"
            __ctrl.DataSourceID = "SqlDataSource_units"
            __ctrl.ClientInstanceName = "unit_id"
            Me.__BuildControl__control83(__ctrl.ValidationSettings)
            Me.__BuildControl__control84(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As BootstrapGridViewComboBoxColumn
            Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
            ctrl.Caption = "الوحدة"
            ctrl.VisibleIndex = 3
            ctrl.FieldName = "unit_id"
            Me.__BuildControl__control82(ctrl.PropertiesComboBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control87(ByVal __ctrl As ComboBoxClientSideEvents)
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
                "                    //alert(br_name.GetValue());" & vbCrLf &
                "                         //no need ..it will be called many times" & vbCrLf &
                "                   // end_date_focus=true; update_qty_price();" & vbCrLf &
                "                     }"
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "        if(s.GetSelectedIndex()!=-1) {" & vbCrLf &
                "                     end_date_focus=true; update_qty_price();" & vbCrLf &
                "        }" & vbCrLf &
                "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control86(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.DataSourceID = "SqlDataSource_end_date"
            __ctrl.TextField = "item_date"
            __ctrl.ValueField = "item_date"
            __ctrl.ClientInstanceName = "item_date"
            Me.__BuildControl__control87(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As BootstrapGridViewComboBoxColumn
            Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
            ctrl.Caption = "تاريخ الإنتهاء"
            ctrl.Visible = False
            ctrl.VisibleIndex = 4
            ctrl.FieldName = "item_date"
            Me.__BuildControl__control86(ctrl.PropertiesComboBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control90() As ASPxLabel
            Dim ctrl As ASPxLabel = New ASPxLabel()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "labelSum"
            ctrl.ClientInstanceName = "labelSum"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control90
            Return ctrl
        End Function

        Public Sub __DataBinding__control90(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ASPxLabel = CType(sender, ASPxLabel)
            Dim Container As GridViewFooterCellTemplateContainer = CType(target.BindingContainer, GridViewFooterCellTemplateContainer)
            target.Text = Convert.ToString(CObj(MyBase.GetTotalSummaryValue1()), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control89(ByVal __ctrl As Control)
            Dim label As ASPxLabel = Me.__BuildControl__control90()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(label)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control89))
        End Sub

        Private Sub __Render__control89(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            __w.Write(vbCrLf & StrDup(21, vbTab))
            __w.Write(Global.Resources.Resource.total)
            __w.Write(vbCrLf & StrDup(21, vbTab))
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & StrDup(20, vbTab))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control91(ByVal __ctrl As BootstrapSpinEditProperties)
            __ctrl.DisplayFormatString = "g"
            __ctrl.ClientInstanceName = "qty"
            Me.__BuildControl__control92(__ctrl.ValidationSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As BootstrapGridViewSpinEditColumn
            Dim ctrl As BootstrapGridViewSpinEditColumn = New BootstrapGridViewSpinEditColumn()
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control89))
            ctrl.Caption = "الكمية"
            ctrl.FieldName = "qty"
            ctrl.VisibleIndex = 4
            Me.__BuildControl__control91(ctrl.PropertiesSpinEdit)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As BootstrapGridViewColumnCollection)
            Dim commandColumn As BootstrapGridViewCommandColumn = Me.__BuildControl__control58()
            __ctrl.Add(commandColumn)
            Dim idColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control63()
            __ctrl.Add(idColumn)
            Dim remarkColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control65()
            __ctrl.Add(remarkColumn)
            Dim barcodeColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control68()
            __ctrl.Add(barcodeColumn)
            Dim itemColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control74()
            __ctrl.Add(itemColumn)
            Dim deleteColumn As BootstrapGridViewCommandColumn = Me.__BuildControl__control80()
            __ctrl.Add(deleteColumn)
            Dim unitColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control81()
            __ctrl.Add(unitColumn)
            Dim dateColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control85()
            __ctrl.Add(dateColumn)
            Dim qtyColumn As BootstrapGridViewSpinEditColumn = Me.__BuildControl__control88()
            __ctrl.Add(qtyColumn)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As ASPxSummaryItem
            Dim ctrl As ASPxSummaryItem = New ASPxSummaryItem()
            ctrl.FieldName = "qty"
            ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ctrl.Tag = "C1_Sum"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control93(ByVal __ctrl As ASPxSummaryItemCollection)
            Dim summaryItem As ASPxSummaryItem = Me.__BuildControl__control94()
            __ctrl.Add(summaryItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As BootstrapGridView
            Dim ctrl As BootstrapGridView = New BootstrapGridView()
            ASPxGridView1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxGridView1"
            ctrl.AutoGenerateColumns = False
            ctrl.ClientInstanceName = "ASPxGridView1"
            ctrl.EnableRowsCache = False
            ctrl.DataSourceID = "SqlDataSource_gv"
            ctrl.KeyFieldName = "id"
            ctrl.SettingsText.Title = "أصناف الفاتورة"
            ctrl.Settings.ShowTitlePanel = True
            ctrl.CssClasses.PanelBodyTop = "p-0 m-0"
            Me.__BuildControl__control51(ctrl.ClientSideEvents)
            Me.__BuildControl__control52(ctrl.SettingsEditing)
            Me.__BuildControl__control53(ctrl.Settings)
            Me.__BuildControl__control54(ctrl.SettingsPager)
            Me.__BuildControl__control55(ctrl.SettingsBehavior)
            Me.__BuildControl__control56(ctrl.SettingsDataSecurity)
            Me.__BuildControl__control57(ctrl.Columns)
            Me.__BuildControl__control93(ctrl.TotalSummary)
            RemoveHandler ctrl.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
            AddHandler ctrl.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
            RemoveHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            AddHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            RemoveHandler ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
            AddHandler ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
            RemoveHandler ctrl.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
            AddHandler ctrl.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
            RemoveHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
            AddHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
            RemoveHandler ctrl.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
            AddHandler ctrl.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
            RemoveHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
            AddHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
            RemoveHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            AddHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            RemoveHandler ctrl.CustomButtonInitialize, AddressOf MyBase.ASPxGridView1_CustomButtonInitialize
            AddHandler ctrl.CustomButtonInitialize, AddressOf MyBase.ASPxGridView1_CustomButtonInitialize
            RemoveHandler ctrl.DataBound, AddressOf MyBase.ASPxGridView1_DataBound
            AddHandler ctrl.DataBound, AddressOf MyBase.ASPxGridView1_DataBound
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "comp_id"
            ctrl.DefaultValue = "0"
            ctrl.SessionField = "comp_id"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control95(ByVal __ctrl As ParameterCollection)
            Dim compParameter As SessionParameter = Me.__BuildControl__control96()
            __ctrl.Add(compParameter)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_accounts() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource_accounts = ctrl
            ctrl.ID = "SqlDataSource_accounts"
            ctrl.SelectCommand = "select id,name,id cus_name,acc_no" & vbCrLf &
                "from customers " & vbCrLf &
                "where comp_id=@comp_id"
            Me.__BuildControl__control95(ctrl.SelectParameters)
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
            Dim hiddenField As ASPxHiddenField = Me.__BuildControlh_item_id()
            parser.AddParsedSubObject(hiddenField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
            Dim taxSource As SqlDataSource = Me.__BuildControlSqlDataSource_tax()
            parser.AddParsedSubObject(taxSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
            Dim grid As BootstrapGridView = Me.__BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(17, vbTab)))
            Dim accountsSource As SqlDataSource = Me.__BuildControlSqlDataSource_accounts()
            parser.AddParsedSubObject(accountsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(16, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control50()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.ColSpanMd = 12
            ctrl.Caption = ""
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            Me.__BuildControl__control49(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim fromBranchItem As BootstrapLayoutItem = Me.__BuildControl__control15()
            __ctrl.Add(fromBranchItem)
            Dim toBranchItem As BootstrapLayoutItem = Me.__BuildControl__control21()
            __ctrl.Add(toBranchItem)
            Dim dateItem As BootstrapLayoutItem = Me.__BuildControl__control30()
            __ctrl.Add(dateItem)
            Dim refNoItem As BootstrapLayoutItem = Me.__BuildControl__control36()
            __ctrl.Add(refNoItem)
            Dim remarksItem As BootstrapLayoutItem = Me.__BuildControl__control42()
            __ctrl.Add(remarksItem)
            Dim idItem As BootstrapLayoutItem = Me.__BuildControl__control45()
            __ctrl.Add(idItem)
            Dim gridItem As BootstrapLayoutItem = Me.__BuildControl__control48()
            __ctrl.Add(gridItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As BootstrapLayoutGroup
            Dim ctrl As BootstrapLayoutGroup = New BootstrapLayoutGroup()
            ctrl.Caption = "تفاصيل القيد"
            ctrl.ColSpanMd = 12
            ctrl.Decoration = BootstrapLayoutGroupDecoration.None
            Me.__BuildControl__control14(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim detailsGroup As BootstrapLayoutGroup = Me.__BuildControl__control13()
            __ctrl.Add(detailsGroup)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As BootstrapLayoutGroup
            Dim ctrl As BootstrapLayoutGroup = New BootstrapLayoutGroup()
            ctrl.Caption = "تحويل مخزني"
            ctrl.ColSpanMd = 12
            ctrl.Name = "form_title"
            ctrl.CssClasses.Group = "p-0 m-0"
            ctrl.CssClasses.GroupContainer = "p-0 m-0"
            ctrl.CssClasses.GroupHeader = "p-0 m-0"
            ctrl.CssClasses.GroupContent = "p-0 m-0"
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
            ctrl.Decoration = BootstrapLayoutGroupDecoration.None
            Me.__BuildControl__control12(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim idItem As BootstrapLayoutItem = Me.__BuildControl__control8()
            __ctrl.Add(idItem)
            Dim titleGroup As BootstrapLayoutGroup = Me.__BuildControl__control11()
            __ctrl.Add(titleGroup)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control97(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control98(ByVal __ctrl As BootstrapLayoutGroupItemSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Right
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1() As BootstrapFormLayout
            Dim ctrl As BootstrapFormLayout = New BootstrapFormLayout()
            ASPxFormLayout1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxFormLayout1"
            ctrl.ShowItemCaptionColon = False
            ctrl.ClientInstanceName = "ASPxFormLayout1"
            ctrl.DataSourceID = "SqlDataSource1"
            Me.__BuildControl__control6(ctrl.CssClasses)
            Me.__BuildControl__control7(ctrl.Items)
            Me.__BuildControl__control97(ctrl.SettingsItemCaptions)
            Me.__BuildControl__control98(ctrl.SettingsItems)
            RemoveHandler ctrl.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
            AddHandler ctrl.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_cash_account() As usercontrols_add_cash_account_ascx
            Dim ctrl As usercontrols_add_cash_account_ascx = New usercontrols_add_cash_account_ascx()
            add_cash_account = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_cash_account"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_account() As usercontrols_add_account_ascx
            Dim ctrl As usercontrols_add_account_ascx = New usercontrols_add_account_ascx()
            add_account = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_account"
            RemoveHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
            AddHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_item() As usercontrols_add_item_ascx
            Dim ctrl As usercontrols_add_item_ascx = New usercontrols_add_item_ascx()
            add_item = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_item"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim compIdBox As BootstrapTextBox = Me.__BuildControlh_comp_id()
            parser.AddParsedSubObject(compIdBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(6, vbTab) & "<div class=""row fixed-top m-0 p-0 card"">" & vbCrLf &
                StrDup(7, vbTab) & "<div class=""col-12"">" & vbCrLf &
                StrDup(7, vbTab)))
            Dim headerBill As usercontrols_header_bill_ascx = Me.__BuildControlheader_bill()
            parser.AddParsedSubObject(headerBill)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(9, vbTab) & "</div>" & vbCrLf &
                vbCrLf &
                StrDup(7, vbTab) & "</div>" & vbCrLf &
                StrDup(6, vbTab) & vbCrLf &
                StrDup(6, vbTab)))
            Dim formLayout As BootstrapFormLayout = Me.__BuildControlASPxFormLayout1()
            parser.AddParsedSubObject(formLayout)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim addCashAccount As usercontrols_add_cash_account_ascx = Me.__BuildControladd_cash_account()
            parser.AddParsedSubObject(addCashAccount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim addAccount As usercontrols_add_account_ascx = Me.__BuildControladd_account()
            parser.AddParsedSubObject(addAccount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim addItem As usercontrols_add_item_ascx = Me.__BuildControladd_item()
            parser.AddParsedSubObject(addItem)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(5, vbTab)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control5()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
            Dim ctrl As BootstrapCallbackPanel = New BootstrapCallbackPanel()
            ASPxCallbackPanel1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxCallbackPanel1"
            ctrl.ClientInstanceName = "ASPxCallbackPanel1"
            Me.__BuildControl__control3(ctrl.ClientSideEvents)
            Me.__BuildControl__control4(ctrl.ContentCollection)
            RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
            AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf() As ASPxHiddenField
            Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
            hf = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf"
            ctrl.ClientInstanceName = "hf"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_opt() As ASPxHiddenField
            Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
            hf_opt = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_opt"
            ctrl.ClientInstanceName = "hf_opt"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_tr_type() As ASPxHiddenField
            Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
            hf_tr_type = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_tr_type"
            ctrl.ClientInstanceName = "hf_tr_type"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_end_date() As ASPxHiddenField
            Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
            hf_end_date = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_end_date"
            ctrl.ClientInstanceName = "hf_end_date"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "user_id"
            ctrl.SessionField = "user_id"
            ctrl.DefaultValue = "0"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "session_id"
            ctrl.SessionField = "session_id"
            ctrl.DefaultValue = "-1"
            ctrl.DbType = DbType.String
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "round_"
            ctrl.SessionField = "round_"
            ctrl.DefaultValue = "5"
            ctrl.Type = TypeCode.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control99(ByVal __ctrl As ParameterCollection)
            Dim userParameter As SessionParameter = Me.__BuildControl__control100()
            __ctrl.Add(userParameter)
            Dim sessionParameter As SessionParameter = Me.__BuildControl__control101()
            __ctrl.Add(sessionParameter)
            Dim roundParameter As SessionParameter = Me.__BuildControl__control102()
            __ctrl.Add(roundParameter)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_gv() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource_gv = ctrl
            ctrl.ID = "SqlDataSource_gv"
            ctrl.SelectCommand = "select a.no_ id,a.item_id,round(a.qty,@round_) qty" & vbCrLf &
                StrDup(4, vbTab) & ",round(a.price,@round_) price," & vbCrLf &
                "round(a.price*a.u_val,@round_) item_price," & vbCrLf &
                "round(a.qty*a.price*a.u_val,@round_) item_total," & vbCrLf &
                "(select name from units where id=a.unit_id) unit_id," & vbCrLf &
                "        (select barcode from items where id=a.item_id) barcode," & vbCrLf &
                "        a.u_val,a.tax_id,(select tax_type_id from tax where id=a.tax_id)*a.t_val t_val,a.remark," & vbCrLf &
                "        a.discount_id,round(a.d_val,@round_) d_val," & vbCrLf &
                "c.id curr_name,c.name curr,a.e_date,COALESCE(a.e_date::text,'') item_date" & vbCrLf &
                "from items_temp a,currency c" & vbCrLf &
                "where  a.curr_id=c.id" & vbCrLf &
                "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
                " order by a.no_ "
            Me.__BuildControl__control99(ctrl.SelectParameters)
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.DefaultValue = "0"
            ctrl.Name = "comp_id"
            ctrl.SessionField = "comp_id"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control103(ByVal __ctrl As ParameterCollection)
            Dim compParameter As SessionParameter = Me.__BuildControl__control104()
            __ctrl.Add(compParameter)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_items() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource_items = ctrl
            ctrl.ID = "SqlDataSource_items"
            ctrl.SelectCommand = "select id,name,id item_id,COALESCE(barcode,'') barcode from items where comp_id=@comp_id and is_active=1 order by name"
            Me.__BuildControl__control103(ctrl.SelectParameters)
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As Parameter
            Dim ctrl As Parameter = New Parameter()
            ctrl.DefaultValue = "0"
            ctrl.Name = "item_id"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control105(ByVal __ctrl As ParameterCollection)
            Dim itemParameter As Parameter = Me.__BuildControl__control106()
            __ctrl.Add(itemParameter)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_units() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource_units = ctrl
            ctrl.ID = "SqlDataSource_units"
            ctrl.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf &
                "        where a.unit_id=b.id and  a.item_id=@item_id"
            Me.__BuildControl__control105(ctrl.SelectParameters)
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "comp_id"
            ctrl.SessionField = "comp_id"
            ctrl.DefaultValue = "0"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "move_tr_id"
            ctrl.SessionField = "move_tr_id"
            ctrl.DefaultValue = "-1"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As Parameter
            Dim ctrl As Parameter = New Parameter()
            ctrl.Name = "tr_type"
            ctrl.DefaultValue = "-1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control107(ByVal __ctrl As ParameterCollection)
            Dim compParameter As SessionParameter = Me.__BuildControl__control108()
            __ctrl.Add(compParameter)
            Dim moveParameter As SessionParameter = Me.__BuildControl__control109()
            __ctrl.Add(moveParameter)
            Dim typeParameter As Parameter = Me.__BuildControl__control110()
            __ctrl.Add(typeParameter)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource1 = ctrl
            ctrl.ID = "SqlDataSource1"
            ctrl.SelectCommand = "select a.id id,a.date_,a.due_date,a.amount,a.d_amount,a.tax_amount,a.remarks,a.cash_id," & vbCrLf &
                "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
                "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf &
                "        a.br_id,a.to_br_id to_br_id,a.cus_id,a.cus_id cus_name,a.discount_id,a.adj_id" & vbCrLf &
                "from bills a,currency c,companies d " & vbCrLf &
                "where   a.comp_id=d.id" & vbCrLf &
                "and a.curr_id=c.id" & vbCrLf &
                "and d.id=@comp_id and a.id=@move_tr_id and substring(a.tr_type::text,1,2)=@tr_type"
            Me.__BuildControl__control107(ctrl.SelectParameters)
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "bill_tr_id"
            ctrl.SessionField = "bill_tr_id"
            ctrl.DefaultValue = "-1"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As Parameter
            Dim ctrl As Parameter = New Parameter()
            ctrl.DefaultValue = "0"
            ctrl.Name = "item_no"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "br_id"
            ctrl.SessionField = "br_id"
            ctrl.DefaultValue = "0"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As Parameter
            Dim ctrl As Parameter = New Parameter()
            ctrl.Name = "tr_type"
            ctrl.DefaultValue = "1"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "user_id"
            ctrl.SessionField = "user_id"
            ctrl.DefaultValue = "0"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As SessionParameter
            Dim ctrl As SessionParameter = New SessionParameter()
            ctrl.Name = "session_id"
            ctrl.SessionField = "session_id"
            ctrl.DefaultValue = "-1"
            ctrl.DbType = DbType.String
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As Parameter
            Dim ctrl As Parameter = New Parameter()
            ctrl.DefaultValue = "0"
            ctrl.Name = "item_id"
            ctrl.DbType = DbType.Int32
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control111(ByVal __ctrl As ParameterCollection)
            Dim billParameter As SessionParameter = Me.__BuildControl__control112()
            __ctrl.Add(billParameter)
            Dim itemNoParameter As Parameter = Me.__BuildControl__control113()
            __ctrl.Add(itemNoParameter)
            Dim branchParameter As SessionParameter = Me.__BuildControl__control114()
            __ctrl.Add(branchParameter)
            Dim typeParameter As Parameter = Me.__BuildControl__control115()
            __ctrl.Add(typeParameter)
            Dim userParameter As SessionParameter = Me.__BuildControl__control116()
            __ctrl.Add(userParameter)
            Dim sessionParameter As SessionParameter = Me.__BuildControl__control117()
            __ctrl.Add(sessionParameter)
            Dim itemParameter As Parameter = Me.__BuildControl__control118()
            __ctrl.Add(itemParameter)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_end_date() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            SqlDataSource_end_date = ctrl
            ctrl.ID = "SqlDataSource_end_date"
            ctrl.SelectCommand = "select br_id,item_name,item_qty,COALESCE(item_date::text,'') item_date " & vbCrLf &
                "          from get_item_qty_e_date(@bill_tr_id,@item_no,@br_id,@tr_type,false,false,@user_id,@session_id) where item_name=@item_id "
            Me.__BuildControl__control111(ctrl.SelectParameters)
            ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_move_edit_ascx)
            Dim scriptsHolder As PlaceHolder = Me.__BuildControl__control2()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(scriptsHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf &
                vbCrLf &
                vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf &
                vbTab & vbTab & "id=""container"">" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & "<div class=""col w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf &
                vbTab & vbTab & vbTab))
            Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
            Dim callbackPanel As BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel1()
            parser.AddParsedSubObject(callbackPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
            Dim hfControl As ASPxHiddenField = Me.__BuildControlhf()
            parser.AddParsedSubObject(hfControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
            Dim hfOpt As ASPxHiddenField = Me.__BuildControlhf_opt()
            parser.AddParsedSubObject(hfOpt)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
            Dim hfTrType As ASPxHiddenField = Me.__BuildControlhf_tr_type()
            parser.AddParsedSubObject(hfTrType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
            Dim hfEndDate As ASPxHiddenField = Me.__BuildControlhf_end_date()
            parser.AddParsedSubObject(hfEndDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
            Dim gvSource As SqlDataSource = Me.__BuildControlSqlDataSource_gv()
            parser.AddParsedSubObject(gvSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
            Dim itemsSource As SqlDataSource = Me.__BuildControlSqlDataSource_items()
            parser.AddParsedSubObject(itemsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
            Dim unitsSource As SqlDataSource = Me.__BuildControlSqlDataSource_units()
            parser.AddParsedSubObject(unitsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
            Dim billSource As SqlDataSource = Me.__BuildControlSqlDataSource1()
            parser.AddParsedSubObject(billSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
            Dim endDateSource As SqlDataSource = Me.__BuildControlSqlDataSource_end_date()
            parser.AddParsedSubObject(endDateSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbCrLf &
                vbCrLf &
                vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & "</div>" & vbCrLf &
                "</div>" & vbCrLf &
                vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
