Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Public Class usercontrols_inv_edit_ascx
    Inherits Global.userControls_inv_edit

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/inv_edit.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
        Dim ctrl As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
        ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control2))
        Return ctrl
    End Function

    Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        __w.Write(System.Web.HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render("~/bundles/js_bill_edit")))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
        Dim ctrl As System.Web.UI.ScriptManager = New System.Web.UI.ScriptManager()
        Me.ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ctrl.EnablePageMethods = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
            "                       if (s.cp_redirect) {  " & vbCrLf &
            "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
            "        delete (s.cp_redirect);  " & vbCrLf &
            "    }" & vbCrLf &
            "   else if(s.cp_add_item)" & vbCrLf &
            "{" & vbCrLf &
            vbCrLf &
            "add_item_screen(s.cp_add_item,s.cp_comp_id);//in bill_edit.js" & vbCrLf &
            "delete (s.cp_add_item);" & vbTab & vbCrLf &
            "delete (s.cp_comp_id);" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
            "}" & vbCrLf &
            vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlh_comp_id() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
        Me.h_comp_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "h_comp_id"
        ctrl.ClientVisible = False
        ctrl.ClientInstanceName = "h_comp_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlheader_bill() As usercontrols_header_bill_ascx
        Dim ctrl As usercontrols_header_bill_ascx = New usercontrols_header_bill_ascx()
        Me.header_bill = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "header_bill"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapFormLayoutCssClasses)
        __ctrl.Control = "d-flex p-0 m-0 py-5"
        __ctrl.ItemControl = "p-0 m-0"
        __ctrl.Item = "p-0 m-0"
        __ctrl.ItemCaption = "p-0 m-0"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxFormLayout1_E1() As DevExpress.Web.ASPxSpinEdit
        Dim ctrl As DevExpress.Web.ASPxSpinEdit = New DevExpress.Web.ASPxSpinEdit()
        Me.ASPxFormLayout1_E1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1_E1"
        ctrl.Number = New Decimal(New Integer() {0, 0, 0, 0})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        Dim spinEdit As DevExpress.Web.ASPxSpinEdit = Me.__BuildControlASPxFormLayout1_E1()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control10()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        ctrl.FieldName = "id"
        ctrl.Visible = False
        Me.__BuildControl__control9(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(7);//refresh update item qty" & vbTab & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbr_name() As DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapComboBox = New DevExpress.Web.Bootstrap.BootstrapComboBox()
        Me.br_name = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "br_name"
        ctrl.ClientInstanceName = "br_name"
        ctrl.DataSourceID = "SqlDataSource_branches"
        ctrl.TextField = "name"
        ctrl.ValueField = "br_id"
        Me.__BuildControl__control18(CType(ctrl, DevExpress.Web.ASPxComboBox).ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control20()
        __ctrl.Add(parameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_branches() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_branches = ctrl
        ctrl.ID = "SqlDataSource_branches"
        ctrl.SelectCommand = "select id,name ,id br_id from branches where comp_id=@comp_id and is_active=1"
        Me.__BuildControl__control19(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Dim comboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlbr_name()
        parser.AddParsedSubObject(comboBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_branches()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control17()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        ctrl.Caption = "الفرع"
        ctrl.ColSpanMd = 4
        ctrl.FieldName = "br_id"
        Me.__BuildControl__control16(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.DateEditClientSideEvents)
        __ctrl.DateChanged = "function(s, e) {" & vbCrLf &
            "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
            "  //          }" & vbCrLf &
            vbTab & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        Me.__BuildControl__control26(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldate_() As DevExpress.Web.Bootstrap.BootstrapDateEdit
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapDateEdit = New DevExpress.Web.Bootstrap.BootstrapDateEdit()
        Me.date_ = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "date_"
        ctrl.ClientInstanceName = "date_"
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        Me.__BuildControl__control24(CType(ctrl, DevExpress.Web.ASPxDateEdit).ClientSideEvents)
        Me.__BuildControl__control25(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Dim dateEdit As DevExpress.Web.Bootstrap.BootstrapDateEdit = Me.__BuildControldate_()
        parser.AddParsedSubObject(dateEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control23()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        ctrl.Caption = "التاريخ"
        ctrl.FieldName = "date_"
        ctrl.ColSpanMd = 4
        Me.__BuildControl__control22(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinButtons)
        __ctrl.ShowIncrementButtons = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        Me.__BuildControl__control32(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldoc_ref_no() As DevExpress.Web.Bootstrap.BootstrapSpinEdit
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEdit = New DevExpress.Web.Bootstrap.BootstrapSpinEdit()
        Me.doc_ref_no = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "doc_ref_no"
        ctrl.ClientInstanceName = "doc_ref_no"
        Me.__BuildControl__control30(ctrl.SpinButtons)
        Me.__BuildControl__control31(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Dim spinEdit As DevExpress.Web.Bootstrap.BootstrapSpinEdit = Me.__BuildControldoc_ref_no()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control29()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        ctrl.Caption = "رقم الجرد"
        ctrl.FieldName = "p_ref_no"
        ctrl.ColSpanMd = 3
        Me.__BuildControl__control28(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlremarks() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
        Me.remarks = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "remarks"
        ctrl.ClientInstanceName = "remarks"
        ctrl.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                          "))
        Dim textBox As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlremarks()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control35()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        ctrl.Caption = "البيان"
        ctrl.FieldName = "remarks"
        ctrl.ColSpanMd = 8
        ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
        Me.__BuildControl__control34(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltr_id() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
        Me.tr_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tr_id"
        ctrl.ClientVisible = False
        ctrl.ClientInstanceName = "tr_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                      " & vbCrLf & "                                        "))
        Dim textBox As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControltr_id()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                         " & vbCrLf & "                                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control38()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        ctrl.Caption = ""
        ctrl.FieldName = "p_id"
        ctrl.ColSpanMd = 1
        Me.__BuildControl__control37(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlh_item_id() As DevExpress.Web.ASPxHiddenField
        Dim ctrl As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
        Me.h_item_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "h_item_id"
        ctrl.ClientInstanceName = "h_item_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_tax() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_tax = ctrl
        ctrl.ID = "SqlDataSource_tax"
        ctrl.SelectCommand = "select id,name,id tax_id from tax order by id"
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.Init = "OnInit"
        __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
        __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
        __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
        __ctrl.FocusedCellChanging = "FocusedCellChanging"
        __ctrl.FocusedRowChanged = "onFocusedRowChanged"
        __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewEditingSettings)
        __ctrl.Mode = DevExpress.Web.GridViewEditingMode.Batch
        __ctrl.NewItemRowPosition = DevExpress.Web.GridViewNewItemRowPosition.Bottom
        __ctrl.BatchEditSettings.ShowConfirmOnLosingChanges = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSettings)
        __ctrl.ShowFooter = True
        __ctrl.ShowStatusBar = DevExpress.Web.GridViewStatusBarMode.Visible
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewPagerSettings)
        __ctrl.Mode = DevExpress.Web.GridViewPagerMode.ShowPager
        __ctrl.PageSize = 5
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
        __ctrl.ConfirmDelete = True
        __ctrl.AllowFocusedRow = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowInsert = True
        __ctrl.AllowDelete = True
        __ctrl.AllowEdit = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s,e) { " & vbCrLf &
            "                                                    " & vbCrLf &
            "    if (ASPxGridView1.batchEditApi.HasChanges()) {" & vbCrLf &
            "    ASPxGridView1.UpdateEdit();" & vbCrLf &
            "   isNewClicked = true;" & vbCrLf &
            "return;" & vbCrLf &
            vbCrLf &
            " }" & vbCrLf &
            " ASPxGridView1.AddNewRow();" & vbCrLf &
            "                                                    " & vbCrLf &
            " }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnAdd"
        ctrl.Text = ""
        ctrl.CssClasses.Icon = "fa fa-plus"
        ctrl.ClientInstanceName = "btnAdd"
        ctrl.AutoPostBack = False
        Me.__BuildControl__control52(CType(ctrl, DevExpress.Web.ASPxButton).ClientSideEvents)
        RemoveHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
        AddHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                   " & vbCrLf & "                                            " & vbCrLf & "                                            "))
        Dim button As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControl__control51()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    " & vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlitem_help() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton = New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton()
        Me.item_help = ctrl
        ctrl.ID = "item_help"
        ctrl.Text = " "
        ctrl.IconCssClass = "fa fa-question"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButtonCollection)
        Dim customButton As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton = Me.__BuildControlitem_help()
        __ctrl.Add(customButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control50))
        ctrl.VisibleIndex = 0
        ctrl.ShowNewButtonInHeader = False
        ctrl.CssClasses.Cell = "myClass"
        Me.__BuildControl__control53(ctrl.CustomButtons)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.FieldName = "id"
        ctrl.ReadOnly = True
        ctrl.VisibleIndex = 1
        ctrl.Visible = False
        Me.__BuildControl__control55(CType(ctrl, DevExpress.Web.Bootstrap.BootstrapGridViewDataColumn).SettingsEditForm)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal __ctrl As DevExpress.Web.TextBoxClientSideEvents)
        __ctrl.LostFocus = "OnLostFocus"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "remark"
        Me.__BuildControl__control58(CType(__ctrl, DevExpress.Web.TextBoxProperties).ClientSideEvents)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.Caption = "ملاحظات"
        ctrl.FieldName = "remark"
        ctrl.VisibleIndex = 7
        Me.__BuildControl__control57(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s,e) { " & vbCrLf &
            "                                                    " & vbCrLf &
            New String(ControlChars.Tab, 16) & "refresh_gv();" & vbCrLf &
            "                                                    " & vbCrLf &
            "                                                    }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnRefresh"
        ctrl.Text = ""
        ctrl.ClientInstanceName = "btnRefresh"
        ctrl.AutoPostBack = False
        ctrl.CssClasses.Icon = "fa fa-refresh"
        ctrl.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Secondary
        Me.__BuildControl__control62(CType(ctrl, DevExpress.Web.ASPxButton).ClientSideEvents)
        RemoveHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
        AddHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & New String(ControlChars.Tab, 21)))
        Dim button As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControl__control61()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & New String(ControlChars.Tab, 20)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(ByVal __ctrl As DevExpress.Web.TextBoxClientSideEvents)
        __ctrl.LostFocus = "OnLost"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "barcode"
        Me.__BuildControl__control64(CType(__ctrl, DevExpress.Web.TextBoxProperties).ClientSideEvents)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control60))
        ctrl.Caption = "الباركود"
        ctrl.VisibleIndex = 1
        ctrl.FieldName = "barcode"
        Me.__BuildControl__control63(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As System.Web.UI.DataBoundLiteralControl
        Dim ctrl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & vbTab & vbTab & vbTab & vbTab & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf &
            "              <div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
            "                <h6 class=""m-0"">")
        ctrl.SetStaticString(1, " </h6>" & vbCrLf &
            "            </div> " & vbCrLf &
            "        </div>" & vbCrLf &
            New String(ControlChars.Tab, 17))
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control68
        Return ctrl
    End Function

    Public Sub __DataBind__control68(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As DevExpress.Web.ListEditItemTemplateContainer = CType(target.BindingContainer, DevExpress.Web.ListEditItemTemplateContainer)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(System.Convert.ToString(MyBase.Eval("name"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As System.Web.UI.Control)
        Dim literal As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control68()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control70(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            "        //alert(s.GetSelectedIndex());" & vbCrLf &
            "        if(s.GetSelectedIndex()!=-1) {" & vbCrLf &
            "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
            "        }" & vbCrLf &
            "        else if(s.GetSelectedIndex()==-1) { " & vbCrLf &
            vbTab & "//add item" & vbCrLf &
            "//acc_name_add.SetValue(s.GetValue());" & vbCrLf &
            "//pcMain_add_item.Show();" & vbCrLf &
            vbCrLf &
            vbTab & vbTab & vbTab & "ASPxCallbackPanel1.PerformCallback(s.GetValue());//add  item" & New String(ControlChars.Tab, 15) & vbCrLf &
            vbTab & vbTab & vbTab & "}" & vbCrLf &
            "                     }"
        __ctrl.KeyUp = "function(s, e) {" & vbCrLf &
            "        if (e.htmlEvent.keyCode != 13) return;" & vbCrLf &
            "        if (s.GetValue()==null) return;" & vbCrLf &
            "       // alert('up');" & vbCrLf &
            "         if(s.GetSelectedIndex()==0) {" & vbCrLf &
            "       // alert('first_up');" & vbCrLf &
            "          CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
            "        " & vbCrLf &
            "        }" & vbCrLf &
            "       // OnLostFocus_item2();" & vbCrLf &
            "        return;" & vbCrLf &
            "                            }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control67))
        __ctrl.DropDownStyle = DevExpress.Web.DropDownStyle.DropDownList
        __ctrl.DataSourceID = "SqlDataSource_items"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "item_id"
        __ctrl.ClientInstanceName = "item_id"
        __ctrl.IncrementalFilteringDelay = 0
        __ctrl.EnableCallbackMode = True
        Me.__BuildControl__control69(__ctrl.ValidationSettings)
        Me.__BuildControl__control70(CType(__ctrl, DevExpress.Web.ComboBoxProperties).ClientSideEvents)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        ctrl.FieldName = "item_id"
        ctrl.Caption = "إسم الصنف"
        ctrl.VisibleIndex = 2
        Me.__BuildControl__control66(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.FieldName = "curr_price"
        ctrl.VisibleIndex = 8
        ctrl.Visible = False
        ctrl.Caption = "curr_price"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        ctrl.ShowDeleteButton = True
        ctrl.VisibleIndex = 9
        ctrl.Name = "command"
        ctrl.CssClasses.Cell = "myClass"
        ctrl.ButtonRenderMode = DevExpress.Web.GridCommandButtonRenderMode.Image
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control75(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.LostFocus = "function(s, e) {unit_focus=true; update_qty_price(); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.TextField = "name"
        __ctrl.ValueField = "unit_id"
        __ctrl.ClientInstanceName = "unit_id"
        Me.__BuildControl__control75(__ctrl.ValidationSettings)
        Me.__BuildControl__control76(CType(__ctrl, DevExpress.Web.ComboBoxProperties).ClientSideEvents)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "الوحدة"
        ctrl.VisibleIndex = 3
        ctrl.FieldName = "unit_id"
        Me.__BuildControl__control74(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
        __ctrl.ClientInstanceName = "item_price"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "تكلفة الوحدة"
        ctrl.VisibleIndex = 5
        ctrl.FieldName = "item_price"
        ctrl.Visible = False
        Me.__BuildControl__control78(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_end_date"
        __ctrl.TextField = "item_date"
        __ctrl.ValueField = "item_date"
        __ctrl.ClientInstanceName = "item_date"
        Me.__BuildControl__control81(CType(__ctrl, DevExpress.Web.ComboBoxProperties).ClientSideEvents)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "تاريخ الإنتهاء"
        ctrl.Visible = False
        ctrl.VisibleIndex = 4
        ctrl.FieldName = "item_date"
        Me.__BuildControl__control80(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As DevExpress.Web.ASPxLabel
        Dim ctrl As DevExpress.Web.ASPxLabel = New DevExpress.Web.ASPxLabel()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "labelSum"
        ctrl.ClientInstanceName = "labelSum"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control84
        Return ctrl
    End Function

    Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DevExpress.Web.ASPxLabel = CType(sender, DevExpress.Web.ASPxLabel)
        Dim Container As DevExpress.Web.GridViewFooterCellTemplateContainer = CType(target.BindingContainer, DevExpress.Web.GridViewFooterCellTemplateContainer)
        target.Text = System.Convert.ToString(CObj(MyBase.GetTotalSummaryValue1()), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control83(ByVal __ctrl As System.Web.UI.Control)
        Dim label As DevExpress.Web.ASPxLabel = Me.__BuildControl__control84()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(label)
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control83))
    End Sub

    Private Sub __Render__control83(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        __w.Write(vbCrLf & "                    ")
        __w.Write(Resources.Resource.total)
        __w.Write(vbCrLf & "                    ")
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control86(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control85(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
        __ctrl.DisplayFormatString = "g"
        __ctrl.ClientInstanceName = "qty"
        Me.__BuildControl__control86(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control83))
        ctrl.Caption = "الكمية"
        ctrl.FieldName = "qty"
        ctrl.VisibleIndex = 4
        Me.__BuildControl__control85(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control88(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __ctrl.DisplayFormatString = "d"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.Caption = "t_amount"
        ctrl.FieldName = "t_val"
        ctrl.Visible = False
        ctrl.VisibleIndex = 12
        Me.__BuildControl__control88(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control90(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __ctrl.DisplayFormatString = "d"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        ctrl.Caption = "d_amount"
        ctrl.FieldName = "d_amount"
        ctrl.Visible = False
        ctrl.VisibleIndex = 11
        Me.__BuildControl__control90(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As DevExpress.Web.ASPxLabel
        Dim ctrl As DevExpress.Web.ASPxLabel = New DevExpress.Web.ASPxLabel()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "labelSum"
        ctrl.ClientInstanceName = "labelSum"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control93
        Return ctrl
    End Function

    Public Sub __DataBinding__control93(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DevExpress.Web.ASPxLabel = CType(sender, DevExpress.Web.ASPxLabel)
        Dim Container As DevExpress.Web.GridViewFooterCellTemplateContainer = CType(target.BindingContainer, DevExpress.Web.GridViewFooterCellTemplateContainer)
        target.Text = System.Convert.ToString(CObj(MyBase.GetTotalSummaryValue()), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control92(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        Dim label As DevExpress.Web.ASPxLabel = Me.__BuildControl__control93()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control94(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
        __ctrl.ClientInstanceName = "item_total"
        __ctrl.DisplayFormatString = "g"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control92))
        ctrl.Caption = "المجموع"
        ctrl.FieldName = "item_total"
        ctrl.VisibleIndex = 6
        ctrl.Visible = False
        Me.__BuildControl__control94(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
        Dim commandColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = Me.__BuildControl__control49()
        __ctrl.Add(commandColumn)
        Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control54()
        __ctrl.Add(idColumn)
        Dim remarkColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control56()
        __ctrl.Add(remarkColumn)
        Dim barcodeColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control59()
        __ctrl.Add(barcodeColumn)
        Dim itemColumn As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = Me.__BuildControl__control65()
        __ctrl.Add(itemColumn)
        Dim currPriceColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control71()
        __ctrl.Add(currPriceColumn)
        Dim deleteColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = Me.__BuildControl__control72()
        __ctrl.Add(deleteColumn)
        Dim unitColumn As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = Me.__BuildControl__control73()
        __ctrl.Add(unitColumn)
        Dim priceColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = Me.__BuildControl__control77()
        __ctrl.Add(priceColumn)
        Dim dateColumn As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = Me.__BuildControl__control79()
        __ctrl.Add(dateColumn)
        Dim qtyColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = Me.__BuildControl__control82()
        __ctrl.Add(qtyColumn)
        Dim taxColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control87()
        __ctrl.Add(taxColumn)
        Dim discountColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control89()
        __ctrl.Add(discountColumn)
        Dim totalColumn As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = Me.__BuildControl__control91()
        __ctrl.Add(totalColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control96() As DevExpress.Web.ASPxSummaryItem
        Dim ctrl As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
        ctrl.FieldName = "qty"
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ctrl.Tag = "C1_Sum"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As DevExpress.Web.ASPxSummaryItem
        Dim ctrl As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
        ctrl.FieldName = "t_val"
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ctrl.Tag = "C2_Sum"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control98() As DevExpress.Web.ASPxSummaryItem
        Dim ctrl As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
        ctrl.FieldName = "d_val"
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ctrl.Tag = "C3_Sum"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control95(ByVal __ctrl As DevExpress.Web.ASPxSummaryItemCollection)
        Dim qtySummary As DevExpress.Web.ASPxSummaryItem = Me.__BuildControl__control96()
        __ctrl.Add(qtySummary)
        Dim taxSummary As DevExpress.Web.ASPxSummaryItem = Me.__BuildControl__control97()
        __ctrl.Add(taxSummary)
        Dim discountSummary As DevExpress.Web.ASPxSummaryItem = Me.__BuildControl__control98()
        __ctrl.Add(discountSummary)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapGridView = New DevExpress.Web.Bootstrap.BootstrapGridView()
        Me.ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ctrl.AutoGenerateColumns = False
        ctrl.ClientInstanceName = "ASPxGridView1"
        ctrl.EnableCallBacks = True
        ctrl.DataSourceID = "SqlDataSource_gv"
        ctrl.KeyFieldName = "id"
        Me.__BuildControl__control42(ctrl.ClientSideEvents)
        Me.__BuildControl__control43(ctrl.SettingsEditing)
        Me.__BuildControl__control44(ctrl.Settings)
        Me.__BuildControl__control45(ctrl.SettingsPager)
        Me.__BuildControl__control46(ctrl.SettingsBehavior)
        Me.__BuildControl__control47(ctrl.SettingsDataSecurity)
        Me.__BuildControl__control48(ctrl.Columns)
        Me.__BuildControl__control95(CType(ctrl, DevExpress.Web.ASPxGridView).TotalSummary)
        RemoveHandler ctrl.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
        AddHandler ctrl.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
        RemoveHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
        AddHandler ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
        RemoveHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        AddHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        RemoveHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
        AddHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
        RemoveHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        AddHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control100() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "comp_id"
        ctrl.DefaultValue = "0"
        ctrl.SessionField = "comp_id"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control99(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control100()
        __ctrl.Add(parameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_accounts() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_accounts = ctrl
        ctrl.ID = "SqlDataSource_accounts"
        ctrl.SelectCommand = "select id,name,id cus_name,acc_no" & vbCrLf &
            "from customers " & vbCrLf &
            "where comp_id=@comp_id" & vbCrLf
        Me.__BuildControl__control99(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
        Dim hiddenField As DevExpress.Web.ASPxHiddenField = Me.__BuildControlh_item_id()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
        Dim taxSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_tax()
        parser.AddParsedSubObject(taxSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
        Dim gridView As DevExpress.Web.Bootstrap.BootstrapGridView = Me.__BuildControlASPxGridView1()
        parser.AddParsedSubObject(gridView)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        Dim accountsSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_accounts()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control41()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        ctrl.ColSpanMd = 12
        ctrl.Caption = ""
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control40(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
        Dim branchItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control15()
        __ctrl.Add(branchItem)
        Dim dateItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control21()
        __ctrl.Add(dateItem)
        Dim refNoItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control27()
        __ctrl.Add(refNoItem)
        Dim remarksItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control33()
        __ctrl.Add(remarksItem)
        Dim idItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control36()
        __ctrl.Add(idItem)
        Dim gridItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control39()
        __ctrl.Add(gridItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup()
        ctrl.Caption = "تفاصيل القيد"
        ctrl.ColSpanMd = 12
        ctrl.Decoration = DevExpress.Web.Bootstrap.BootstrapLayoutGroupDecoration.Default
        Me.__BuildControl__control14(ctrl.Items)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
        Dim group As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = Me.__BuildControl__control13()
        __ctrl.Add(group)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control101(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.NotSet
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup()
        ctrl.Caption = "جرد مخزني"
        ctrl.ColSpanMd = 12
        ctrl.Name = "form_title"
        ctrl.CssClasses.Group = "p-0 m-0"
        ctrl.CssClasses.GroupContainer = "p-0 m-0"
        ctrl.CssClasses.GroupHeader = "p-0 m-0"
        ctrl.CssClasses.GroupContent = "p-0 m-0"
        ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
        ctrl.Decoration = DevExpress.Web.Bootstrap.BootstrapLayoutGroupDecoration.Default
        Me.__BuildControl__control12(ctrl.Items)
        Me.__BuildControl__control101(ctrl.SettingsItemCaptions)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
        Dim idItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control8()
        __ctrl.Add(idItem)
        Dim titleGroup As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = Me.__BuildControl__control11()
        __ctrl.Add(titleGroup)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control102(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.NotSet
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control103(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroupItemSettings)
        __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxFormLayout1() As DevExpress.Web.Bootstrap.BootstrapFormLayout
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapFormLayout = New DevExpress.Web.Bootstrap.BootstrapFormLayout()
        Me.ASPxFormLayout1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1"
        ctrl.ShowItemCaptionColon = False
        ctrl.ClientInstanceName = "ASPxFormLayout1"
        ctrl.DataSourceID = "SqlDataSource1"
        Me.__BuildControl__control6(ctrl.CssClasses)
        Me.__BuildControl__control7(ctrl.Items)
        Me.__BuildControl__control102(ctrl.SettingsItemCaptions)
        Me.__BuildControl__control103(ctrl.SettingsItems)
        RemoveHandler ctrl.DataBinding, AddressOf MyBase.ASPxFormLayout1_DataBinding
        AddHandler ctrl.DataBinding, AddressOf MyBase.ASPxFormLayout1_DataBinding
        RemoveHandler ctrl.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
        AddHandler ctrl.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControladd_cash_account() As usercontrols_add_cash_account_ascx
        Dim ctrl As usercontrols_add_cash_account_ascx = New usercontrols_add_cash_account_ascx()
        Me.add_cash_account = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_cash_account"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControladd_account() As usercontrols_add_account_ascx
        Dim ctrl As usercontrols_add_account_ascx = New usercontrols_add_account_ascx()
        Me.add_account = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_account"
        RemoveHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
        AddHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControladd_item() As usercontrols_add_item_ascx
        Dim ctrl As usercontrols_add_item_ascx = New usercontrols_add_item_ascx()
        Me.add_item = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_item"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As DevExpress.Web.ContentControl
        Dim ctrl As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        Dim compIdBox As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlh_comp_id()
        parser.AddParsedSubObject(compIdBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("  " & vbCrLf &
            "    <div class=""row fixed-top m-0 p-0 card"">" & vbCrLf &
            New String(ControlChars.Tab, 7) & "<div class=""col-12"">" & vbCrLf &
            New String(ControlChars.Tab, 7)))
        Dim headerBill As usercontrols_header_bill_ascx = Me.__BuildControlheader_bill()
        parser.AddParsedSubObject(headerBill)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
            New String(ControlChars.Tab, 9) & "</div>" & vbCrLf &
            vbCrLf &
            New String(ControlChars.Tab, 7) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 7) & "            " & vbCrLf &
            "    "))
        Dim formLayout As DevExpress.Web.Bootstrap.BootstrapFormLayout = Me.__BuildControlASPxFormLayout1()
        parser.AddParsedSubObject(formLayout)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim addCashAccount As usercontrols_add_cash_account_ascx = Me.__BuildControladd_cash_account()
        parser.AddParsedSubObject(addCashAccount)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        Dim addAccount As usercontrols_add_account_ascx = Me.__BuildControladd_account()
        parser.AddParsedSubObject(addAccount)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "              " & vbCrLf))
        Dim addItem As usercontrols_add_item_ascx = Me.__BuildControladd_item()
        parser.AddParsedSubObject(addItem)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control5()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
        Dim ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
        Me.ASPxCallbackPanel1 = ctrl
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf() As DevExpress.Web.ASPxHiddenField
        Dim ctrl As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
        Me.hf = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf"
        ctrl.ClientInstanceName = "hf"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_opt() As DevExpress.Web.ASPxHiddenField
        Dim ctrl As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
        Me.hf_opt = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_opt"
        ctrl.ClientInstanceName = "hf_opt"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_tr_type() As DevExpress.Web.ASPxHiddenField
        Dim ctrl As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
        Me.hf_tr_type = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_tr_type"
        ctrl.ClientInstanceName = "hf_tr_type"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_end_date() As DevExpress.Web.ASPxHiddenField
        Dim ctrl As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
        Me.hf_end_date = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_end_date"
        ctrl.ClientInstanceName = "hf_end_date"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control105() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.DefaultValue = "0"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "session_id"
        ctrl.SessionField = "session_id"
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control107() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "round_"
        ctrl.SessionField = "round_"
        ctrl.DefaultValue = "5"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control104(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim userIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control105()
        __ctrl.Add(userIdParameter)
        Dim sessionIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control106()
        __ctrl.Add(sessionIdParameter)
        Dim roundParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control107()
        __ctrl.Add(roundParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_gv() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_gv = ctrl
        ctrl.ID = "SqlDataSource_gv"
        ctrl.SelectCommand = "select a.no_ id,a.item_id," & vbCrLf &
            "        round(a.qty,@round_) qty,round(a.price,@round_) price," & vbCrLf &
            "round(a.price*a.u_val,@round_) item_price," & vbCrLf &
            "round(a.qty*a.price*a.u_val,@round_) item_total," & vbCrLf &
            "(select name from units where id=a.unit_id) unit_id," & vbCrLf &
            "        (select barcode from items where id=a.item_id) barcode," & vbCrLf &
            "        a.u_val,a.tax_id," & vbCrLf &
            "        round((select tax_type_id from tax where id=a.tax_id)*a.t_val,@round_) t_val" & vbCrLf &
            "        ,a.remark," & vbCrLf &
            "        a.discount_id,round(a.d_val,@round_) d_val," & vbCrLf &
            "c.id curr_name,c.name curr,a.e_date,COALESCE(a.e_date::text,'') item_date" & vbCrLf &
            "from items_temp a,currency c" & vbCrLf &
            "where  a.curr_id=c.id" & vbCrLf &
            "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
            " order by a.no_ "
        Me.__BuildControl__control104(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control108(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control109()
        __ctrl.Add(parameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_items() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_items = ctrl
        ctrl.ID = "SqlDataSource_items"
        ctrl.SelectCommand = "select id,name,id item_id,barcode from items where comp_id=@comp_id"
        Me.__BuildControl__control108(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As System.Web.UI.WebControls.Parameter
        Dim ctrl As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_id"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control111()
        __ctrl.Add(parameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_units() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_units = ctrl
        ctrl.ID = "SqlDataSource_units"
        ctrl.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf &
            "        where a.unit_id=b.id and  a.item_id=@item_id"
        Me.__BuildControl__control110(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.DefaultValue = "0"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As System.Web.UI.WebControls.Parameter
        Dim ctrl As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
        ctrl.Name = "tr_id"
        ctrl.DefaultValue = "-1"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As System.Web.UI.WebControls.Parameter
        Dim ctrl As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
        ctrl.Name = "tr_type"
        ctrl.DefaultValue = "7"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control112(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim compIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control113()
        __ctrl.Add(compIdParameter)
        Dim trIdParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control114()
        __ctrl.Add(trIdParameter)
        Dim trTypeParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control115()
        __ctrl.Add(trTypeParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource1 = ctrl
        ctrl.ID = "SqlDataSource1"
        ctrl.SelectCommand = "select a.id id,a.date_,a.due_date,a.amount,a.d_amount,a.tax_amount,a.remarks,a.cash_id," & vbCrLf &
            "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
            "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf &
            "        a.br_id,a.cus_id,a.cus_id cus_name,a.discount_id,a.adj_id" & vbCrLf &
            "from bills2 a,currency c,companies d " & vbCrLf &
            "where  a.comp_id=d.id" & vbCrLf &
            "and a.curr_id=c.id" & vbCrLf &
            "and d.id=@comp_id and a.id=@tr_id and a.tr_type=@tr_type"
        Me.__BuildControl__control112(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "bill_tr_id"
        ctrl.SessionField = "bill_tr_id"
        ctrl.DefaultValue = "-1"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As System.Web.UI.WebControls.Parameter
        Dim ctrl As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_no"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "br_id"
        ctrl.SessionField = "br_id"
        ctrl.DefaultValue = "0"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As System.Web.UI.WebControls.Parameter
        Dim ctrl As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
        ctrl.Name = "tr_type"
        ctrl.DefaultValue = "1"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.DefaultValue = "0"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As System.Web.UI.WebControls.SessionParameter
        Dim ctrl As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
        ctrl.Name = "session_id"
        ctrl.SessionField = "session_id"
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As System.Web.UI.WebControls.Parameter
        Dim ctrl As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_id"
        ctrl.Type = System.TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control116(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim billTrIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control117()
        __ctrl.Add(billTrIdParameter)
        Dim itemNoParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control118()
        __ctrl.Add(itemNoParameter)
        Dim brIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control119()
        __ctrl.Add(brIdParameter)
        Dim trTypeParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control120()
        __ctrl.Add(trTypeParameter)
        Dim userIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control121()
        __ctrl.Add(userIdParameter)
        Dim sessionIdParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control122()
        __ctrl.Add(sessionIdParameter)
        Dim itemIdParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control123()
        __ctrl.Add(itemIdParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_end_date() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
        Me.SqlDataSource_end_date = ctrl
        ctrl.ID = "SqlDataSource_end_date"
        ctrl.SelectCommand = "select br_id,item_name,item_qty,COALESCE(item_date::text,'') item_date " & vbCrLf &
            "          from get_item_qty_e_date(@bill_tr_id,@item_no,@br_id,@tr_type,false,false,@user_id,@session_id) where item_name=@item_id "
        Me.__BuildControl__control116(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_inv_edit_ascx)
        Dim scriptsHolder As System.Web.UI.WebControls.PlaceHolder = Me.__BuildControl__control2()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(scriptsHolder)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        Dim scriptManager As System.Web.UI.ScriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
            "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf &
            vbCrLf &
            vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf &
            vbTab & vbTab & "id=""container"">" & vbCrLf &
            vbCrLf &
            vbTab & vbTab & "<div class=""col w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf &
            "   " & vbCrLf &
            "    " & vbCrLf &
            "    "))
        Dim callbackPanel As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim hfField As DevExpress.Web.ASPxHiddenField = Me.__BuildControlhf()
        parser.AddParsedSubObject(hfField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        Dim optField As DevExpress.Web.ASPxHiddenField = Me.__BuildControlhf_opt()
        parser.AddParsedSubObject(optField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "            "))
        Dim trTypeField As DevExpress.Web.ASPxHiddenField = Me.__BuildControlhf_tr_type()
        parser.AddParsedSubObject(trTypeField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim endDateField As DevExpress.Web.ASPxHiddenField = Me.__BuildControlhf_end_date()
        parser.AddParsedSubObject(endDateField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "        " & vbCrLf & vbCrLf & "    "))
        Dim gvSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_gv()
        parser.AddParsedSubObject(gvSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim itemsSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_items()
        parser.AddParsedSubObject(itemsSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim unitsSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_units()
        parser.AddParsedSubObject(unitsSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & "    "))
        Dim billSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource1()
        parser.AddParsedSubObject(billSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "     "))
        Dim endDateSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_end_date()
        parser.AddParsedSubObject(endDateSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
            "    " & vbCrLf &
            vbCrLf &
            "</div>" & vbCrLf &
            "        </div>" & vbCrLf &
            "    </div>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
