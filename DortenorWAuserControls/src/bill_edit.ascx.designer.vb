Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Partial Public Class usercontrols_bill_edit_ascx
    Inherits Global.userControls_bill_edit

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/userControls/bill_edit.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            __initialized = True
        End If
    End Sub

    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            Return DirectCast(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As global_asax
        Get
            Return DirectCast(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
        Dim ctrl As New System.Web.UI.WebControls.PlaceHolder()
        ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control2))
        Return ctrl
    End Function

    Private Sub __Render__control2(__w As System.Web.UI.HtmlTextWriter, parameterContainer As System.Web.UI.Control)
        Dim writer As System.Web.UI.HtmlTextWriter = __w
        Dim paths As String() = New String(0) {}
        paths(0) = "~/bundles/js_bill_edit"
        writer.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(paths))))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
        Dim ctrl As New System.Web.UI.ScriptManager()
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ctrl.EnablePageMethods = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control3(__ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
        __ctrl.EndCallback = "EndCallback_panel"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlh_comp_id() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapTextBox()
        h_comp_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "h_comp_id"
        ctrl.ClientVisible = False
        ctrl.ClientInstanceName = "h_comp_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlheader_bill() As usercontrols_header_bill_ascx
        Dim ctrl As New usercontrols_header_bill_ascx()
        header_bill = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "header_bill"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control6(__ctrl As DevExpress.Web.Bootstrap.BootstrapFormLayoutCssClasses)
        __ctrl.Control = "p-0 m-0 pt-5"
        __ctrl.ItemControl = "p-0 m-0"
        __ctrl.Item = "p-0 m-0"
        __ctrl.ItemCaption = "p-0 m-0"
        __ctrl.ItemHelpText = "p-0 m-0"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxFormLayout1_E1() As DevExpress.Web.Bootstrap.BootstrapSpinEdit
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapSpinEdit()
        ASPxFormLayout1_E1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1_E1"
        ctrl.Number = 0D
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control10() As DevExpress.Web.ContentControl
        Dim ctrl As New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(11, vbTab)))
        Dim spinEdit As DevExpress.Web.Bootstrap.BootstrapSpinEdit = __BuildControlASPxFormLayout1_E1()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(10, vbTab)))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control9(__ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control10()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        item.FieldName = "id"
        item.Visible = False
        __BuildControl__control9(item.ContentCollection)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control16(__ctrl As DevExpress.Web.Bootstrap.BootstrapSpinButtons)
        __ctrl.ShowIncrementButtons = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control18(__ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control17(__ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control18(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControldoc_ref_no() As DevExpress.Web.Bootstrap.BootstrapSpinEdit
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapSpinEdit()
        doc_ref_no = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "doc_ref_no"
        ctrl.ClientInstanceName = "doc_ref_no"
        ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
        __BuildControl__control16(ctrl.SpinButtons)
        __BuildControl__control17(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control15() As DevExpress.Web.ContentControl
        Dim ctrl As New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim spinEdit As DevExpress.Web.Bootstrap.BootstrapSpinEdit = __BuildControldoc_ref_no()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control14(__ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control15()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        item.Caption = "رقم الفاتورة"
        item.FieldName = "p_ref_no"
        item.ColSpanMd = 4
        __BuildControl__control14(item.ContentCollection)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control22(__ctrl As DevExpress.Web.DateEditClientSideEvents)
        __ctrl.DateChanged = "function(s, e) {" & vbCrLf &
            "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                  // ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
            "update_gv_total();" & vbCrLf &
            "  //          }" & vbCrLf &
            vbTab & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control24(__ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control23(__ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control24(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControldate_() As DevExpress.Web.Bootstrap.BootstrapDateEdit
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapDateEdit()
        date_ = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "date_"
        ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.ClientInstanceName = "date_"
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        __BuildControl__control22(ctrl.ClientSideEvents)
        __BuildControl__control23(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control21() As DevExpress.Web.ContentControl
        Dim ctrl As New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim dateEdit As DevExpress.Web.Bootstrap.BootstrapDateEdit = __BuildControldate_()
        parser.AddParsedSubObject(dateEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control20(__ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control21()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control19() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        item.Caption = "التاريخ"
        item.FieldName = "date_"
        item.CaptionSettings.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Left
        item.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Left
        item.ColSpanMd = 4
        __BuildControl__control20(item.ContentCollection)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control28(__ctrl As DevExpress.Web.CheckEditClientSideEvents)
        __ctrl.CheckedChanged = "function(s, e) {" & vbCrLf &
            StrDup(15, vbTab) & "return_bill();" & vbCrLf &
            StrDup(15, vbTab) & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlchk_is_back() As DevExpress.Web.Bootstrap.BootstrapCheckBox
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
        chk_is_back = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "chk_is_back"
        ctrl.AutoPostBack = False
        ctrl.CssClasses.Control = "d-flex"
        ctrl.Badge.Text = ""
        ctrl.Text = ""
        ctrl.ClientInstanceName = "chk_is_back"
        ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
        __BuildControl__control28(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control27() As DevExpress.Web.ContentControl
        Dim ctrl As New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim checkBox As DevExpress.Web.Bootstrap.BootstrapCheckBox = __BuildControlchk_is_back()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control26(__ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control27()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control25() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        item.Caption = "مرتجع"
        item.ShowCaption = DevExpress.Utils.DefaultBoolean.True
        item.FieldName = "is_back"
        item.ColSpanMd = 2
        item.ColSpanSm = 2
        item.CaptionSettings.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Left
        item.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Left
        __BuildControl__control26(item.ContentCollection)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control32(__ctrl As DevExpress.Web.ListEditClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            vbCrLf &
            "if(s.GetValue()==2)" & vbCrLf &
            "{" & vbCrLf &
            "fund_name.SetVisible(false); " & vbCrLf &
            "var c_amt = ASPxFormLayout1.GetItemByName('cash_amount'); " & vbCrLf &
            "c_amt.SetVisible(false);" & vbCrLf &
            "var p_amt = ASPxFormLayout1.GetItemByName('paid_amount'); " & vbCrLf &
            "p_amt.SetVisible(true);" & vbCrLf &
            "}" & vbCrLf &
            "else if(s.GetValue()==1)" & vbCrLf &
            "{" & vbCrLf &
            "fund_name.SetVisible(true);" & vbCrLf &
            "var c_amt = ASPxFormLayout1.GetItemByName('cash_amount'); " & vbCrLf &
            vbCrLf &
            "if(hf.Get('cbVal_16')==1&&hf_opt.Get('cbVal')==1)" & vbCrLf &
            "{" & vbCrLf &
            "c_amt.SetVisible(true);" & vbCrLf &
            "}" & vbCrLf &
            "var p_amt = ASPxFormLayout1.GetItemByName('paid_amount'); " & vbCrLf &
            "p_amt.SetVisible(false);" & vbCrLf &
            "p_amount.SetValue(0);" & vbCrLf &
            "update_gv_total();" & vbCrLf &
            "rest_flag=true;" & vbCrLf &
            vbCrLf &
            "//alert(s.GetValue()+':'+p_amt.GetVisible());" & vbCrLf &
            "}" & vbCrLf &
            "ASPxClientEdit.ValidateGroup('entryGroup');" & vbCrLf &
            "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control34(__ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control33(__ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __ctrl.SetFocusOnError = True
        __BuildControl__control34(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxRadioButtonList_cash() As DevExpress.Web.Bootstrap.BootstrapRadioButtonList
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapRadioButtonList()
        ASPxRadioButtonList_cash = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxRadioButtonList_cash"
        ctrl.ValueType = GetType(Integer)
        ctrl.ClientInstanceName = "ASPxRadioButtonList_cash"
        ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
        ctrl.TextField = "name"
        ctrl.ValueField = "id"
        ctrl.AutoPostBack = False
        __BuildControl__control32(ctrl.ClientSideEvents)
        __BuildControl__control33(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_tran_type() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_tran_type = ctrl
        ctrl.ID = "SqlDataSource_tran_type"
        ctrl.SelectCommand = "select * from bill_type where id in (1,2)" & vbCrLf
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control35(__ctrl As DevExpress.Web.Bootstrap.BootstrapSpinButtons)
        __ctrl.ShowIncrementButtons = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlamount() As DevExpress.Web.Bootstrap.BootstrapSpinEdit
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapSpinEdit()
        amount = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "amount"
        ctrl.Number = 0D
        ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.ClientInstanceName = "amount"
        ctrl.Visible = False
        __BuildControl__control35(ctrl.SpinButtons)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control31() As DevExpress.Web.ContentControl
        Dim ctrl As New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim radioList As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = __BuildControlASPxRadioButtonList_cash()
        parser.AddParsedSubObject(radioList)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim dataSource As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_tran_type()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim spinEdit As DevExpress.Web.Bootstrap.BootstrapSpinEdit = __BuildControlamount()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control30(__ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control31()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control29() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        item.Caption = "الدفع"
        item.FieldName = "bill_type"
        item.ColSpanMd = 4
        __BuildControl__control30(item.ContentCollection)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control40(__ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control39(__ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __BuildControl__control40(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControldue_date() As DevExpress.Web.Bootstrap.BootstrapDateEdit
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapDateEdit()
        due_date = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "due_date"
        ctrl.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        __BuildControl__control39(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control38() As DevExpress.Web.ContentControl
        Dim ctrl As New DevExpress.Web.ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim dateEdit As DevExpress.Web.Bootstrap.BootstrapDateEdit = __BuildControldue_date()
        parser.AddParsedSubObject(dateEdit)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control37(__ctrl As DevExpress.Web.ContentControlCollection)
        Dim content As DevExpress.Web.ContentControl = __BuildControl__control38()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control36() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        item.Caption = "تاريخ الاستحقاق"
        item.FieldName = "due_date"
        item.ColSpanMd = 4
        __BuildControl__control37(item.ContentCollection)
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control44(__ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            StrDup(5, vbTab) & "ASPxCallbackPanel1.PerformCallback(7);//update items_balance" & vbCrLf &
            StrDup(13, vbTab) & vbCrLf &
            StrDup(13, vbTab) & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlbr_name() As DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim ctrl As New DevExpress.Web.Bootstrap.BootstrapComboBox()
        br_name = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "br_name"
        ctrl.TextField = "name"
        ctrl.ValueField = "br_id"
        ctrl.ClientInstanceName = "br_name"
        __BuildControl__control44(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control46() As System.Web.UI.WebControls.SessionParameter
        Dim param As New System.Web.UI.WebControls.SessionParameter()
        param.DefaultValue = "0"
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.Type = System.TypeCode.Int32
        Return param
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control45(__ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim param As System.Web.UI.WebControls.SessionParameter = __BuildControl__control46()
        __ctrl.Add(param)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_branches() As System.Web.UI.WebControls.SqlDataSource
        Dim ctrl As New System.Web.UI.WebControls.SqlDataSource()
        SqlDataSource_branches = ctrl
        ctrl.ID = "SqlDataSource_branches"
        ctrl.SelectCommand = "select id,name ,id br_id from branches where comp_id=@comp_id and is_active=1"
        __BuildControl__control45(ctrl.SelectParameters)
        ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function
End Class
End Namespace
