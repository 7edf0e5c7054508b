Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_transactions_daily_ascx
        Inherits Global.userControls_transactions_daily

        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/transactions_daily.ascx"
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
        Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
            Dim c As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
            c.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control2))
            Return c
        End Function

        Private Sub __Render__control2(__w As System.Web.UI.HtmlTextWriter, parameterContainer As System.Web.UI.Control)
            Dim e As System.Web.UI.HtmlTextWriter = __w
            Dim c As String() = New String(0) {}
            c(0) = "~/bundles/js_jquery_min"
            e.Write(System.Web.HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render(c)))
            Dim f As System.Web.UI.HtmlTextWriter = __w
            Dim d As String() = New String(0) {}
            d(0) = "~/bundles/js_doc_edit"
            f.Write(System.Web.HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render(d)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(__ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
                vbTab & "//alert('finish');" & vbCrLf &
                "           // alert(s.cpAmount);" & vbCrLf &
                "                   if (s.cp_redirect) {  " & vbCrLf &
                "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
                "        delete (s.cp_redirect);  " & vbCrLf &
                "    }" & vbCrLf &
                " else if(s.cp_add_account)" & vbCrLf &
                "{" & vbCrLf &
                " " & vbCrLf &
                "add_account_screen(s.cp_add_account,s.cp_comp_id);//in doc_edit.js" & vbCrLf &
                "delete (s.cp_add_account);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & StrDup(6, vbTab) & vbCrLf &
                "}" & vbCrLf &
                "else if(s.cp_add_curr)" & vbCrLf &
                "{" & vbCrLf &
                " " & vbCrLf &
                "add_curr_price_screen(s.cp_add_curr,s.cp_comp_id,s.cp_add_curr_date); //in doc_edit.js" & vbCrLf &
                "delete (s.cp_add_curr);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & vbTab & vbCrLf &
                "delete (s.cp_add_curr_date);" & StrDup(6, vbTab) & vbCrLf &
                "}" & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlh_comp_id() As DevExpress.Web.Bootstrap.BootstrapTextBox
            Dim c As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
            Me.h_comp_id = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "h_comp_id"
            c.ClientVisible = False
            c.ClientInstanceName = "h_comp_id"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlheader_bill() As usercontrols_header_bill_ascx
            Dim c As usercontrols_header_bill_ascx = New usercontrols_header_bill_ascx()
            Me.header_bill = c
            c.InitializeAsUserControl(Me.Page)
            c.ID = "header_bill"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(__ctrl As DevExpress.Web.Bootstrap.BootstrapFormLayoutCssClasses)
            __ctrl.Control = "p-0 m-0 py-5"
            __ctrl.ItemControl = "p-0 m-0"
            __ctrl.Item = "p-0 m-0"
            __ctrl.ItemCaption = "p-0 m-0"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1_E1() As DevExpress.Web.Bootstrap.BootstrapSpinEdit
            Dim c As DevExpress.Web.Bootstrap.BootstrapSpinEdit = New DevExpress.Web.Bootstrap.BootstrapSpinEdit()
            Me.ASPxFormLayout1_E1 = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "ASPxFormLayout1_E1"
            Dim e As DevExpress.Web.Bootstrap.BootstrapSpinEdit = c
            Dim d As Integer() = New Integer(3) {}
            e.Number = New Decimal(d)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(11, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapSpinEdit = __BuildControlASPxFormLayout1_E1()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(10, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control10()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            c.FieldName = "id"
            c.Visible = False
            __BuildControl__control9(c.ContentCollection)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(__ctrl As DevExpress.Web.Bootstrap.BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = False
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldoc_ref_no() As DevExpress.Web.Bootstrap.BootstrapSpinEdit
            Dim c As DevExpress.Web.Bootstrap.BootstrapSpinEdit = New DevExpress.Web.Bootstrap.BootstrapSpinEdit()
            Me.doc_ref_no = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "doc_ref_no"
            c.ClientInstanceName = "doc_ref_no"
            __BuildControl__control16(c.SpinButtons)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapSpinEdit = __BuildControldoc_ref_no()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control15()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            c.Caption = "رقم القيد"
            c.FieldName = "p_ref_no"
            c.ColSpanMd = 2
            c.ColSpanSm = 2
            __BuildControl__control14(c.ContentCollection)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(__ctrl As DevExpress.Web.DateEditClientSideEvents)
            __ctrl.DateChanged = "function(s, e) {" & vbCrLf &
                "if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
                "            }" & vbCrLf &
                vbTab & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(__ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(__ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            __BuildControl__control22(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldate_() As DevExpress.Web.Bootstrap.BootstrapDateEdit
            Dim c As DevExpress.Web.Bootstrap.BootstrapDateEdit = New DevExpress.Web.Bootstrap.BootstrapDateEdit()
            Me.date_ = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "date_"
            c.ClientInstanceName = "date_"
            c.EditFormatString = "yyyy-MM-dd"
            c.DisplayFormatString = "yyyy-MM-dd"
            __BuildControl__control20(CType(c, DevExpress.Web.ASPxDateEdit).ClientSideEvents)
            __BuildControl__control21(c.ValidationSettings)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapDateEdit = __BuildControldate_()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control19()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            c.Caption = "التاريخ"
            c.FieldName = "date_"
            c.ColSpanMd = 2
            c.ColSpanSm = 2
            __BuildControl__control18(c.ContentCollection)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As DevExpress.Web.Bootstrap.BootstrapEditButton
            Dim c As DevExpress.Web.Bootstrap.BootstrapEditButton = New DevExpress.Web.Bootstrap.BootstrapEditButton()
            c.ToolTip = "سعر الصرف"
            c.IconCssClass = "fa fa-dollar"
            c.Position = DevExpress.Web.ButtonsPosition.Left
            c.ClientVisible = False
            c.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Warning
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(__ctrl As DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
            Dim c As DevExpress.Web.Bootstrap.BootstrapEditButton = __BuildControl__control27()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(__ctrl As DevExpress.Web.ComboBoxClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                vbTab & "if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                " ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
                vbCrLf &
                "            }" & vbCrLf &
                "}"
            __ctrl.ButtonClick = "function(s, e) {" & vbCrLf &
                "                                                //alert('click-'+tr_id.GetValue());" & vbCrLf &
                "hf_bill_id.Set('cpVal','-2');" & vbCrLf &
                vbCrLf &
                "ASPxCallbackPanel_curr_list.PerformCallback(-1);" & vbCrLf &
                "// pcMain_curr_list.Show();" & vbCrLf &
                "  " & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(__ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(__ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            __BuildControl__control30(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlcurr() As DevExpress.Web.Bootstrap.BootstrapComboBox
            Dim c As DevExpress.Web.Bootstrap.BootstrapComboBox = New DevExpress.Web.Bootstrap.BootstrapComboBox()
            Me.curr = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "curr"
            c.ClientInstanceName = "curr"
            c.ValueType = GetType(Integer)
            c.DataSourceID = "SqlDataSource_curr"
            c.TextField = "name"
            c.ValueField = "curr"
            __BuildControl__control26(c.Buttons)
            __BuildControl__control28(CType(c, DevExpress.Web.ASPxComboBox).ClientSideEvents)
            __BuildControl__control29(c.ValidationSettings)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_curr() As System.Web.UI.WebControls.SqlDataSource
            Dim c As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            Me.SqlDataSource_curr = c
            c.ID = "SqlDataSource_curr"
            c.SelectCommand = "select id,name,id curr_name,id curr from currency order by id"
            c.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapComboBox = __BuildControlcurr()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
            Dim f As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_curr()
            d.AddParsedSubObject(f)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control25()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            c.Caption = "العملة"
            c.FieldName = "curr"
            c.ColSpanMd = 2
            c.ColSpanSm = 2
            __BuildControl__control24(c.ContentCollection)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlremarks() As DevExpress.Web.Bootstrap.BootstrapTextBox
            Dim c As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
            Me.remarks = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "remarks"
            c.ClientInstanceName = "remarks"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapTextBox = __BuildControlremarks()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control33()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            c.Caption = "البيان"
            c.ColSpanMd = 6
            c.ColSpanSm = 6
            c.FieldName = "p_remarks"
            c.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Right
            __BuildControl__control32(c.ContentCollection)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltr_id() As DevExpress.Web.Bootstrap.BootstrapTextBox
            Dim c As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
            Me.tr_id = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "tr_id"
            c.ClientInstanceName = "tr_id"
            c.ClientVisible = False
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(13, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapTextBox = __BuildControltr_id()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(12, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control36()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            c.Caption = ""
            c.FieldName = "p_id"
            c.ColSpanMd = 12
            c.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            __BuildControl__control35(c.ContentCollection)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(__ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            __ctrl.Init = "OnInit"
            __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
            __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
            __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
            __ctrl.FocusedCellChanging = "FocusedCellChanging"
            __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving_daily"
            __ctrl.RowClick = "onRowClick"
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
                vbTab & " // alert(isNewClicked+':'+s.cpHasErrors+':'+s.cpAddAccount);" & vbCrLf &
                "          " & vbCrLf &
                "            if (s.cpAddAccount) {  " & vbCrLf &
                "         " & vbCrLf &
                "            //ASPxGridView1.CancelEdit();" & vbCrLf &
                "             //restore_values(ASPxGridView1);" & vbCrLf &
                "            // alert(s.cpCusName);" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(s.cpCusName);//add unkown account" & vbTab & vbCrLf &
                "            screen_id=1;" & vbCrLf &
                "        delete s.cpAddAccount;  " & vbCrLf &
                "            }" & vbCrLf &
                "            else if ( s.cpHasErrors)" & vbCrLf &
                "            {" & vbCrLf &
                "            //alert('restore_values');" & vbCrLf &
                "            restore_values(ASPxGridView1);" & vbCrLf &
                "            }" & vbCrLf &
                "            " & vbCrLf &
                "          if(save_update)//to avoid double refresh" & vbCrLf &
                "            {" & vbCrLf &
                "            save_update=false;" & vbCrLf &
                "            if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "                  //  alert('save_update');" & vbCrLf &
                "               save=true;//to avoid new row in init gv" & vbCrLf &
                "                                                        " & vbCrLf &
                vbTab & "            ASPxCallbackPanel1.PerformCallback(1);" & vbTab & vbCrLf &
                "            }" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            if(print_update)//to avoid double refresh" & vbCrLf &
                "            {" & vbCrLf &
                "          " & vbCrLf &
                "             print_update=false;" & vbCrLf &
                "            if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                  " & vbCrLf &
                "               save=true;//to avoid new row in init gv" & vbCrLf &
                "                                                        " & vbCrLf &
                vbTab & "            ASPxCallbackPanel1.PerformCallback(13);" & vbTab & vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "          //   SetButtonsVisibility(s);" & vbCrLf &
                "      if (isNewClicked == true) {" & vbCrLf &
                "                isNewClicked = false;" & vbCrLf &
                "            ASPxGridView1.AddNewRow();" & vbCrLf &
                "             fire_update = false;//reset update//2023-08" & vbCrLf &
                "            parent.lost_flag=true;//2023-08//for confirm change" & vbCrLf &
                "               // hf2.Set('isNewClicked', true);" & vbCrLf &
                "            }" & vbCrLf &
                "       //bootstrap issue" & vbCrLf &
                "else if (s.cpNew) {  " & vbCrLf &
                "ASPxGridView1.CancelEdit();" & vbCrLf &
                "fire_update = false;//reset update//2023-08" & vbCrLf &
                "lost_flag=true;//2023-08//for confirm change" & vbCrLf &
                "delete s.cpNew; " & vbCrLf &
                "if(print_==false)" & vbCrLf &
                "{" & vbCrLf &
                "ASPxGridView1.AddNewRow();" & vbCrLf &
                "}" & vbCrLf &
                "else" & vbCrLf &
                "{" & vbCrLf &
                "print_ =false;" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(13);//print and save" & vbCrLf &
                "}" & vbCrLf &
                " " & vbCrLf &
                "}" & vbCrLf &
                "else if(print_==true)" & vbCrLf &
                "{" & vbCrLf &
                "print_ =false;" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(5);//print " & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                "  if(s.cp_add_curr) //for insert_row and update_row" & vbCrLf &
                "{" & vbCrLf &
                " " & vbCrLf &
                "add_curr_price_screen(s.cp_add_curr,s.cp_comp_id,s.cp_add_curr_date); //in doc_edit.js" & vbCrLf &
                "delete (s.cp_add_curr);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & vbTab & vbCrLf &
                "delete (s.cp_add_curr_date);" & StrDup(6, vbTab) & vbCrLf &
                "}  " & vbCrLf &
                " if(s.cp_show_curr_price)" & vbCrLf &
                "  {" & vbCrLf &
                "   // curr_price_list.SetVisible(s.cp_show_curr_price);" & vbCrLf &
                "curr.SetButtonVisible(0,s.cp_show_curr_price);" & vbCrLf &
                vbCrLf &
                "     delete (s.cp_show_curr_price);       " & vbCrLf &
                "  }" & vbCrLf &
                "            " & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(__ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBatchEditSettings)
            __ctrl.ShowConfirmOnLosingChanges = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(__ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewEditingSettings)
            __ctrl.Mode = DevExpress.Web.GridViewEditingMode.Batch
            __ctrl.NewItemRowPosition = DevExpress.Web.GridViewNewItemRowPosition.Bottom
            __BuildControl__control42(__ctrl.BatchEditSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(__ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSettings)
            __ctrl.ShowFooter = True
            __ctrl.ShowStatusBar = DevExpress.Web.GridViewStatusBarMode.Hidden
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(__ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
            __ctrl.ConfirmDelete = True
            __ctrl.AllowFocusedRow = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(__ctrl As DevExpress.Web.ButtonClientSideEvents)
            __ctrl.Click = "function(s,e) { new_row();}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim c As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
            c.TemplateControl = Me
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "btnAdd"
            c.Text = ""
            c.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Secondary
            c.CssClasses.Icon = "fa fa-plus"
            c.ClientInstanceName = "btnAdd"
            c.AutoPostBack = False
            __BuildControl__control49(CType(c, DevExpress.Web.ASPxButton).ClientSideEvents)
            RemoveHandler c.Load, AddressOf MyBase.btnAdd_Load
            AddHandler c.Load, AddressOf MyBase.btnAdd_Load
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(__ctrl As System.Web.UI.Control)
            Dim c As System.Web.UI.IParserAccessor = __ctrl
            c.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
            Dim d As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control48()
            c.AddParsedSubObject(d)
            c.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(16, vbTab)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
            c.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control47))
            c.VisibleIndex = 0
            c.ShowNewButtonInHeader = False
            c.CssClasses.Cell = "myClass"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(__ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            c.FieldName = "id"
            c.ReadOnly = True
            c.VisibleIndex = 1
            c.Visible = False
            __BuildControl__control51(c.SettingsEditForm)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(__ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            c.FieldName = "b_id"
            c.ReadOnly = True
            c.VisibleIndex = 2
            c.Visible = False
            __BuildControl__control53(c.SettingsEditForm)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
            c.Caption = "التاريخ"
            c.FieldName = "date_"
            c.ReadOnly = True
            c.VisibleIndex = 4
            c.Visible = False
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(__ctrl As DevExpress.Web.TextBoxClientSideEvents)
            __ctrl.LostFocus = "OnLostFocus"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control56(__ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
            __BuildControl__control57(CType(__ctrl, DevExpress.Web.TextBoxProperties).ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            c.Caption = "التفاصيل"
            c.FieldName = "remarks"
            c.VisibleIndex = 8
            c.Width = New System.Web.UI.WebControls.Unit(30.0, System.Web.UI.WebControls.UnitType.Percentage)
            __BuildControl__control56(c.PropertiesTextEdit)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(__ctrl As DevExpress.Web.ButtonClientSideEvents)
            __ctrl.Click = "function(s,e) { " & vbCrLf &
                "                                                    " & vbCrLf &
                StrDup(16, vbTab) & "refresh_gv();" & vbCrLf &
                "                                                    " & vbCrLf &
                "                                                    }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim c As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
            c.TemplateControl = Me
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "btnRefresh"
            c.Text = ""
            c.ClientInstanceName = "btnRefresh"
            c.AutoPostBack = False
            c.CssClasses.Icon = "fa fa-refresh"
            c.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Secondary
            __BuildControl__control61(CType(c, DevExpress.Web.ASPxButton).ClientSideEvents)
            RemoveHandler c.Load, AddressOf MyBase.btnRefresh_Load
            AddHandler c.Load, AddressOf MyBase.btnRefresh_Load
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(__ctrl As System.Web.UI.Control)
            Dim c As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control60()
            Dim d As System.Web.UI.IParserAccessor = __ctrl
            d.AddParsedSubObject(c)
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control59))
        End Sub

        Private Sub __Render__control59(__w As System.Web.UI.HtmlTextWriter, parameterContainer As System.Web.UI.Control)
            __w.Write(vbCrLf & StrDup(17, vbTab))
            __w.Write(Global.Resources.Resource.total)
            __w.Write(vbCrLf & StrDup(17, vbTab))
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & StrDup(16, vbTab))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As System.Web.UI.DataBoundLiteralControl
            Dim c As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(4, 3)
            c.TemplateControl = Me
            c.SetStaticString(0, vbCrLf & StrDup(18, vbTab) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbCrLf &
                StrDup(19, vbTab) & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
                StrDup(20, vbTab) & "<h5 class=""mt-0"">")
            c.SetStaticString(1, " </h5>" & vbCrLf & StrDup(20, vbTab))
            c.SetStaticString(2, "  ")
            c.SetStaticString(3, vbCrLf & StrDup(19, vbTab) & "</div>" & vbCrLf & vbCrLf &
                StrDup(18, vbTab) & "</div>" & vbCrLf & StrDup(17, vbTab))
            AddHandler c.DataBinding, AddressOf __DataBind__control64
            Return c
        End Function

        Public Sub __DataBind__control64(sender As Object, e As System.EventArgs)
            Dim c As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim Container As DevExpress.Web.ListEditItemTemplateContainer = CType(c.BindingContainer, DevExpress.Web.ListEditItemTemplateContainer)
            c.SetDataBoundString(0, System.Convert.ToString(MyBase.Eval("name"), System.Globalization.CultureInfo.CurrentCulture))
            c.SetDataBoundString(1, System.Convert.ToString(MyBase.Eval("acc_no"), System.Globalization.CultureInfo.CurrentCulture))
            c.SetDataBoundString(2, System.Convert.ToString(MyBase.Eval("gsm"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(__ctrl As System.Web.UI.Control)
            Dim c As System.Web.UI.DataBoundLiteralControl = __BuildControl__control64()
            Dim d As System.Web.UI.IParserAccessor = __ctrl
            d.AddParsedSubObject(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control65(__ctrl As DevExpress.Web.ComboBoxClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "         if(s.GetSelectedIndex()==-1) { " & vbCrLf &
                vbTab & "//add account" & vbCrLf &
                vbCrLf &
                StrDup(3, vbTab) & "ASPxCallbackPanel1.PerformCallback(s.GetValue());//add  account" & StrDup(15, vbTab) & vbCrLf &
                StrDup(3, vbTab) & "}" & StrDup(16, vbTab) & vbCrLf &
                "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As DevExpress.Web.Bootstrap.BootstrapListBoxField
            Dim c As DevExpress.Web.Bootstrap.BootstrapListBoxField = New DevExpress.Web.Bootstrap.BootstrapListBoxField()
            c.FieldName = "acc_no"
            c.SettingsMultiColumn.Caption = "رقم الحساب"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As DevExpress.Web.Bootstrap.BootstrapListBoxField
            Dim c As DevExpress.Web.Bootstrap.BootstrapListBoxField = New DevExpress.Web.Bootstrap.BootstrapListBoxField()
            c.FieldName = "name"
            c.SettingsMultiColumn.Caption = "الإسم"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As DevExpress.Web.Bootstrap.BootstrapListBoxField
            Dim c As DevExpress.Web.Bootstrap.BootstrapListBoxField = New DevExpress.Web.Bootstrap.BootstrapListBoxField()
            c.FieldName = "gsm"
            c.SettingsMultiColumn.Caption = "التلفون"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control66(__ctrl As DevExpress.Web.Bootstrap.BootstrapListBoxFieldCollection)
            Dim c As DevExpress.Web.Bootstrap.BootstrapListBoxField = __BuildControl__control67()
            __ctrl.Add(c)
            Dim d As DevExpress.Web.Bootstrap.BootstrapListBoxField = __BuildControl__control68()
            __ctrl.Add(d)
            Dim e As DevExpress.Web.Bootstrap.BootstrapListBoxField = __BuildControl__control69()
            __ctrl.Add(e)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control62(__ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
            __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control63))
            __ctrl.DataSourceID = "SqlDataSource_accounts"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "cus_name"
            __ctrl.DropDownStyle = DevExpress.Web.DropDownStyle.DropDown
            __ctrl.TextFormatString = "{1}"
            __ctrl.EnableCallbackMode = True
            __BuildControl__control65(CType(__ctrl, DevExpress.Web.ComboBoxProperties).ClientSideEvents)
            __BuildControl__control66(__ctrl.Fields)
            RemoveHandler __ctrl.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
            AddHandler __ctrl.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
            c.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control59))
            c.Caption = "إسم الحساب"
            c.FieldName = "cus_name"
            c.Width = New System.Web.UI.WebControls.Unit(35.0, System.Web.UI.WebControls.UnitType.Percentage)
            c.VisibleIndex = 3
            __BuildControl__control62(c.PropertiesComboBox)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As System.Web.UI.DataBoundLiteralControl
            Dim c As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            c.TemplateControl = Me
            c.SetStaticString(0, vbCrLf & vbCrLf & StrDup(17, vbTab))
            c.SetStaticString(1, vbCrLf & StrDup(16, vbTab))
            AddHandler c.DataBinding, AddressOf __DataBind__control72
            Return c
        End Function

        Public Sub __DataBind__control72(sender As Object, e As System.EventArgs)
            Dim c As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim Container As DevExpress.Web.GridViewFooterCellTemplateContainer = CType(c.BindingContainer, DevExpress.Web.GridViewFooterCellTemplateContainer)
            c.SetDataBoundString(0, System.Convert.ToString(curr.Text, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control71(__ctrl As System.Web.UI.Control)
            Dim c As System.Web.UI.DataBoundLiteralControl = __BuildControl__control72()
            Dim d As System.Web.UI.IParserAccessor = __ctrl
            d.AddParsedSubObject(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(__ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
            __ctrl.DataSourceID = "SqlDataSource_curr"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "curr_name"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
            c.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control71))
            c.Caption = "العملة"
            c.FieldName = "curr_name"
            c.VisibleIndex = 7
            c.Width = New System.Web.UI.WebControls.Unit(10.0, System.Web.UI.WebControls.UnitType.Percentage)
            __BuildControl__control73(c.PropertiesComboBox)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(__ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField.IsRequired = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control75(__ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
            __ctrl.DataSourceID = "SqlDataSource_cc_cus"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "cc_cus_id"
            __BuildControl__control76(__ctrl.ValidationSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
            c.Caption = "مركز التكلفة"
            c.FieldName = "cc_cus_id"
            c.VisibleIndex = 7
            c.Width = New System.Web.UI.WebControls.Unit(15.0, System.Web.UI.WebControls.UnitType.Percentage)
            c.Visible = False
            __BuildControl__control75(c.PropertiesComboBox)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control78(__ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
            __ctrl.DisplayFormatString = "g"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            c.Caption = "مدين"
            c.FieldName = "cr_amount"
            c.VisibleIndex = 5
            c.Width = New System.Web.UI.WebControls.Unit(15.0, System.Web.UI.WebControls.UnitType.Percentage)
            __BuildControl__control78(c.PropertiesSpinEdit)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            c.Caption = "cr_curr_price"
            c.FieldName = "cr_curr_price"
            c.VisibleIndex = 9
            c.Visible = False
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
            c.ShowDeleteButton = True
            c.CssClasses.Cell = "myClass"
            c.ButtonRenderMode = DevExpress.Web.GridCommandButtonRenderMode.Image
            c.VisibleIndex = 11
            c.Name = "command"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            c.Caption = "db_curr_price"
            c.FieldName = "db_curr_price"
            c.VisibleIndex = 10
            c.Visible = False
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control83(__ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
            __ctrl.DisplayFormatString = "g"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            c.Caption = "دائن"
            c.FieldName = "db_amount"
            c.VisibleIndex = 6
            c.Width = New System.Web.UI.WebControls.Unit(15.0, System.Web.UI.WebControls.UnitType.Percentage)
            __BuildControl__control83(c.PropertiesSpinEdit)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(__ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControl__control46()
            __ctrl.Add(c)
            Dim d As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control50()
            __ctrl.Add(d)
            Dim e As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control52()
            __ctrl.Add(e)
            Dim f As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = __BuildControl__control54()
            __ctrl.Add(f)
            Dim g As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control55()
            __ctrl.Add(g)
            Dim h As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = __BuildControl__control58()
            __ctrl.Add(h)
            Dim i As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = __BuildControl__control70()
            __ctrl.Add(i)
            Dim j As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = __BuildControl__control74()
            __ctrl.Add(j)
            Dim k As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControl__control77()
            __ctrl.Add(k)
            Dim l As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control79()
            __ctrl.Add(l)
            Dim m As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = __BuildControl__control80()
            __ctrl.Add(m)
            Dim n As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = __BuildControl__control81()
            __ctrl.Add(n)
            Dim o As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = __BuildControl__control82()
            __ctrl.Add(o)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As DevExpress.Web.ASPxSummaryItem
            Dim c As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
            c.FieldName = "cr_curr_price"
            c.SummaryType = DevExpress.Data.SummaryItemType.Sum
            c.DisplayFormat = "{0}"
            c.Tag = "C1_Sum"
            c.ShowInColumn = "cr_amount"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As DevExpress.Web.ASPxSummaryItem
            Dim c As DevExpress.Web.ASPxSummaryItem = New DevExpress.Web.ASPxSummaryItem()
            c.FieldName = "db_curr_price"
            c.SummaryType = DevExpress.Data.SummaryItemType.Sum
            c.DisplayFormat = "{0}"
            c.ShowInColumn = "db_amount"
            c.Tag = "C2_Sum"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control84(__ctrl As DevExpress.Web.ASPxSummaryItemCollection)
            Dim c As DevExpress.Web.ASPxSummaryItem = __BuildControl__control85()
            __ctrl.Add(c)
            Dim d As DevExpress.Web.ASPxSummaryItem = __BuildControl__control86()
            __ctrl.Add(d)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
            Dim c As DevExpress.Web.Bootstrap.BootstrapGridView = New DevExpress.Web.Bootstrap.BootstrapGridView()
            Me.ASPxGridView1 = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "ASPxGridView1"
            c.AutoGenerateColumns = False
            c.ClientInstanceName = "ASPxGridView1"
            c.EnableCallBacks = True
            c.EnableRowsCache = False
            c.DataSourceID = "SqlDataSource_gv"
            c.KeyFieldName = "id"
            __BuildControl__control40(c.ClientSideEvents)
            __BuildControl__control41(c.SettingsEditing)
            __BuildControl__control43(c.Settings)
            __BuildControl__control44(c.SettingsBehavior)
            __BuildControl__control45(c.Columns)
            __BuildControl__control84(CType(c, DevExpress.Web.ASPxGridView).TotalSummary)
            RemoveHandler c.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
            AddHandler c.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
            RemoveHandler c.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            AddHandler c.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            RemoveHandler c.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
            AddHandler c.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
            RemoveHandler c.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
            AddHandler c.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
            RemoveHandler c.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
            AddHandler c.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
            RemoveHandler c.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
            AddHandler c.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
            RemoveHandler c.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
            AddHandler c.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
            RemoveHandler c.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            AddHandler c.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            RemoveHandler c.StartRowEditing, AddressOf MyBase.ASPxGridView1_StartRowEditing
            AddHandler c.StartRowEditing, AddressOf MyBase.ASPxGridView1_StartRowEditing
            RemoveHandler c.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
            AddHandler c.CustomSummaryCalculate, AddressOf MyBase.ASPxGridView1_CustomSummaryCalculate
            RemoveHandler c.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
            AddHandler c.SummaryDisplayText, AddressOf MyBase.ASPxGridView1_SummaryDisplayText
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As System.Web.UI.WebControls.SessionParameter
            Dim c As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            c.Name = "comp_id"
            c.DefaultValue = "0"
            c.SessionField = "comp_id"
            c.Type = System.TypeCode.Int32
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control87(__ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim c As System.Web.UI.WebControls.SessionParameter = __BuildControl__control88()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_accounts() As System.Web.UI.WebControls.SqlDataSource
            Dim c As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            Me.SqlDataSource_accounts = c
            c.ID = "SqlDataSource_accounts"
            c.SelectCommand = "select id,name,id cus_name,acc_no,gsm" & vbCrLf &
                "from customers " & vbCrLf &
                "where comp_id=@comp_id" & vbCrLf
            __BuildControl__control87(c.SelectParameters)
            c.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(13, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapGridView = __BuildControlASPxGridView1()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
            Dim f As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_accounts()
            d.AddParsedSubObject(f)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(12, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control39()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            c.ColSpanMd = 12
            c.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            c.Caption = ""
            __BuildControl__control38(c.ContentCollection)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllabel_error() As DevExpress.Web.ASPxLabel
            Dim c As DevExpress.Web.ASPxLabel = New DevExpress.Web.ASPxLabel()
            Me.label_error = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "label_error"
            c.ClientInstanceName = "label_error"
            c.Width = New System.Web.UI.WebControls.Unit(100.0, System.Web.UI.WebControls.UnitType.Percentage)
            c.Font.Bold = True
            c.ForeColor = System.Drawing.Color.Red
            c.RightToLeft = DevExpress.Utils.DefaultBoolean.True
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
            Dim e As DevExpress.Web.ASPxLabel = __BuildControllabel_error()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control91()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            c.Caption = ""
            c.ColSpanMd = 6
            c.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Right
            c.Name = "l_error"
            c.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            __BuildControl__control90(c.ContentCollection)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(__ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control13()
            __ctrl.Add(c)
            Dim d As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control17()
            __ctrl.Add(d)
            Dim e As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control23()
            __ctrl.Add(e)
            Dim f As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control31()
            __ctrl.Add(f)
            Dim g As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control34()
            __ctrl.Add(g)
            Dim h As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control37()
            __ctrl.Add(h)
            Dim i As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control89()
            __ctrl.Add(i)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(__ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup()
            c.Caption = "قيد يومي"
            c.ColSpanMd = 12
            c.Name = "form_title"
            c.CssClasses.Group = "p-0 m-0"
            c.CssClasses.GroupContainer = "p-0 m-0"
            c.CssClasses.GroupContent = "p-0 m-0"
            c.Decoration = DevExpress.Web.Bootstrap.BootstrapLayoutGroupDecoration.Default
            c.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Right
            __BuildControl__control12(c.Items)
            __BuildControl__control92(c.SettingsItemCaptions)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(__ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
            Dim c As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control8()
            __ctrl.Add(c)
            Dim d As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = __BuildControl__control11()
            __ctrl.Add(d)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control93(__ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control94(__ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroupItemSettings)
            __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1() As DevExpress.Web.Bootstrap.BootstrapFormLayout
            Dim c As DevExpress.Web.Bootstrap.BootstrapFormLayout = New DevExpress.Web.Bootstrap.BootstrapFormLayout()
            Me.ASPxFormLayout1 = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "ASPxFormLayout1"
            c.ShowItemCaptionColon = False
            c.ClientInstanceName = "ASPxFormLayout1"
            c.DataSourceID = "SqlDataSource1"
            c.LayoutType = DevExpress.Web.Bootstrap.FormLayoutType.Vertical
            __BuildControl__control6(c.CssClasses)
            __BuildControl__control7(c.Items)
            __BuildControl__control93(c.SettingsItemCaptions)
            __BuildControl__control94(c.SettingsItems)
            RemoveHandler c.DataBinding, AddressOf MyBase.ASPxFormLayout1_DataBinding
            AddHandler c.DataBinding, AddressOf MyBase.ASPxFormLayout1_DataBinding
            RemoveHandler c.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
            AddHandler c.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_account() As usercontrols_add_account_ascx
            Dim c As usercontrols_add_account_ascx = New usercontrols_add_account_ascx()
            Me.add_account = c
            c.InitializeAsUserControl(Me.Page)
            c.ID = "add_account"
            RemoveHandler c.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
            AddHandler c.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_curr_price() As usercontrols_add_curr_price_ascx
            Dim c As usercontrols_add_curr_price_ascx = New usercontrols_add_curr_price_ascx()
            Me.add_curr_price = c
            c.InitializeAsUserControl(Me.Page)
            c.ID = "add_curr_price"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_curr_price_tr() As usercontrols_add_curr_price_tr_ascx
            Dim c As usercontrols_add_curr_price_tr_ascx = New usercontrols_add_curr_price_tr_ascx()
            Me.add_curr_price_tr = c
            c.InitializeAsUserControl(Me.Page)
            c.ID = "add_curr_price_tr"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As DevExpress.Web.ContentControl
            Dim c As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            c.ApplyStyleSheetSkin(Me.Page)
            Dim d As System.Web.UI.IParserAccessor = c
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapTextBox = __BuildControlh_comp_id()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(6, vbTab) & "<div class=""row fixed-top m-0 p-0 card"">" & vbCrLf &
                StrDup(7, vbTab) & "<div class=""col-12"">" & vbCrLf & StrDup(7, vbTab)))
            Dim f As usercontrols_header_bill_ascx = __BuildControlheader_bill()
            d.AddParsedSubObject(f)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(9, vbTab) & "</div>" & vbCrLf & vbCrLf &
                StrDup(7, vbTab) & "</div>" & vbCrLf & StrDup(7, vbTab) & vbCrLf & StrDup(6, vbTab)))
            Dim g As DevExpress.Web.Bootstrap.BootstrapFormLayout = __BuildControlASPxFormLayout1()
            d.AddParsedSubObject(g)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim h As usercontrols_add_account_ascx = __BuildControladd_account()
            d.AddParsedSubObject(h)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim i As usercontrols_add_curr_price_ascx = __BuildControladd_curr_price()
            d.AddParsedSubObject(i)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim j As usercontrols_add_curr_price_tr_ascx = __BuildControladd_curr_price_tr()
            d.AddParsedSubObject(j)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(5, vbTab)))
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim c As DevExpress.Web.ContentControl = __BuildControl__control5()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxCallbackPanel1() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
            Dim c As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
            Me.ASPxCallbackPanel1 = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "ASPxCallbackPanel1"
            c.ClientInstanceName = "ASPxCallbackPanel1"
            __BuildControl__control3(c.ClientSideEvents)
            __BuildControl__control4(c.ContentCollection)
            RemoveHandler c.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
            AddHandler c.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf() As DevExpress.Web.ASPxHiddenField
            Dim c As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
            Me.hf = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "hf"
            c.ClientInstanceName = "hf"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_opt() As DevExpress.Web.ASPxHiddenField
            Dim c As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
            Me.hf_opt = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "hf_opt"
            c.ClientInstanceName = "hf_opt"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_bill_id_() As DevExpress.Web.ASPxHiddenField
            Dim c As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
            Me.hf_bill_id_ = c
            c.ApplyStyleSheetSkin(Me.Page)
            c.ApplyStyleSheetThemeInternal()
            c.ID = "hf_bill_id_"
            c.ClientInstanceName = "hf_bill_id_"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As System.Web.UI.WebControls.SessionParameter
            Dim c As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            c.Name = "comp_id"
            c.DefaultValue = "0"
            c.SessionField = "comp_id"
            c.Type = System.TypeCode.Int32
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control95(__ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim c As System.Web.UI.WebControls.SessionParameter = __BuildControl__control96()
            __ctrl.Add(c)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_cc_cus() As System.Web.UI.WebControls.SqlDataSource
            Dim c As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            Me.SqlDataSource_cc_cus = c
            c.ID = "SqlDataSource_cc_cus"
            c.SelectCommand = "select id,name,id cc_cus_id" & vbCrLf &
                "from cc_customers " & vbCrLf &
                "where comp_id=@comp_id" & vbCrLf
            __BuildControl__control95(c.SelectParameters)
            c.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control98() As System.Web.UI.WebControls.SessionParameter
            Dim c As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            c.Name = "user_id"
            c.SessionField = "user_id"
            c.DefaultValue = "-1"
            c.Type = System.TypeCode.Int32
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As System.Web.UI.WebControls.SessionParameter
            Dim c As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            c.Name = "session_id"
            c.SessionField = "session_id"
            c.DefaultValue = "-1"
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As System.Web.UI.WebControls.SessionParameter
            Dim c As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            c.Name = "comp_id"
            c.SessionField = "comp_id"
            c.DefaultValue = "-1"
            c.Type = System.TypeCode.Int32
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As System.Web.UI.WebControls.SessionParameter
            Dim c As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            c.Name = "round_"
            c.SessionField = "round_"
            c.DefaultValue = "5"
            c.Type = System.TypeCode.Int32
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control97(__ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim c As System.Web.UI.WebControls.SessionParameter = __BuildControl__control98()
            __ctrl.Add(c)
            Dim d As System.Web.UI.WebControls.SessionParameter = __BuildControl__control99()
            __ctrl.Add(d)
            Dim e As System.Web.UI.WebControls.SessionParameter = __BuildControl__control100()
            __ctrl.Add(e)
            Dim f As System.Web.UI.WebControls.SessionParameter = __BuildControl__control101()
            __ctrl.Add(f)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_gv() As System.Web.UI.WebControls.SqlDataSource
            Dim c As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            Me.SqlDataSource_gv = c
            c.ID = "SqlDataSource_gv"
            c.SelectCommand = "select a.no_ id, b.id b_id,b.id::text cus_name,a.date_," & vbCrLf &
                "round((case when a.in_=1 then a.out else 0 end),@round_) cr_amount," & vbCrLf &
                "round((case when a.in_=-1 then a.out else 0 end),@round_) db_amount" & vbCrLf &
                StrDup(4, vbTab) & ",round(a.out,@round_) amount" & vbCrLf &
                ",a.remarks," & vbCrLf &
                "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
                "c.id curr_name,c.name curr,a.p_ref_no,a.p_date,a.p_curr_id," & vbCrLf &
                StrDup(4, vbTab) & "round(a.p_amount,@round_) p_amount,a.tr_type," & vbCrLf &
                " round((case when a.in_=1 then a.out*" & vbCrLf &
                "(case when a.curr_price=0 then 1 else" & vbCrLf &
                "a.curr_price end )" & vbCrLf &
                "/(case when a.p_curr_price=0 then 1 else" & vbCrLf &
                "a.p_curr_price end ) " & vbCrLf &
                "else  0 end),@round_) cr_curr_price," & vbCrLf &
                "round((case when a.in_=-1 then a.out*" & vbCrLf &
                "(case when a.curr_price=0 then 1 else" & vbCrLf &
                "a.curr_price end )" & vbCrLf &
                "/(case when a.p_curr_price=0 then 1 else" & vbCrLf &
                "a.p_curr_price end ) " & vbCrLf &
                "else  0 end),@round_) db_curr_price,a.cc_cus_id" & vbCrLf &
                "from tr_p_temps a,customers b,currency c,companies d " & vbCrLf &
                "where (a.cus_id=b.id or a.t_cus_id=b.id)" & vbCrLf &
                "and b.comp_id=d.id" & vbCrLf &
                "and a.bill_id=-2" & vbCrLf &
                "and a.curr_id=c.id" & vbCrLf &
                "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
                "and d.id=@comp_id" & vbCrLf &
                " order by a.no_ "
            __BuildControl__control97(c.SelectParameters)
            c.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As System.Web.UI.WebControls.Parameter
            Dim c As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            c.Name = "comp_id"
            c.DefaultValue = "-1"
            c.Type = System.TypeCode.Int32
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As System.Web.UI.WebControls.Parameter
            Dim c As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            c.Name = "tr_id"
            c.DefaultValue = "-1"
            c.Type = System.TypeCode.Int32
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control102(__ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim c As System.Web.UI.WebControls.Parameter = __BuildControl__control103()
            __ctrl.Add(c)
            Dim d As System.Web.UI.WebControls.Parameter = __BuildControl__control104()
            __ctrl.Add(d)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim c As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            Me.SqlDataSource1 = c
            c.ID = "SqlDataSource1"
            c.SelectCommand = "select a.no_ id, b.id b_id,a.date_,a.in_,a.out,a.remarks,a.cash_id," & vbCrLf &
                "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
                "c.name curr_name,a.p_ref_no,a.p_date,a.p_curr_id,a.p_amount,a.tr_type,a.p_remarks,c.id curr,a.p_id" & vbCrLf &
                "from tr_p_temps a,customers b,currency c,companies d " & vbCrLf &
                "where a.cus_id=b.id and b.comp_id=d.id" & vbCrLf &
                "and a.bill_id=-2" & vbCrLf &
                "and a.p_curr_id=c.id" & vbCrLf &
                "and d.id=@comp_id and a.p_id=@tr_id "
            __BuildControl__control102(c.SelectParameters)
            c.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return c
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As usercontrols_transactions_daily_ascx)
            Dim c As System.Web.UI.WebControls.PlaceHolder = __BuildControl__control2()
            Dim d As System.Web.UI.IParserAccessor = __ctrl
            d.AddParsedSubObject(c)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf &
                vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf &
                StrDup(2, vbTab) & "id=""container"">" & vbCrLf & vbCrLf &
                StrDup(2, vbTab) & "<div class=""col w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf &
                StrDup(3, vbTab)))
            Dim e As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
            d.AddParsedSubObject(e)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim f As DevExpress.Web.ASPxHiddenField = __BuildControlhf()
            d.AddParsedSubObject(f)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(3, vbTab)))
            Dim g As DevExpress.Web.ASPxHiddenField = __BuildControlhf_opt()
            d.AddParsedSubObject(g)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(3, vbTab) & "     "))
            Dim h As DevExpress.Web.ASPxHiddenField = __BuildControlhf_bill_id_()
            d.AddParsedSubObject(h)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim i As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_cc_cus()
            d.AddParsedSubObject(i)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim j As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource_gv()
            d.AddParsedSubObject(j)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim k As System.Web.UI.WebControls.SqlDataSource = __BuildControlSqlDataSource1()
            d.AddParsedSubObject(k)
            d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(3, vbTab) & vbCrLf &
                StrDup(2, vbTab) & "</div>" & vbCrLf &
                vbTab & "</div>" & vbCrLf &
                "</div>" & vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
