Imports DortenorWA.userControls
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
    Public Class usercontrols_transactions_doc_in_ascx
        Inherits Global.userControls_transactions_doc_in

        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/transactions_doc_in.ascx"
            If Not __initialized Then
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As PlaceHolder
            Dim ctrl As PlaceHolder = New PlaceHolder()
            ctrl.SetRenderMethodDelegate(AddressOf Me.__Render__control2)
            Return ctrl
        End Function

        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            __w.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render("~/bundles/js_query_min"))))
            __w.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render("~/bundles/js_doc_edit"))))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapCallbackPanelClientSideEvents)
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
                vbTab & "//alert('finish');" & vbCrLf &
                "          " & vbCrLf &
                "           // alert(s.cpAmount);" & vbCrLf &
                New String(ControlChars.Tab, 5) & " if (s.cp_info == true) {" & vbCrLf &
                "        delete s.cp_info;" & vbCrLf &
                "        show_bill_info();//bill_info" & vbCrLf &
                "    }" & vbCrLf &
                "                   else if (s.cp_redirect) {  " & vbCrLf &
                "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
                "        delete (s.cp_redirect);  " & vbCrLf &
                "    }" & vbCrLf &
                "       if (s.cp_redirect2) {  " & vbCrLf &
                "        window.location.href=s.cp_redirect_url2;  " & vbCrLf &
                "          //  window.location.reload();" & vbCrLf &
                "        delete (s.cp_redirect2);  " & vbCrLf &
                "    }" & vbCrLf &
                "   else if(s.cp_add_account)" & vbCrLf &
                "{" & vbCrLf &
                " " & vbCrLf &
                "add_account_screen(s.cp_add_account,s.cp_comp_id);//in doc_edit.js" & vbCrLf &
                "delete (s.cp_add_account);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & New String(ControlChars.Tab, 6) & vbCrLf &
                "}" & vbCrLf &
                "else if(s.cp_add_curr)" & vbCrLf &
                "{" & vbCrLf &
                " " & vbCrLf &
                "add_curr_price_screen(s.cp_add_curr,s.cp_comp_id,s.cp_add_curr_date); //in doc_edit.js" & vbCrLf &
                "delete (s.cp_add_curr);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & vbTab & vbCrLf &
                "delete (s.cp_add_curr_date);" & New String(ControlChars.Tab, 6) & vbCrLf &
                "}" & vbCrLf &
                "            " & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlh_comp_id() As BootstrapTextBox
            Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
            Me.h_comp_id = ctrl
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
            Me.header_bill = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "header_bill"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapFormLayoutCssClasses)
            __ctrl.Control = "p-0 m-0 py-5"
            __ctrl.ItemControl = "p-0 m-0"
            __ctrl.Item = "p-0 m-0"
            __ctrl.ItemCaption = "p-0 m-0"
            __ctrl.ItemHelpText = "p-0 m-0"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1_E1() As BootstrapSpinEdit
            Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
            Me.ASPxFormLayout1_E1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxFormLayout1_E1"
            ctrl.Number = New Decimal(New Integer(3) {})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 11)))
            Dim spinEdit As BootstrapSpinEdit = Me.__BuildControlASPxFormLayout1_E1()
            parser.AddParsedSubObject(spinEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 10)))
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
            ctrl.ColSpanMd = 12
            Me.__BuildControl__control9(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control18(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldoc_ref_no() As BootstrapSpinEdit
            Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
            Me.doc_ref_no = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "doc_ref_no"
            ctrl.ClientInstanceName = "doc_ref_no"
            Me.__BuildControl__control16(ctrl.SpinButtons)
            Me.__BuildControl__control17(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim refNo As BootstrapSpinEdit = Me.__BuildControldoc_ref_no()
            parser.AddParsedSubObject(refNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control15()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "رقم السند"
            ctrl.FieldName = "p_ref_no"
            ctrl.ColSpanMd = 3
            ctrl.ColSpanSm = 3
            Me.__BuildControl__control14(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As DateEditClientSideEvents)
            __ctrl.DateChanged = "function(s, e) {" & vbCrLf &
                "if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "                  // ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
                "    update_gv_total(false);" & vbCrLf &
                "            }" & vbCrLf &
                vbTab & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control24(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldate_() As BootstrapDateEdit
            Dim ctrl As BootstrapDateEdit = New BootstrapDateEdit()
            Me.date_ = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "date_"
            ctrl.ClientInstanceName = "date_"
            ctrl.EditFormatString = "yyyy-MM-dd"
            ctrl.DisplayFormatString = "yyyy-MM-dd"
            Me.__BuildControl__control22(ctrl.ClientSideEvents)
            Me.__BuildControl__control23(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim dateEdit As BootstrapDateEdit = Me.__BuildControldate_()
            parser.AddParsedSubObject(dateEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control21()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "التاريخ"
            ctrl.FieldName = "date_"
            ctrl.ColSpanMd = 3
            ctrl.ColSpanSm = 3
            ctrl.CaptionSettings.HorizontalAlign = FormLayoutHorizontalAlign.Center
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
            Me.__BuildControl__control20(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control29(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlfund_name() As BootstrapComboBox
            Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
            Me.fund_name = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "fund_name"
            ctrl.ValueType = GetType(String)
            ctrl.DataSourceID = "SqlDataSource_account_cash"
            ctrl.TextField = "fund_name"
            ctrl.ValueField = "fund_name"
            ctrl.ClientInstanceName = "fund_name"
            Me.__BuildControl__control28(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.DefaultValue = "0"
            param.Name = "comp_id"
            param.SessionField = "comp_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As ParameterCollection)
            Dim compParam As SessionParameter = Me.__BuildControl__control31()
            __ctrl.Add(compParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_account_cash() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource_account_cash = ctrl
            ctrl.ID = "SqlDataSource_account_cash"
            ctrl.SelectCommand = "select id,name,name fund_name from customers " & vbCrLf &
                "                                 where substring(acc_p_id::text,1,3) in ('121','122')  and comp_id=@comp_id" & vbCrLf
            Me.__BuildControl__control30(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim fundCombo As BootstrapComboBox = Me.__BuildControlfund_name()
            parser.AddParsedSubObject(fundCombo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim cashSource As SqlDataSource = Me.__BuildControlSqlDataSource_account_cash()
            parser.AddParsedSubObject(cashSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control27()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "ح/ الصندوق:-"
            ctrl.FieldName = "fund_name"
            ctrl.Name = "fund_name_"
            ctrl.ColSpanMd = 3
            ctrl.ColSpanSm = 3
            Me.__BuildControl__control26(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As BootstrapClearButton)
            __ctrl.DisplayMode = ClearButtonDisplayMode.Always
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlcc_cus_id() As BootstrapComboBox
            Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
            Me.cc_cus_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "cc_cus_id"
            ctrl.DataSourceID = "SqlDataSource_cc_customers"
            ctrl.NullText = "مركز التكلفة"
            ctrl.CaptionSettings.Hidden = True
            ctrl.TextField = "name"
            ctrl.ValueField = "cc_cus_id"
            ctrl.ClientInstanceName = "cc_cus_id"
            Me.__BuildControl__control35(ctrl.ClearButton)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.DefaultValue = "0"
            param.Name = "comp_id"
            param.SessionField = "comp_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As ParameterCollection)
            Dim compParam As SessionParameter = Me.__BuildControl__control37()
            __ctrl.Add(compParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_cc_customers() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource_cc_customers = ctrl
            ctrl.ID = "SqlDataSource_cc_customers"
            ctrl.CancelSelectOnNullParameter = True
            ctrl.SelectCommand = "select id,name ,id cc_cus_id from cc_customers where comp_id=@comp_id and is_active=1"
            Me.__BuildControl__control36(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim costCenterCombo As BootstrapComboBox = Me.__BuildControlcc_cus_id()
            parser.AddParsedSubObject(costCenterCombo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim costCenterSource As SqlDataSource = Me.__BuildControlSqlDataSource_cc_customers()
            parser.AddParsedSubObject(costCenterSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control34()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = ""
            ctrl.ColSpanMd = 3
            ctrl.ColSpanSm = 3
            ctrl.CaptionSettings.Position = BootstrapLayoutItemCaptionPosition.Top
            ctrl.CaptionSettings.HorizontalAlign = FormLayoutHorizontalAlign.Center
            ctrl.FieldName = "p_cc_cus_id"
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            Me.__BuildControl__control33(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As ListEditClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "                                                  //alert('changed');" & vbCrLf &
                vbCrLf &
                "//alert(focus);" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(4);" & vbCrLf &
                "//window.setTimeout(function () { ASPxCallbackPanel1.PerformCallback(4); }, 1500);" & vbCrLf &
                "/*if(focus)" & vbCrLf &
                "{" & vbCrLf &
                " //update doc_ser/tr_id.." & vbCrLf &
                "//after 1 sec to avoid duplicate after focus then change doc type" & vbCrLf &
                "window.setTimeout(function () { ASPxCallbackPanel1.PerformCallback(4); }, 1000);" & vbCrLf &
                "focus=false;" & vbCrLf &
                "}" & vbCrLf &
                "else" & vbCrLf &
                "{" & vbCrLf &
                "//ASPxCallbackPanel1.PerformCallback(4);" & vbCrLf &
                "window.setTimeout(function () { ASPxCallbackPanel1.PerformCallback(4); }, 100);" & vbCrLf &
                "}" & vbCrLf &
                "*/" & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxRadioButtonList2() As BootstrapRadioButtonList
            Dim ctrl As BootstrapRadioButtonList = New BootstrapRadioButtonList()
            Me.ASPxRadioButtonList2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxRadioButtonList2"
            ctrl.ClientInstanceName = "ASPxRadioButtonList2"
            ctrl.ValueType = GetType(Integer)
            ctrl.DataSourceID = "SqlDataSource_tran_type"
            ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
            ctrl.TextField = "name"
            ctrl.ValueField = "id"
            ctrl.AutoPostBack = False
            Me.__BuildControl__control41(ctrl.ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_tran_type() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource_tran_type = ctrl
            ctrl.ID = "SqlDataSource_tran_type"
            ctrl.SelectCommand = "select * from tran_type where id in (5,6)" & vbCrLf
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(ByVal __ctrl As BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = True
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlamount() As BootstrapSpinEdit
            Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
            Me.amount = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "amount"
            ctrl.Number = New Decimal(New Integer(3) {})
            ctrl.ClientInstanceName = "amount"
            ctrl.Visible = False
            Me.__BuildControl__control42(ctrl.SpinButtons)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim typeList As BootstrapRadioButtonList = Me.__BuildControlASPxRadioButtonList2()
            parser.AddParsedSubObject(typeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim typeSource As SqlDataSource = Me.__BuildControlSqlDataSource_tran_type()
            parser.AddParsedSubObject(typeSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim amountEdit As BootstrapSpinEdit = Me.__BuildControlamount()
            parser.AddParsedSubObject(amountEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control40()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "نوع السند"
            ctrl.FieldName = "tr_type"
            ctrl.BeginRow = True
            ctrl.ColSpanMd = 3
            ctrl.ColSpanSm = 3
            Me.__BuildControl__control39(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As BootstrapEditButton
            Dim ctrl As BootstrapEditButton = New BootstrapEditButton()
            ctrl.ToolTip = "سعر الصرف"
            ctrl.IconCssClass = "fa fa-dollar"
            ctrl.Position = ButtonsPosition.Right
            ctrl.ClientVisible = False
            ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Warning
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control46(ByVal __ctrl As BootstrapEditButtonCollection)
            Dim rateButton As BootstrapEditButton = Me.__BuildControl__control47()
            __ctrl.Add(rateButton)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As ComboBoxClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                vbTab & "if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                " //ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
                "update_gv_total(false);" & vbCrLf &
                vbCrLf &
                "            }" & vbCrLf &
                "}"
            __ctrl.ButtonClick = "function(s, e) {" & vbCrLf &
                "                                                //alert('click-'+tr_id.GetValue());" & vbCrLf &
                "hf_bill_id.Set('cpVal','-3');" & vbCrLf &
                vbCrLf &
                "ASPxCallbackPanel_curr_list.PerformCallback(-1);" & vbCrLf &
                "// pcMain_curr_list.Show();" & vbCrLf &
                "  " & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control51(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlcurr() As BootstrapComboBox
            Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
            Me.curr = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "curr"
            ctrl.ValueType = GetType(Integer)
            ctrl.DataSourceID = "SqlDataSource_curr"
            ctrl.TextField = "name"
            ctrl.ValueField = "curr"
            ctrl.ClientInstanceName = "curr"
            Me.__BuildControl__control46(ctrl.Buttons)
            Me.__BuildControl__control48(ctrl.ValidationSettings)
            Me.__BuildControl__control50(ctrl.ValidationSettings)
            Me.__BuildControl__control49(ctrl.ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_curr() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource_curr = ctrl
            ctrl.ID = "SqlDataSource_curr"
            ctrl.SelectCommand = "select id,name,id curr_name,id curr from currency order by id"
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim currCombo As BootstrapComboBox = Me.__BuildControlcurr()
            parser.AddParsedSubObject(currCombo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim currSource As SqlDataSource = Me.__BuildControlSqlDataSource_curr()
            parser.AddParsedSubObject(currSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control45()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "العملة"
            ctrl.FieldName = "curr"
            ctrl.ColSpanMd = 3
            ctrl.ColSpanSm = 3
            ctrl.CaptionSettings.HorizontalAlign = FormLayoutHorizontalAlign.Center
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
            Me.__BuildControl__control44(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As ListEditClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "                                                  //alert('changed');" & vbCrLf &
                vbCrLf &
                "//alert(focus);" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(14);" & vbCrLf &
                "//window.setTimeout(function () { ASPxCallbackPanel1.PerformCallback(4); }, 1500);" & vbCrLf &
                vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxRadioButtonList3() As BootstrapRadioButtonList
            Dim ctrl As BootstrapRadioButtonList = New BootstrapRadioButtonList()
            Me.ASPxRadioButtonList3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxRadioButtonList3"
            ctrl.ValueType = GetType(Integer)
            ctrl.DataSourceID = "SqlDataSource_pay_type"
            ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
            ctrl.TextField = "name"
            ctrl.ValueField = "id"
            ctrl.AutoPostBack = False
            Me.__BuildControl__control55(ctrl.ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_pay_type() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource_pay_type = ctrl
            ctrl.ID = "SqlDataSource_pay_type"
            ctrl.SelectCommand = "select * from pay_type " & vbCrLf
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim payList As BootstrapRadioButtonList = Me.__BuildControlASPxRadioButtonList3()
            parser.AddParsedSubObject(payList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim paySource As SqlDataSource = Me.__BuildControlSqlDataSource_pay_type()
            parser.AddParsedSubObject(paySource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control54()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "الدفع"
            ctrl.FieldName = "pay_id"
            ctrl.ColSpanMd = 3
            ctrl.ColSpanSm = 3
            ctrl.CaptionSettings.HorizontalAlign = FormLayoutHorizontalAlign.Center
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
            Me.__BuildControl__control53(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlremarks() As BootstrapTextBox
            Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
            Me.remarks = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "remarks"
            ctrl.ClientInstanceName = "remarks"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
            Dim remarksBox As BootstrapTextBox = Me.__BuildControlremarks()
            parser.AddParsedSubObject(remarksBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control58()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = "البيان"
            ctrl.ColSpanMd = 9
            ctrl.ColSpanSm = 9
            ctrl.FieldName = "p_remarks"
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
            ctrl.CaptionSettings.HorizontalAlign = FormLayoutHorizontalAlign.Left
            Me.__BuildControl__control57(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltr_id() As BootstrapTextBox
            Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
            Me.tr_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tr_id"
            ctrl.ClientVisible = False
            ctrl.ClientInstanceName = "tr_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 13)))
            Dim trIdBox As BootstrapTextBox = Me.__BuildControltr_id()
            parser.AddParsedSubObject(trIdBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 12)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control60(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control61()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.Caption = ""
            ctrl.FieldName = "p_id"
            ctrl.ColSpanMd = 12
            ctrl.ColSpanSm = 12
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            Me.__BuildControl__control60(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control67(ByVal __ctrl As BootstrapGridViewClientSideEvents)
            __ctrl.Init = "OnInit"
            __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
            __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
            __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
            __ctrl.FocusedCellChanging = "FocusedCellChanging"
            __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
            __ctrl.RowClick = "onRowClick"
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
                "           " & vbCrLf &
                vbTab & " /*console.log('Endcall_gv:'+isNewClicked+':'+s.cpHasErrors+':'+s.cpAddAccount+':'+save_update" & vbCrLf &
                "            +':'+s.cpNew" & vbCrLf &
                "            );" & vbCrLf &
                "            */" & vbCrLf &
                "           //alert('Endcall_gv:'+s.cp_add_curr);" & vbCrLf &
                "            if (s.cpAddAccount) {  " & vbCrLf &
                "         " & vbCrLf &
                "            //ASPxGridView1.CancelEdit();" & vbCrLf &
                "             //restore_values(ASPxGridView1);" & vbCrLf &
                "             //alert('addAccount='+s.cpCusName);" & vbCrLf &
                "            " & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(s.cpCusName);//add unkown account" & vbTab & vbCrLf &
                "        delete s.cpAddAccount;  " & vbCrLf &
                "            screen_id=1;" & vbCrLf &
                "            }" & vbCrLf &
                "            else if ( s.cpHasErrors)" & vbCrLf &
                "            {" & vbCrLf &
                "            //alert('restore_values');" & vbCrLf &
                "            //restore_values(ASPxGridView1);" & vbCrLf &
                "            }" & vbCrLf &
                "            " & vbCrLf &
                "          if(save_update)//to avoid double refresh" & vbCrLf &
                "            {" & vbCrLf &
                "           // alert('save_update');" & vbCrLf &
                "            save_update=false;" & vbCrLf &
                "            if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                  " & vbCrLf &
                "               save=true;//to avoid new row in init gv" & vbCrLf &
                "                                                        " & vbCrLf &
                vbTab & "            ASPxCallbackPanel1.PerformCallback(1);" & vbTab & vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            if(print_update)//to avoid double refresh" & vbCrLf &
                "            {" & vbCrLf &
                "          " & vbCrLf &
                "            print_update=false;" & vbCrLf &
                "            if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                  " & vbCrLf &
                "               save=true;//to avoid new row in init gv" & vbCrLf &
                "                                                        " & vbCrLf &
                vbTab & "            ASPxCallbackPanel1.PerformCallback(13);" & vbTab & vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                "          //   SetButtonsVisibility(s);" & vbCrLf &
                "      if (isNewClicked == true) {" & vbCrLf &
                "                isNewClicked = false;" & vbCrLf &
                "            //alert('isNewClicked');" & vbCrLf &
                "            //ASPxGridView1.AddNewRow();" & vbCrLf &
                "            window.setTimeout(function () { ASPxGridView1.AddNewRow(); }, 0);" & vbCrLf &
                "               // hf2.Set('isNewClicked', true);" & vbCrLf &
                "            fire_update = false;//reset update//2023-08" & vbCrLf &
                "            parent.lost_flag=true;//2023-08//for confirm change" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            //bootstrap issue" & vbCrLf &
                "else if (s.cpNew) {  " & vbCrLf &
                "ASPxGridView1.CancelEdit();" & vbCrLf &
                "fire_update = false;//reset update//2023-08" & vbCrLf &
                "parent.lost_flag=true;//2023-08//for confirm change" & vbCrLf &
                "        delete s.cpNew;  " & vbCrLf &
                vbCrLf &
                "if(print_==false&& info_ == false)" & vbCrLf &
                "{" & vbCrLf &
                "ASPxGridView1.AddNewRow();" & vbCrLf &
                "}" & vbCrLf &
                "else if(print_==true)" & vbCrLf &
                "{" & vbCrLf &
                "print_ =false;" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(5);//print" & vbCrLf &
                "}" & vbCrLf &
                "else if (info_==true) {" & vbCrLf &
                "                info_ = false;" & vbCrLf &
                "                ASPxCallbackPanel1.PerformCallback(20);//save&bill_info" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                " }" & vbCrLf &
                vbCrLf &
                "if(print_==true)" & vbCrLf &
                "{" & vbCrLf &
                "print_ =false;" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(5);//print" & vbCrLf &
                "}" & vbCrLf &
                "else if (info_==true) {" & vbCrLf &
                "                info_ = false;" & vbCrLf &
                "                ASPxCallbackPanel1.PerformCallback(20);//save&bill_info" & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                " if(s.cp_add_curr) //for insert_row and update_row" & vbCrLf &
                "{" & vbCrLf &
                " " & vbCrLf &
                "add_curr_price_screen(s.cp_add_curr,s.cp_comp_id,s.cp_add_curr_date); //in doc_edit.js" & vbCrLf &
                "delete (s.cp_add_curr);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & vbTab & vbCrLf &
                "delete (s.cp_add_curr_date);" & New String(ControlChars.Tab, 6) & vbCrLf &
                "}" & vbCrLf &
                " if(s.cp_show_curr_price)" & vbCrLf &
                "  {" & vbCrLf &
                "    //curr_price_list.SetVisible(s.cp_show_curr_price);" & vbCrLf &
                vbTab & "curr.SetButtonVisible(0,s.cp_show_curr_price);" & vbCrLf &
                vbCrLf &
                "     delete (s.cp_show_curr_price);       " & vbCrLf &
                "  }     " & vbCrLf &
                "            " & vbCrLf &
                "            " & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(ByVal __ctrl As BootstrapGridViewBatchEditSettings)
            __ctrl.ShowConfirmOnLosingChanges = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As BootstrapGridViewEditingSettings)
            __ctrl.Mode = GridViewEditingMode.Batch
            __ctrl.NewItemRowPosition = GridViewNewItemRowPosition.Bottom
            Me.__BuildControl__control69(__ctrl.BatchEditSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As BootstrapGridViewSettings)
            __ctrl.ShowFooter = True
            __ctrl.ShowStatusBar = GridViewStatusBarMode.Hidden
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control71(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
            __ctrl.ConfirmDelete = True
            __ctrl.AllowFocusedRow = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal __ctrl As ButtonClientSideEvents)
            __ctrl.Click = "function(s,e) { new_row();}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As BootstrapButton
            Dim ctrl As BootstrapButton = New BootstrapButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "btnAdd"
            ctrl.Text = ""
            ctrl.CssClasses.Icon = "fa fa-plus"
            ctrl.ClientInstanceName = "btnAdd"
            ctrl.AutoPostBack = False
            ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Secondary
            Me.__BuildControl__control76(ctrl.ClientSideEvents)
            RemoveHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
            AddHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control74(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 19)))
            Dim addButton As BootstrapButton = Me.__BuildControl__control75()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 18)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As BootstrapGridViewCommandColumn
            Dim ctrl As BootstrapGridViewCommandColumn = New BootstrapGridViewCommandColumn()
            ctrl.FooterTemplate = New CompiledTemplateBuilder(AddressOf Me.__BuildControl__control74)
            ctrl.VisibleIndex = 0
            ctrl.ShowNewButtonInHeader = False
            ctrl.CssClasses.Cell = "myClass"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control78(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As BootstrapGridViewTextColumn
            Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
            ctrl.FieldName = "id"
            ctrl.ReadOnly = True
            ctrl.VisibleIndex = 1
            ctrl.Visible = False
            Me.__BuildControl__control78(ctrl.SettingsEditForm)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control80(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As BootstrapGridViewTextColumn
            Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
            ctrl.FieldName = "b_id"
            ctrl.ReadOnly = True
            ctrl.VisibleIndex = 2
            ctrl.Visible = False
            Me.__BuildControl__control80(ctrl.SettingsEditForm)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As BootstrapGridViewDateColumn
            Dim ctrl As BootstrapGridViewDateColumn = New BootstrapGridViewDateColumn()
            ctrl.Caption = "التاريخ"
            ctrl.FieldName = "date_"
            ctrl.ReadOnly = True
            ctrl.VisibleIndex = 4
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control84(ByVal __ctrl As TextBoxClientSideEvents)
            __ctrl.LostFocus = "OnLostFocus"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control83(ByVal __ctrl As BootstrapTextBoxProperties)
            Me.__BuildControl__control84(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As BootstrapGridViewTextColumn
            Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
            ctrl.Caption = "التفاصيل"
            ctrl.FieldName = "remarks"
            ctrl.VisibleIndex = 7
            ctrl.Width = New Unit(40.0R, UnitType.Percentage)
            Me.__BuildControl__control83(ctrl.PropertiesTextEdit)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control88(ByVal __ctrl As ButtonClientSideEvents)
            __ctrl.Click = "function(s,e) { " & vbCrLf &
                "                                                    " & vbCrLf &
                New String(ControlChars.Tab, 16) & "refresh_gv();" & vbCrLf &
                "                                                    " & vbCrLf &
                "                                                    }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As BootstrapButton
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
            Me.__BuildControl__control88(ctrl.ClientSideEvents)
            RemoveHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
            AddHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control86(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 19)))
            Dim refreshButton As BootstrapButton = Me.__BuildControl__control87()
            parser.AddParsedSubObject(refreshButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 18)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & New String(ControlChars.Tab, 20) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 21) & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf & New String(ControlChars.Tab, 22) & "<h5 class=""mt-0"">")
            literal.SetStaticString(1, " </h5>" & vbCrLf & New String(ControlChars.Tab, 22))
            literal.SetStaticString(2, "  ")
            literal.SetStaticString(3, vbCrLf & New String(ControlChars.Tab, 21) & "</div>" & vbCrLf & vbCrLf & New String(ControlChars.Tab, 20) & "</div>" & vbCrLf & New String(ControlChars.Tab, 19))
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control91
            Return literal
        End Function

        Public Sub __DataBind__control91(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As ListEditItemTemplateContainer = CType(literal.BindingContainer, ListEditItemTemplateContainer)
            literal.SetDataBoundString(0, System.Convert.ToString(System.Web.HttpUtility.HtmlEncode(MyBase.Eval("name")), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, System.Convert.ToString(System.Web.HttpUtility.HtmlEncode(MyBase.Eval("acc_no")), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, System.Convert.ToString(System.Web.HttpUtility.HtmlEncode(MyBase.Eval("gsm")), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As System.Web.UI.Control)
            Dim literal As DataBoundLiteralControl = Me.__BuildControl__control91()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control93(ByVal __ctrl As ComboBoxClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "         if(s.GetSelectedIndex()==-1) { " & vbCrLf &
                vbTab & "//add account" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & vbTab & "ASPxCallbackPanel1.PerformCallback(s.GetValue());//add  account" & New String(ControlChars.Tab, 15) & vbCrLf &
                vbTab & vbTab & vbTab & "}" & vbCrLf &
                "                        else{" & vbCrLf &
                "                        ASPxGridView1.batchEditApi.MoveFocusForward();" & vbCrLf &
                "                        }" & vbCrLf &
                "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As BootstrapListBoxField
            Dim field As BootstrapListBoxField = New BootstrapListBoxField()
            field.FieldName = "acc_no"
            field.SettingsMultiColumn.Caption = "رقم الحساب"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As BootstrapListBoxField
            Dim field As BootstrapListBoxField = New BootstrapListBoxField()
            field.FieldName = "name"
            field.SettingsMultiColumn.Caption = "إسم الحساب"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As BootstrapListBoxField
            Dim field As BootstrapListBoxField = New BootstrapListBoxField()
            field.FieldName = "gsm"
            field.SettingsMultiColumn.Caption = "التلفون"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control94(ByVal __ctrl As BootstrapListBoxFieldCollection)
            Dim accNoField As BootstrapListBoxField = Me.__BuildControl__control95()
            __ctrl.Add(accNoField)
            Dim nameField As BootstrapListBoxField = Me.__BuildControl__control96()
            __ctrl.Add(nameField)
            Dim phoneField As BootstrapListBoxField = Me.__BuildControl__control97()
            __ctrl.Add(phoneField)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control89(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(AddressOf Me.__BuildControl__control90)
            __ctrl.DataSourceID = "SqlDataSource_accounts"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "cus_name"
            __ctrl.DropDownStyle = DropDownStyle.DropDownList
            __ctrl.TextFormatString = "{1}"
            __ctrl.EnableCallbackMode = True
            Me.__BuildControl__control92(__ctrl.ValidationSettings)
            Me.__BuildControl__control93(__ctrl.ClientSideEvents)
            Me.__BuildControl__control94(__ctrl.Fields)
            RemoveHandler __ctrl.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
            AddHandler __ctrl.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As BootstrapGridViewComboBoxColumn
            Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
            ctrl.FooterTemplate = New CompiledTemplateBuilder(AddressOf Me.__BuildControl__control86)
            ctrl.Caption = "إسم الحساب"
            ctrl.FieldName = "cus_name"
            ctrl.Width = New Unit(25.0R, UnitType.Percentage)
            ctrl.VisibleIndex = 3
            Me.__BuildControl__control89(ctrl.PropertiesComboBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control99(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.DataSourceID = "SqlDataSource_curr"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "curr_name"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control98() As BootstrapGridViewComboBoxColumn
            Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
            ctrl.Caption = "العملة"
            ctrl.FieldName = "curr_name"
            ctrl.VisibleIndex = 6
            ctrl.Width = New Unit(10.0R, UnitType.Percentage)
            Me.__BuildControl__control99(ctrl.PropertiesComboBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control101(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.DataSourceID = "SqlDataSource_cc_cus"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "cc_cus_id"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As BootstrapGridViewComboBoxColumn
            Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
            ctrl.Caption = "مركز التكلفة"
            ctrl.FieldName = "cc_cus_id"
            ctrl.VisibleIndex = 6
            ctrl.Width = New Unit(15.0R, UnitType.Percentage)
            ctrl.Visible = False
            Me.__BuildControl__control101(ctrl.PropertiesComboBox)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As BootstrapGridViewTextColumn
            Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
            ctrl.Caption = "رقم الشيك"
            ctrl.FieldName = "cheque_no"
            ctrl.VisibleIndex = 6
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control104(ByVal __ctrl As BootstrapDateEditProperties)
            __ctrl.ClientInstanceName = "date_"
            __ctrl.DisplayFormatString = "yyyy-MM-dd"
            __ctrl.EditFormat = EditFormat.Date
            __ctrl.EditFormatString = "yyyy-MM-dd"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As BootstrapGridViewDateColumn
            Dim ctrl As BootstrapGridViewDateColumn = New BootstrapGridViewDateColumn()
            ctrl.Caption = "تاريخ الشيك"
            ctrl.FieldName = "cheque_date"
            ctrl.VisibleIndex = 6
            ctrl.Visible = False
            ctrl.PropertiesDateEdit.EditFormatString = "yyyy-MM-dd"
            Me.__BuildControl__control104(ctrl.PropertiesDateEdit)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As ASPxLabel
            Dim ctrl As ASPxLabel = New ASPxLabel()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "labelSum"
            ctrl.ClientInstanceName = "labelSum"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control107
            Return ctrl
        End Function

        Public Sub __DataBinding__control107(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim label As ASPxLabel = CType(sender, ASPxLabel)
            Dim container As GridViewFooterCellTemplateContainer = CType(label.BindingContainer, GridViewFooterCellTemplateContainer)
            label.Text = System.Convert.ToString(MyBase.format_number(MyBase.GetTotalSummaryValue()), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As DataBoundLiteralControl
            Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & New String(ControlChars.Tab, 19))
            literal.SetStaticString(1, vbCrLf & New String(ControlChars.Tab, 18))
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control108
            Return literal
        End Function

        Public Sub __DataBind__control108(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As GridViewFooterCellTemplateContainer = CType(literal.BindingContainer, GridViewFooterCellTemplateContainer)
            literal.SetDataBoundString(0, System.Convert.ToString(Me.curr.Text, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control106(ByVal __ctrl As System.Web.UI.Control)
            Dim sumLabel As ASPxLabel = Me.__BuildControl__control107()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(sumLabel)
            Dim currText As DataBoundLiteralControl = Me.__BuildControl__control108()
            parser.AddParsedSubObject(currText)
            __ctrl.SetRenderMethodDelegate(AddressOf Me.__Render__control106)
        End Sub

        Private Sub __Render__control106(ByVal __w As HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            __w.Write(vbCrLf & New String(ControlChars.Tab, 19))
            __w.Write(Global.Resources.Resource.total)
            __w.Write(vbCrLf & New String(ControlChars.Tab, 19))
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control110(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control109(ByVal __ctrl As BootstrapSpinEditProperties)
            __ctrl.DisplayFormatString = "g"
            Me.__BuildControl__control110(__ctrl.ValidationSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As BootstrapGridViewSpinEditColumn
            Dim ctrl As BootstrapGridViewSpinEditColumn = New BootstrapGridViewSpinEditColumn()
            ctrl.FooterTemplate = New CompiledTemplateBuilder(AddressOf Me.__BuildControl__control106)
            ctrl.Caption = "المبلغ"
            ctrl.FieldName = "amount"
            ctrl.VisibleIndex = 5
            ctrl.Width = New Unit(20.0R, UnitType.Percentage)
            Me.__BuildControl__control109(ctrl.PropertiesSpinEdit)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control111() As BootstrapGridViewTextColumn
            Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
            ctrl.Caption = "curr_price"
            ctrl.FieldName = "curr_price"
            ctrl.VisibleIndex = 8
            ctrl.Visible = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As BootstrapGridViewCommandColumn
            Dim ctrl As BootstrapGridViewCommandColumn = New BootstrapGridViewCommandColumn()
            ctrl.ShowDeleteButton = True
            ctrl.VisibleIndex = 9
            ctrl.CssClasses.Cell = "myClass"
            ctrl.ButtonRenderMode = GridCommandButtonRenderMode.Image
            ctrl.Name = "command"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As BootstrapGridViewColumnCollection)
            Dim addColumn As BootstrapGridViewCommandColumn = Me.__BuildControl__control73()
            __ctrl.Add(addColumn)
            Dim idColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control77()
            __ctrl.Add(idColumn)
            Dim bIdColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control79()
            __ctrl.Add(bIdColumn)
            Dim dateColumn As BootstrapGridViewDateColumn = Me.__BuildControl__control81()
            __ctrl.Add(dateColumn)
            Dim remarksColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control82()
            __ctrl.Add(remarksColumn)
            Dim accountColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control85()
            __ctrl.Add(accountColumn)
            Dim currColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control98()
            __ctrl.Add(currColumn)
            Dim costCenterColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control100()
            __ctrl.Add(costCenterColumn)
            Dim chequeNoColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control102()
            __ctrl.Add(chequeNoColumn)
            Dim chequeDateColumn As BootstrapGridViewDateColumn = Me.__BuildControl__control103()
            __ctrl.Add(chequeDateColumn)
            Dim amountColumn As BootstrapGridViewSpinEditColumn = Me.__BuildControl__control105()
            __ctrl.Add(amountColumn)
            Dim currPriceColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control111()
            __ctrl.Add(currPriceColumn)
            Dim commandColumn As BootstrapGridViewCommandColumn = Me.__BuildControl__control112()
            __ctrl.Add(commandColumn)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As ASPxSummaryItem
            Dim item As ASPxSummaryItem = New ASPxSummaryItem()
            item.FieldName = "curr_price"
            item.SummaryType = DevExpress.Data.SummaryItemType.Sum
            item.Tag = "C2_Sum"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control113(ByVal __ctrl As ASPxSummaryItemCollection)
            Dim sumItem As ASPxSummaryItem = Me.__BuildControl__control114()
            __ctrl.Add(sumItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As BootstrapGridView
            Dim ctrl As BootstrapGridView = New BootstrapGridView()
            Me.ASPxGridView1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxGridView1"
            ctrl.AutoGenerateColumns = False
            ctrl.ClientInstanceName = "ASPxGridView1"
            ctrl.EnableRowsCache = False
            ctrl.DataSourceID = "SqlDataSource_gv"
            ctrl.KeyFieldName = "id"
            Me.__BuildControl__control67(ctrl.ClientSideEvents)
            Me.__BuildControl__control68(ctrl.SettingsEditing)
            Me.__BuildControl__control70(ctrl.Settings)
            Me.__BuildControl__control71(ctrl.SettingsBehavior)
            Me.__BuildControl__control72(ctrl.Columns)
            Me.__BuildControl__control113(ctrl.TotalSummary)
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
            RemoveHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
            AddHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
            RemoveHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            AddHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            RemoveHandler ctrl.StartRowEditing, AddressOf MyBase.ASPxGridView1_StartRowEditing
            AddHandler ctrl.StartRowEditing, AddressOf MyBase.ASPxGridView1_StartRowEditing
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "comp_id"
            param.DefaultValue = "0"
            param.SessionField = "comp_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control115(ByVal __ctrl As ParameterCollection)
            Dim compParam As SessionParameter = Me.__BuildControl__control116()
            __ctrl.Add(compParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_cc_cus() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource_cc_cus = ctrl
            ctrl.ID = "SqlDataSource_cc_cus"
            ctrl.CancelSelectOnNullParameter = True
            ctrl.SelectCommand = "select id,name,id cc_cus_id" & vbCrLf &
                "from cc_customers " & vbCrLf &
                "where comp_id=@comp_id" & vbCrLf
            Me.__BuildControl__control115(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "comp_id"
            param.DefaultValue = "0"
            param.SessionField = "comp_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As ControlParameter
            Dim param As ControlParameter = New ControlParameter()
            param.Name = "fund_name"
            param.DefaultValue = "0"
            param.ControlID = "fund_name"
            param.PropertyName = "Text"
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control117(ByVal __ctrl As ParameterCollection)
            Dim compParam As SessionParameter = Me.__BuildControl__control118()
            __ctrl.Add(compParam)
            Dim fundParam As ControlParameter = Me.__BuildControl__control119()
            __ctrl.Add(fundParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_accounts() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource_accounts = ctrl
            ctrl.ID = "SqlDataSource_accounts"
            ctrl.CancelSelectOnNullParameter = True
            ctrl.SelectCommand = "select id,name,id cus_name,acc_no,gsm" & vbCrLf &
                "from customers " & vbCrLf &
                "where comp_id=@comp_id" & vbCrLf &
                "and name!=@fund_name"
            Me.__BuildControl__control117(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 15)))
            Dim grid As BootstrapGridView = Me.__BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 15)))
            Dim costCenterSource As SqlDataSource = Me.__BuildControlSqlDataSource_cc_cus()
            parser.AddParsedSubObject(costCenterSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 15)))
            Dim accountsSource As SqlDataSource = Me.__BuildControlSqlDataSource_accounts()
            parser.AddParsedSubObject(accountsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 14)))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control65(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control66()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As BootstrapLayoutItem
            Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
            ctrl.ColSpanMd = 12
            ctrl.Caption = ""
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            Me.__BuildControl__control65(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim gridItem As BootstrapLayoutItem = Me.__BuildControl__control64()
            __ctrl.Add(gridItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As BootstrapLayoutGroup
            Dim ctrl As BootstrapLayoutGroup = New BootstrapLayoutGroup()
            ctrl.Caption = "من حسابات:"
            ctrl.ColSpanMd = 12
            ctrl.Name = "form_accounts"
            ctrl.CssClasses.Group = "p-0 m-0"
            ctrl.CssClasses.GroupContainer = "p-0 m-0"
            ctrl.CssClasses.GroupHeader = "p-0 m-0"
            ctrl.CssClasses.GroupContent = "p-0 m-0"
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
            Me.__BuildControl__control63(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim refNoItem As BootstrapLayoutItem = Me.__BuildControl__control13()
            __ctrl.Add(refNoItem)
            Dim dateItem As BootstrapLayoutItem = Me.__BuildControl__control19()
            __ctrl.Add(dateItem)
            Dim fundItem As BootstrapLayoutItem = Me.__BuildControl__control25()
            __ctrl.Add(fundItem)
            Dim costCenterItem As BootstrapLayoutItem = Me.__BuildControl__control32()
            __ctrl.Add(costCenterItem)
            Dim typeItem As BootstrapLayoutItem = Me.__BuildControl__control38()
            __ctrl.Add(typeItem)
            Dim currItem As BootstrapLayoutItem = Me.__BuildControl__control43()
            __ctrl.Add(currItem)
            Dim payItem As BootstrapLayoutItem = Me.__BuildControl__control52()
            __ctrl.Add(payItem)
            Dim remarksItem As BootstrapLayoutItem = Me.__BuildControl__control56()
            __ctrl.Add(remarksItem)
            Dim trIdItem As BootstrapLayoutItem = Me.__BuildControl__control59()
            __ctrl.Add(trIdItem)
            Dim accountsGroup As BootstrapLayoutGroup = Me.__BuildControl__control62()
            __ctrl.Add(accountsGroup)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control120(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As BootstrapLayoutGroup
            Dim ctrl As BootstrapLayoutGroup = New BootstrapLayoutGroup()
            ctrl.Caption = "سند قبض"
            ctrl.ColSpanMd = 12
            ctrl.ColSpanSm = 12
            ctrl.Name = "form_title"
            ctrl.CssClasses.Group = "p-0 m-0"
            ctrl.CssClasses.GroupContainer = "p-0 m-0"
            ctrl.CssClasses.GroupContent = "p-0 m-0"
            ctrl.Decoration = BootstrapLayoutGroupDecoration.Default
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Right
            Me.__BuildControl__control12(ctrl.Items)
            Me.__BuildControl__control120(ctrl.SettingsItemCaptions)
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
        Private Sub __BuildControl__control121(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control122(ByVal __ctrl As BootstrapLayoutGroupItemSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1() As BootstrapFormLayout
            Dim ctrl As BootstrapFormLayout = New BootstrapFormLayout()
            Me.ASPxFormLayout1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxFormLayout1"
            ctrl.ShowItemCaptionColon = False
            ctrl.ClientInstanceName = "ASPxFormLayout1"
            ctrl.DataSourceID = "SqlDataSource1"
            Me.__BuildControl__control6(ctrl.CssClasses)
            Me.__BuildControl__control7(ctrl.Items)
            Me.__BuildControl__control121(ctrl.SettingsItemCaptions)
            Me.__BuildControl__control122(ctrl.SettingsItems)
            RemoveHandler ctrl.DataBinding, AddressOf MyBase.ASPxFormLayout1_DataBinding
            AddHandler ctrl.DataBinding, AddressOf MyBase.ASPxFormLayout1_DataBinding
            RemoveHandler ctrl.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
            AddHandler ctrl.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_cash_account() As usercontrols_add_cash_account_ascx
            Dim ctrl As usercontrols_add_cash_account_ascx = New usercontrols_add_cash_account_ascx()
            Me.add_cash_account = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_cash_account"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_account() As usercontrols_add_account_ascx
            Dim ctrl As usercontrols_add_account_ascx = New usercontrols_add_account_ascx()
            Me.add_account = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_account"
            RemoveHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
            AddHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_curr_price() As usercontrols_add_curr_price_ascx
            Dim ctrl As usercontrols_add_curr_price_ascx = New usercontrols_add_curr_price_ascx()
            Me.add_curr_price = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_curr_price"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_curr_price_tr() As usercontrols_add_curr_price_tr_ascx
            Dim ctrl As usercontrols_add_curr_price_tr_ascx = New usercontrols_add_curr_price_tr_ascx()
            Me.add_curr_price_tr = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_curr_price_tr"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ContentControl
            Dim ctrl As ContentControl = New ContentControl()
            ctrl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 6)))
            Dim compIdBox As BootstrapTextBox = Me.__BuildControlh_comp_id()
            parser.AddParsedSubObject(compIdBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 6) & "<div class=""row fixed-top m-0 p-0 card"">" & vbCrLf & New String(ControlChars.Tab, 7) & "<div class=""col-12"">" & vbCrLf & New String(ControlChars.Tab, 7)))
            Dim headerBill As usercontrols_header_bill_ascx = Me.__BuildControlheader_bill()
            parser.AddParsedSubObject(headerBill)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 9) & "</div>" & vbCrLf & vbCrLf & New String(ControlChars.Tab, 7) & "</div>" & vbCrLf & New String(ControlChars.Tab, 7) & vbCrLf & New String(ControlChars.Tab, 6)))
            Dim formLayout As BootstrapFormLayout = Me.__BuildControlASPxFormLayout1()
            parser.AddParsedSubObject(formLayout)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 6)))
            Dim cashAccount As usercontrols_add_cash_account_ascx = Me.__BuildControladd_cash_account()
            parser.AddParsedSubObject(cashAccount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 6)))
            Dim addAccount As usercontrols_add_account_ascx = Me.__BuildControladd_account()
            parser.AddParsedSubObject(addAccount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 6)))
            Dim currPrice As usercontrols_add_curr_price_ascx = Me.__BuildControladd_curr_price()
            parser.AddParsedSubObject(currPrice)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 6)))
            Dim currPriceTr As usercontrols_add_curr_price_tr_ascx = Me.__BuildControladd_curr_price_tr()
            parser.AddParsedSubObject(currPriceTr)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 5)))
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

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf() As ASPxHiddenField
            Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
            Me.hf = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf"
            ctrl.ClientInstanceName = "hf"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_opt() As ASPxHiddenField
            Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
            Me.hf_opt = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_opt"
            ctrl.ClientInstanceName = "hf_opt"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_bill_id_() As ASPxHiddenField
            Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
            Me.hf_bill_id_ = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_bill_id_"
            ctrl.ClientInstanceName = "hf_bill_id_"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control124() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "user_id"
            param.SessionField = "user_id"
            param.DefaultValue = "0"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control125() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "session_id"
            param.SessionField = "session_id"
            param.DefaultValue = "-1"
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control126() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "tr_type"
            param.SessionField = "tr_type"
            param.DefaultValue = "-1"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "comp_id"
            param.SessionField = "comp_id"
            param.DefaultValue = "-1"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "round_"
            param.SessionField = "round_"
            param.DefaultValue = "5"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control123(ByVal __ctrl As ParameterCollection)
            Dim userParam As SessionParameter = Me.__BuildControl__control124()
            __ctrl.Add(userParam)
            Dim sessionParam As SessionParameter = Me.__BuildControl__control125()
            __ctrl.Add(sessionParam)
            Dim typeParam As SessionParameter = Me.__BuildControl__control126()
            __ctrl.Add(typeParam)
            Dim compParam As SessionParameter = Me.__BuildControl__control127()
            __ctrl.Add(compParam)
            Dim roundParam As SessionParameter = Me.__BuildControl__control128()
            __ctrl.Add(roundParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_gv() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource_gv = ctrl
            ctrl.ID = "SqlDataSource_gv"
            ctrl.CancelSelectOnNullParameter = True
            ctrl.SelectCommand = "select a.no_ id, b.id b_id,b.id::text cus_name,a.date_," & vbCrLf &
                "round((case when a.cus_id=b.id then a.out else 0 end),@round_) cr_amount," & vbCrLf &
                "round((case when a.t_cus_id=b.id then a.out else 0 end),@round_) db_amount" & vbCrLf &
                New String(ControlChars.Tab, 4) & ",round(a.out,@round_) amount" & vbCrLf &
                ",a.remarks," & vbCrLf &
                "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
                "c.id curr_name,c.name curr,a.p_ref_no,a.p_date,a.p_curr_id," & vbCrLf &
                New String(ControlChars.Tab, 4) & "round(a.p_amount,@round_) p_amount,a.tr_type," & vbCrLf &
                " round((case when (a.t_cus_id=b.id) then -1*a.out*" & vbCrLf &
                "(case when a.curr_price=0 then 1 else" & vbCrLf &
                "a.curr_price end )" & vbCrLf &
                "/(case when a.p_curr_price=0 then 1 else" & vbCrLf &
                "a.p_curr_price end ) else  (a.in_*a.out*(case when a.curr_price=0 then 1 else" & vbCrLf &
                "a.curr_price end )/(case when a.p_curr_price=0 then 1 else" & vbCrLf &
                "a.p_curr_price end )) end),@round_) curr_price,a.cc_cus_id,a.cheque_no,a.cheque_date" & vbCrLf &
                "from tr_p_temps a,customers b,currency c,companies d " & vbCrLf &
                "where (a.cus_id=b.id or a.t_cus_id=b.id)" & vbCrLf &
                "and b.comp_id=d.id" & vbCrLf &
                "and a.bill_id=-3" & vbCrLf &
                "and a.curr_id=c.id" & vbCrLf &
                "and a.user_id=@user_id and a.session_id=@session_id and a.tr_type=@tr_type" & vbCrLf &
                "and d.id=@comp_id" & vbCrLf &
                " order by a.no_ "
            Me.__BuildControl__control123(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "comp_id"
            param.SessionField = "comp_id"
            param.DefaultValue = "-1"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control131() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "tr_id"
            param.SessionField = "doc_tr_id"
            param.DefaultValue = "-1"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As SessionParameter
            Dim param As SessionParameter = New SessionParameter()
            param.Name = "tr_type"
            param.SessionField = "tr_type"
            param.DefaultValue = "5"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control129(ByVal __ctrl As ParameterCollection)
            Dim compParam As SessionParameter = Me.__BuildControl__control130()
            __ctrl.Add(compParam)
            Dim trIdParam As SessionParameter = Me.__BuildControl__control131()
            __ctrl.Add(trIdParam)
            Dim typeParam As SessionParameter = Me.__BuildControl__control132()
            __ctrl.Add(typeParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As SqlDataSource
            Dim ctrl As SqlDataSource = New SqlDataSource()
            Me.SqlDataSource1 = ctrl
            ctrl.ID = "SqlDataSource1"
            ctrl.CancelSelectOnNullParameter = True
            ctrl.SelectCommand = "select a.no_ id, b.id b_id,a.date_,a.in_,a.out,a.remarks,a.cash_id," & vbCrLf &
                "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name,a.cash_id fund_name2," & vbCrLf &
                "c.name curr_name,a.p_ref_no,a.p_date,a.p_curr_id,a.p_amount,a.tr_type,a.p_remarks,c.id curr,a.p_id" & vbCrLf &
                "        ,a.p_cc_cus_id,a.pay_id" & vbCrLf &
                "from tr_p_temps a,customers b,currency c,companies d " & vbCrLf &
                "where a.cus_id=b.id and b.comp_id=d.id" & vbCrLf &
                "and a.bill_id=-3" & vbCrLf &
                "and a.p_curr_id=c.id" & vbCrLf &
                "and d.id=@comp_id and a.p_id=@tr_id and a.tr_type=@tr_type"
            Me.__BuildControl__control129(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_transactions_doc_in_ascx)
            Dim scriptsHolder As PlaceHolder = Me.__BuildControl__control2()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(scriptsHolder)
            Dim callbackPanel As BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel1()
            parser.AddParsedSubObject(callbackPanel)
            Dim hiddenField As ASPxHiddenField = Me.__BuildControlhf()
            parser.AddParsedSubObject(hiddenField)
            Dim optField As ASPxHiddenField = Me.__BuildControlhf_opt()
            parser.AddParsedSubObject(optField)
            Dim billIdField As ASPxHiddenField = Me.__BuildControlhf_bill_id_()
            parser.AddParsedSubObject(billIdField)
            Dim gridSource As SqlDataSource = Me.__BuildControlSqlDataSource_gv()
            parser.AddParsedSubObject(gridSource)
            Dim formSource As SqlDataSource = Me.__BuildControlSqlDataSource1()
            parser.AddParsedSubObject(formSource)
            __ctrl.SetRenderMethodDelegate(AddressOf Me.__Render__control1)
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf & vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf & vbTab & vbTab & "id=""container"">" & vbCrLf & vbCrLf & vbTab & vbTab & "<div class=""col w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab)
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & vbTab & vbTab & vbTab)
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & vbTab & vbTab & vbTab)
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & vbTab & vbTab & vbTab)
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & vbTab & vbTab & vbTab)
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & vbTab & vbTab & vbTab)
            parameterContainer.Controls(6).RenderControl(__w)
            __w.Write(vbCrLf & vbTab & vbTab & vbTab & "<p style=""direction: rtl; display: none; font-style: normal; font-size: 14px; color: mediumblue"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab)
            __w.Write(Global.Resources.Resource.shortcuts2)
            __w.Write(vbCrLf & vbTab & vbTab & vbTab & "</p>" & vbCrLf & vbCrLf & vbTab & vbTab & "</div>" & vbCrLf & vbTab & "</div>" & vbCrLf & vbCrLf & "</div>" & vbCrLf & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
