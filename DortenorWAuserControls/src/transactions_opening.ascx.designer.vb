Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_transactions_opening_ascx
        Inherits Global.userControls_transactions_opening

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/transactions_opening.ascx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
        End Sub

        '''<summary>
        '''Profile Property.
        '''</summary>
        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        '''<summary>
        '''ApplicationInstance Property.
        '''</summary>
        Protected ReadOnly Property ApplicationInstance As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
            Dim holder As System.Web.UI.WebControls.PlaceHolder = New System.Web.UI.WebControls.PlaceHolder()
            holder.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control2))
            Return holder
        End Function

        Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            Dim funPaths As String() = New String(0) {}
            funPaths(0) = "~/bundles/js_fun"
            __w.Write(System.Web.HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render(funPaths)))
            Dim docEditPaths As String() = New String(0) {}
            docEditPaths(0) = "~/bundles/js_doc_edit"
            __w.Write(System.Web.HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render(docEditPaths)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanelClientSideEvents)
            __ctrl.EndCallback = "function(s,e){" & vbCrLf &
                "                     if(s.cp_add_account)" & vbCrLf &
                "{" & vbCrLf &
                " open_tr=true;" & vbCrLf &
                "add_account_screen(s.cp_add_account,s.cp_comp_id);//in doc_edit.js" & vbCrLf &
                "delete (s.cp_add_account);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                "}" & vbCrLf &
                "else if(s.cp_add_curr)" & vbCrLf &
                "{" & vbCrLf &
                " " & vbCrLf &
                "add_curr_price_screen(s.cp_add_curr,s.cp_comp_id,s.cp_add_curr_date); //in doc_edit.js" & vbCrLf &
                "delete (s.cp_add_curr);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & vbTab & vbCrLf &
                "delete (s.cp_add_curr_date);" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                "}" & vbCrLf &
                "         }"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapFormLayoutCssClasses)
            __ctrl.Control = "p-0 m-0"
            __ctrl.ItemControl = "p-0 m-0"
            __ctrl.Item = "p-0 m-0"
            __ctrl.ItemCaption = "p-0 m-0"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1_E1() As DevExpress.Web.ASPxSpinEdit
            Dim editor As DevExpress.Web.ASPxSpinEdit = New DevExpress.Web.ASPxSpinEdit()
            ASPxFormLayout1_E1 = editor
            editor.ApplyStyleSheetSkin(Me.Page)
            editor.ApplyStyleSheetThemeInternal()
            editor.ID = "ASPxFormLayout1_E1"
            Dim bits As Integer() = New Integer(3) {}
            editor.Number = New Decimal(bits)
            Return editor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim editor As DevExpress.Web.ASPxSpinEdit = Me.__BuildControlASPxFormLayout1_E1()
            parser.AddParsedSubObject(editor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control10()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.FieldName = "id"
            item.Visible = False
            Me.__BuildControl__control9(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As System.Web.UI.DataBoundLiteralControl
            Dim literal As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "        <div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf &
                "            " & vbCrLf &
                "            " & vbCrLf &
                "            " & vbCrLf &
                "            <div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
                "                <h5 class=""mt-0"">")
            literal.SetStaticString(1, " </h5>" & vbCrLf & "                ")
            literal.SetStaticString(2, "  ")
            literal.SetStaticString(3, vbCrLf & "               " & vbCrLf &
                "            </div>" & vbCrLf &
                "            " & vbCrLf &
                "        </div>" & vbCrLf &
                "    ")
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control17
            Return literal
        End Function

        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim container As DevExpress.Web.ListEditItemTemplateContainer = CType(target.BindingContainer, DevExpress.Web.ListEditItemTemplateContainer)
            target.SetDataBoundString(0, System.Convert.ToString(MyBase.Eval("acc_name"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(MyBase.Eval("acc_id"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, System.Convert.ToString(MyBase.Eval("phone"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As System.Web.UI.Control)
            Dim literal As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control17()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                vbTab & "                    //alert(s.GetValue());" & vbCrLf &
                "                        " & vbCrLf &
                "                       if(s.GetSelectedIndex()!=-1) { " & vbCrLf &
                "                        ASPxGridView1.PerformCallback(s.GetValue());" & vbCrLf &
                "                        window.amount.Focus();" & vbCrLf &
                "                        }" & vbCrLf &
                "                        else  if(s.GetSelectedIndex()==-1) { " & vbCrLf &
                vbTab & "//add account" & vbCrLf &
                "                        if(s.GetValue()!=null)" & vbCrLf &
                "                        {" & vbCrLf &
                "                        " & vbCrLf &
                "                        " & vbCrLf &
                vbTab & vbTab & vbTab & "ASPxCallbackPanel1.PerformCallback(s.GetValue());//add  account" & vbTab & vbTab & vbCrLf &
                "                        }" & vbCrLf &
                "                        " & vbCrLf &
                vbTab & vbTab & vbTab & "}" & vbCrLf &
                "                        " & vbCrLf &
                "                        " & vbCrLf &
                "                        " & vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As DevExpress.Web.Bootstrap.BootstrapListBoxField
            Dim field As DevExpress.Web.Bootstrap.BootstrapListBoxField = New DevExpress.Web.Bootstrap.BootstrapListBoxField()
            field.FieldName = "acc_id"
            field.SettingsMultiColumn.Caption = "رقم الحساب"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DevExpress.Web.Bootstrap.BootstrapListBoxField
            Dim field As DevExpress.Web.Bootstrap.BootstrapListBoxField = New DevExpress.Web.Bootstrap.BootstrapListBoxField()
            field.FieldName = "acc_name"
            field.SettingsMultiColumn.Caption = "الإسم"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DevExpress.Web.Bootstrap.BootstrapListBoxField
            Dim field As DevExpress.Web.Bootstrap.BootstrapListBoxField = New DevExpress.Web.Bootstrap.BootstrapListBoxField()
            field.FieldName = "phone"
            field.SettingsMultiColumn.Caption = "التلفون"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As DevExpress.Web.Bootstrap.BootstrapListBoxField
            Dim field As DevExpress.Web.Bootstrap.BootstrapListBoxField = New DevExpress.Web.Bootstrap.BootstrapListBoxField()
            field.FieldName = "acc_parent"
            field.SettingsMultiColumn.Caption = "الحساب الرئيسي"
            Return field
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapListBoxFieldCollection)
            Dim accIdField As DevExpress.Web.Bootstrap.BootstrapListBoxField = Me.__BuildControl__control20()
            __ctrl.Add(accIdField)
            Dim accNameField As DevExpress.Web.Bootstrap.BootstrapListBoxField = Me.__BuildControl__control21()
            __ctrl.Add(accNameField)
            Dim phoneField As DevExpress.Web.Bootstrap.BootstrapListBoxField = Me.__BuildControl__control22()
            __ctrl.Add(phoneField)
            Dim accParentField As DevExpress.Web.Bootstrap.BootstrapListBoxField = Me.__BuildControl__control23()
            __ctrl.Add(accParentField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapClearButton)
            __ctrl.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.OnHover
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control26(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlacc_name() As DevExpress.Web.Bootstrap.BootstrapComboBox
            Dim comboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = New DevExpress.Web.Bootstrap.BootstrapComboBox()
            acc_name = comboBox
            comboBox.ApplyStyleSheetSkin(Me.Page)
            comboBox.ApplyStyleSheetThemeInternal()
            comboBox.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
            comboBox.ID = "acc_name"
            comboBox.EnableCallbackMode = True
            comboBox.ValueField = "id"
            comboBox.ClientInstanceName = "acc_name"
            comboBox.TextFormatString = "{1}"
            comboBox.DropDownStyle = DevExpress.Web.DropDownStyle.DropDown
            Me.__BuildControl__control18(comboBox.ClientSideEvents)
            Me.__BuildControl__control19(comboBox.Fields)
            Me.__BuildControl__control24(comboBox.ClearButton)
            Me.__BuildControl__control25(comboBox.ValidationSettings)
            RemoveHandler comboBox.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
            AddHandler comboBox.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
            RemoveHandler comboBox.ItemsRequestedByFilterCondition, AddressOf MyBase.ASPxComboBox_OnItemsRequestedByFilterCondition_SQL
            AddHandler comboBox.ItemsRequestedByFilterCondition, AddressOf MyBase.ASPxComboBox_OnItemsRequestedByFilterCondition_SQL
            RemoveHandler comboBox.ItemRequestedByValue, AddressOf MyBase.ASPxComboBox_OnItemRequestedByValue_SQL
            AddHandler comboBox.ItemRequestedByValue, AddressOf MyBase.ASPxComboBox_OnItemRequestedByValue_SQL
            Return comboBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim comboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlacc_name()
            parser.AddParsedSubObject(comboBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control15()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = "إسم الحساب"
            item.FieldName = "b_id"
            item.ColSpanMd = 4
            Me.__BuildControl__control14(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control31(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldate_() As DevExpress.Web.Bootstrap.BootstrapDateEdit
            Dim dateEdit As DevExpress.Web.Bootstrap.BootstrapDateEdit = New DevExpress.Web.Bootstrap.BootstrapDateEdit()
            date_ = dateEdit
            dateEdit.ApplyStyleSheetSkin(Me.Page)
            dateEdit.ApplyStyleSheetThemeInternal()
            dateEdit.ID = "date_"
            dateEdit.ClientInstanceName = "date_"
            dateEdit.EditFormatString = "yyyy-MM-dd"
            dateEdit.DisplayFormatString = "yyyy-MM-dd"
            Me.__BuildControl__control30(dateEdit.ValidationSettings)
            Return dateEdit
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim dateEdit As DevExpress.Web.Bootstrap.BootstrapDateEdit = Me.__BuildControldate_()
            parser.AddParsedSubObject(dateEdit)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control29()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = "التاريخ"
            item.FieldName = "date_"
            item.ColSpanMd = 4
            Me.__BuildControl__control28(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapClearButton)
            __ctrl.DisplayMode = DevExpress.Web.ClearButtonDisplayMode.OnHover
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcc_cus_id() As DevExpress.Web.Bootstrap.BootstrapComboBox
            Dim comboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = New DevExpress.Web.Bootstrap.BootstrapComboBox()
            cc_cus_id = comboBox
            comboBox.ApplyStyleSheetSkin(Me.Page)
            comboBox.ApplyStyleSheetThemeInternal()
            comboBox.ID = "cc_cus_id"
            comboBox.DataSourceID = "SqlDataSource_cc_customers"
            comboBox.NullText = "مركز التكلفة"
            comboBox.TextField = "name"
            comboBox.ValueField = "cc_cus_id"
            comboBox.ClientInstanceName = "cc_cus_id"
            Me.__BuildControl__control35(comboBox.ClearButton)
            Return comboBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            parameter.Name = "comp_id"
            parameter.SessionField = "comp_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim parameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control37()
            __ctrl.Add(parameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_cc_customers() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource_cc_customers = dataSource
            dataSource.ID = "SqlDataSource_cc_customers"
            dataSource.SelectCommand = "select id,name ,id cc_cus_id from cc_customers where comp_id=@comp_id and is_active=1"
            Me.__BuildControl__control36(dataSource.SelectParameters)
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim comboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlcc_cus_id()
            parser.AddParsedSubObject(comboBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_cc_customers()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control34()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = ""
            item.ColSpanMd = 4
            item.CaptionSettings.Position = DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionPosition.Vertical
            item.FieldName = "cc_cus_id"
            item.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            Me.__BuildControl__control33(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(ByVal __ctrl As DevExpress.Web.SpinEditClientSideEvents)
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
                vbTab & "//alert(format(s.GetValue()));" & vbCrLf &
                "      //                                          amount.SetText(format(s.GetValue()));" & vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            __ctrl.SetFocusOnError = True
            Me.__BuildControl__control44(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlamount() As DevExpress.Web.Bootstrap.BootstrapSpinEdit
            Dim spinEdit As DevExpress.Web.Bootstrap.BootstrapSpinEdit = New DevExpress.Web.Bootstrap.BootstrapSpinEdit()
            amount = spinEdit
            spinEdit.ApplyStyleSheetSkin(Me.Page)
            spinEdit.ApplyStyleSheetThemeInternal()
            spinEdit.ID = "amount"
            Dim bits As Integer() = New Integer(3) {}
            spinEdit.Number = New Decimal(bits)
            spinEdit.ClientInstanceName = "amount"
            Me.__BuildControl__control41(spinEdit.SpinButtons)
            Me.__BuildControl__control42(spinEdit.ClientSideEvents)
            Me.__BuildControl__control43(spinEdit.ValidationSettings)
            Return spinEdit
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim spinEdit As DevExpress.Web.Bootstrap.BootstrapSpinEdit = Me.__BuildControlamount()
            parser.AddParsedSubObject(spinEdit)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control40()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = "المبلغ"
            item.FieldName = "out"
            item.ColSpanMd = 4
            Me.__BuildControl__control39(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control49(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcurr() As DevExpress.Web.Bootstrap.BootstrapComboBox
            Dim comboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = New DevExpress.Web.Bootstrap.BootstrapComboBox()
            curr = comboBox
            comboBox.ApplyStyleSheetSkin(Me.Page)
            comboBox.ApplyStyleSheetThemeInternal()
            comboBox.ID = "curr"
            comboBox.DataSourceID = "SqlDataSource_curr"
            comboBox.TextField = "name"
            comboBox.ValueField = "id"
            comboBox.ClientInstanceName = "curr"
            Me.__BuildControl__control48(comboBox.ValidationSettings)
            Return comboBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_curr() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource_curr = dataSource
            dataSource.ID = "SqlDataSource_curr"
            dataSource.SelectCommand = "select id,name from currency order by id"
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim comboBox As DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlcurr()
            parser.AddParsedSubObject(comboBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_curr()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control46(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control47()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = "العملة"
            item.FieldName = "curr_name"
            item.ColSpanMd = 4
            Me.__BuildControl__control46(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As DevExpress.Web.StaticEditClientSideEvents)
            __ctrl.Click = "function(s, e) {" & vbCrLf &
                "pcMain.Show();" & vbTab & vbCrLf &
                "  ASPxRadioButtonList1.SetValue(s.GetValue());//default account" & vbCrLf &
                "                                              " & vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlfund_name() As DevExpress.Web.ASPxHyperLink
            Dim link As DevExpress.Web.ASPxHyperLink = New DevExpress.Web.ASPxHyperLink()
            fund_name = link
            link.ApplyStyleSheetSkin(Me.Page)
            link.ApplyStyleSheetThemeInternal()
            link.ID = "fund_name"
            link.ClientInstanceName = "fund_name"
            link.Text = ""
            link.Cursor = "pointer"
            Me.__BuildControl__control53(link.ClientSideEvents)
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim link As DevExpress.Web.ASPxHyperLink = Me.__BuildControlfund_name()
            parser.AddParsedSubObject(link)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control52()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = "حساب رأس المال:-"
            item.FieldName = "fund_name"
            item.ColSpanMd = 4
            Me.__BuildControl__control51(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlremarks() As DevExpress.Web.Bootstrap.BootstrapTextBox
            Dim textBox As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
            remarks = textBox
            textBox.ApplyStyleSheetSkin(Me.Page)
            textBox.ApplyStyleSheetThemeInternal()
            textBox.ID = "remarks"
            textBox.ClientInstanceName = "remarks"
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim textBox As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlremarks()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control56()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = "ملاحظات"
            item.FieldName = "remarks"
            item.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
            item.ColSpanMd = 8
            Me.__BuildControl__control55(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltr_id() As DevExpress.Web.Bootstrap.BootstrapTextBox
            Dim textBox As DevExpress.Web.Bootstrap.BootstrapTextBox = New DevExpress.Web.Bootstrap.BootstrapTextBox()
            tr_id = textBox
            textBox.ApplyStyleSheetSkin(Me.Page)
            textBox.ApplyStyleSheetThemeInternal()
            textBox.ID = "tr_id"
            textBox.ClientVisible = False
            textBox.ClientInstanceName = "tr_id"
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim textBox As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControltr_id()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control58(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control59()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = ""
            item.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            item.FieldName = "id"
            Me.__BuildControl__control58(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control65(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
            __ctrl.Click = "function(s, e) {" & vbCrLf &
                "           if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "screen_id=2;//to perform after add account" & vbCrLf &
                " ASPxCallbackPanel1.PerformCallback(1);" & vbTab & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtn_credit() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim button As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
            btn_credit = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_credit"
            button.Text = "مدين"
            button.AutoPostBack = False
            button.ClientInstanceName = "btn_credit"
            button.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
            button.CssClasses.Icon = "fa fa-arrow-circle-up"
            Me.__BuildControl__control65(button.ClientSideEvents)
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control66(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
            __ctrl.Click = "function(s, e) {" & vbCrLf &
                " if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "      //  ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "screen_id=3;//to perform after add account" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(-1);" & vbTab & vbCrLf &
                "        }" & vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtn_debit() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim button As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
            btn_debit = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_debit"
            button.AutoPostBack = False
            button.Text = "دائن"
            button.CssClasses.Icon = "fa fa-arrow-circle-up"
            button.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Success
            button.ClientInstanceName = "btn_debit"
            Me.__BuildControl__control66(button.ClientSideEvents)
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
            Dim creditButton As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_credit()
            parser.AddParsedSubObject(creditButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                              " & vbCrLf & "                                                            "))
            Dim debitButton As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_debit()
            parser.AddParsedSubObject(debitButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                " & vbCrLf & "                                            "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control64()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = ""
            item.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
            item.ColSpanMd = 12
            Me.__BuildControl__control63(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control62()
            __ctrl.Add(item)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup
            Dim group As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup()
            group.ColSpanMd = 12
            group.Decoration = DevExpress.Web.Bootstrap.BootstrapLayoutGroupDecoration.None
            group.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
            group.Caption = ""
            group.Name = "l_add"
            Me.__BuildControl__control61(group.Items)
            Return group
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control73() As DevExpress.Web.Bootstrap.BootstrapListEditItem
            Dim listItem As DevExpress.Web.Bootstrap.BootstrapListEditItem = New DevExpress.Web.Bootstrap.BootstrapListEditItem()
            listItem.Selected = True
            listItem.Text = "مدين"
            listItem.ValueString = "1"
            Return listItem
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As DevExpress.Web.Bootstrap.BootstrapListEditItem
            Dim listItem As DevExpress.Web.Bootstrap.BootstrapListEditItem = New DevExpress.Web.Bootstrap.BootstrapListEditItem()
            listItem.Text = "دائن"
            listItem.ValueString = "-1"
            Return listItem
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapListEditItemCollection)
            Dim creditItem As DevExpress.Web.Bootstrap.BootstrapListEditItem = Me.__BuildControl__control73()
            __ctrl.Add(creditItem)
            Dim debitItem As DevExpress.Web.Bootstrap.BootstrapListEditItem = Me.__BuildControl__control74()
            __ctrl.Add(debitItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControll_cr_db() As DevExpress.Web.Bootstrap.BootstrapRadioButtonList
            Dim radioList As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = New DevExpress.Web.Bootstrap.BootstrapRadioButtonList()
            l_cr_db = radioList
            radioList.ApplyStyleSheetSkin(Me.Page)
            radioList.ApplyStyleSheetThemeInternal()
            radioList.ID = "l_cr_db"
            radioList.ClientInstanceName = "l_cr_db"
            radioList.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
            radioList.SelectedIndex = 0
            Me.__BuildControl__control72(radioList.Items)
            Return radioList
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim radioList As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = Me.__BuildControll_cr_db()
            parser.AddParsedSubObject(radioList)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control71()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = ""
            item.FieldName = "in"
            item.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
            item.ColSpanMd = 12
            Me.__BuildControl__control70(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control78(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
            __ctrl.Click = "function(s, e) {" & vbCrLf &
                vbTab & "//-100 mean update transactions" & vbCrLf &
                "       if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "        //ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "//alert('save');" & vbCrLf &
                "screen_id=4;//to perform after add account" & vbCrLf &
                vbCrLf &
                "      ASPxCallbackPanel1.PerformCallback(-100);" & vbTab & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtn_save() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim button As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
            btn_save = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_save"
            button.AutoPostBack = False
            button.ClientInstanceName = "btn_save"
            button.Text = "حفـظ"
            button.UseSubmitBehavior = True
            button.CssClasses.Icon = "fa fa-save px-1"
            button.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
            Me.__BuildControl__control78(button.ClientSideEvents)
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control79(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
            __ctrl.Click = "function(s, e) {" & vbCrLf &
                vbTab & "var r = confirm('تأكيد الجذف');" & vbCrLf &
                "if(r==false) return;" & vbCrLf &
                "       if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "        //ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "             ASPxCallbackPanel1.PerformCallback(-400);" & vbTab & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtn_delete() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim button As DevExpress.Web.Bootstrap.BootstrapButton = New DevExpress.Web.Bootstrap.BootstrapButton()
            btn_delete = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "btn_delete"
            button.AutoPostBack = False
            button.ClientInstanceName = "btn_delete"
            button.Text = "حـذف"
            button.UseSubmitBehavior = False
            button.CssClasses.Icon = "fa fa-trash px-1"
            button.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Danger
            Me.__BuildControl__control79(button.ClientSideEvents)
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim saveButton As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_save()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                       " & vbCrLf & "                                        "))
            Dim deleteButton As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlbtn_delete()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control77()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.Caption = ""
            item.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
            item.ColSpanMd = 12
            Me.__BuildControl__control76(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
            Dim directionItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control69()
            __ctrl.Add(directionItem)
            Dim buttonsItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control75()
            __ctrl.Add(buttonsItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup
            Dim group As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup()
            group.Caption = ""
            group.ColSpanMd = 12
            group.Name = "l_save"
            group.Decoration = DevExpress.Web.Bootstrap.BootstrapLayoutGroupDecoration.None
            group.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Left
            Me.__BuildControl__control68(group.Items)
            Return group
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
            Dim accountItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control13()
            __ctrl.Add(accountItem)
            Dim dateItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control27()
            __ctrl.Add(dateItem)
            Dim costCenterItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control32()
            __ctrl.Add(costCenterItem)
            Dim amountItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control38()
            __ctrl.Add(amountItem)
            Dim currencyItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control45()
            __ctrl.Add(currencyItem)
            Dim fundItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control50()
            __ctrl.Add(fundItem)
            Dim remarksItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control54()
            __ctrl.Add(remarksItem)
            Dim idItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control57()
            __ctrl.Add(idItem)
            Dim addGroup As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = Me.__BuildControl__control60()
            __ctrl.Add(addGroup)
            Dim saveGroup As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = Me.__BuildControl__control67()
            __ctrl.Add(saveGroup)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control80(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.NotSet
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup
            Dim group As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup()
            group.Caption = "رصيد افتتاحي"
            group.ColSpanMd = 12
            group.CssClasses.Group = "p-0 m-0"
            group.CssClasses.GroupContainer = "p-0 m-0"
            group.CssClasses.GroupContent = "p-0 m-0"
            group.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.Center
            Me.__BuildControl__control12(group.Items)
            Me.__BuildControl__control80(group.SettingsItemCaptions)
            Return group
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
            Dim idItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = Me.__BuildControl__control8()
            __ctrl.Add(idItem)
            Dim openingGroup As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = Me.__BuildControl__control11()
            __ctrl.Add(openingGroup)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control81(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.NotSet
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control82(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroupItemSettings)
            __ctrl.HorizontalAlign = DevExpress.Web.FormLayoutHorizontalAlign.NotSet
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1() As DevExpress.Web.Bootstrap.BootstrapFormLayout
            Dim layout As DevExpress.Web.Bootstrap.BootstrapFormLayout = New DevExpress.Web.Bootstrap.BootstrapFormLayout()
            ASPxFormLayout1 = layout
            layout.ApplyStyleSheetSkin(Me.Page)
            layout.ApplyStyleSheetThemeInternal()
            layout.ID = "ASPxFormLayout1"
            layout.DataSourceID = "SqlDataSource1"
            layout.ShowItemCaptionColon = False
            layout.ClientInstanceName = "ASPxFormLayout1"
            Me.__BuildControl__control6(layout.CssClasses)
            Me.__BuildControl__control7(layout.Items)
            Me.__BuildControl__control81(layout.SettingsItemCaptions)
            Me.__BuildControl__control82(layout.SettingsItems)
            Return layout
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control83(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            __ctrl.RowDblClick = "function(s, e) {" & vbCrLf &
                " ASPxGridView1.GetRowValues(e.visibleIndex, 'id;b_id;cus_name;date_;cr_amount;db_amount;remarks;curr_name;fund_name;cc_cus_id', OnRowClick);  " & vbTab & vbCrLf &
                "}"
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf &
                "            //alert(s.cp_add_account);" & vbCrLf &
                "            if(s.cpHasError)" & vbCrLf &
                "            {" & vbCrLf &
                "            delete s.cpHasError;" & vbCrLf &
                "            return;//exit if curreny not found..to avoid refresh" & vbCrLf &
                "            }" & vbCrLf &
                " " & vbCrLf &
                vbTab & vbCrLf &
                "            var group = ASPxFormLayout1.GetItemByName('l_save');" & vbCrLf &
                "            if(group.GetVisible())" & vbCrLf &
                "            {" & vbCrLf &
                "            ASPxCallbackPanel1.PerformCallback(-300);" & vbTab & vbCrLf &
                "            }" & vbCrLf &
                "            " & vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control84(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
            __ctrl.ConfirmDelete = True
            __ctrl.AllowFocusedRow = False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
            column.ShowDeleteButton = True
            column.VisibleIndex = 9
            column.ButtonRenderMode = DevExpress.Web.GridCommandButtonRenderMode.Image
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control88(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = "id"
            column.ReadOnly = True
            column.VisibleIndex = 0
            column.Visible = False
            Me.__BuildControl__control88(column.SettingsEditForm)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = "b_id"
            column.ReadOnly = True
            column.VisibleIndex = 1
            column.Visible = False
            Me.__BuildControl__control90(column.SettingsEditForm)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = "cus_name"
            column.ReadOnly = True
            column.VisibleIndex = 2
            column.Caption = "إسم الحساب"
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control93(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapDateEditProperties)
            __ctrl.DisplayFormatString = "dd/MM/yyyy"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control92() As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
            column.Caption = "التاريخ"
            column.FieldName = "date_"
            column.ReadOnly = True
            column.VisibleIndex = 3
            column.PropertiesDateEdit.DisplayFormatString = "dd/MM/yyyy"
            Me.__BuildControl__control93(column.PropertiesDateEdit)
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = "cc_cus_id"
            column.ReadOnly = True
            column.VisibleIndex = 4
            column.Caption = "مركز التكلفة"
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.FieldName = "cr_amount"
            column.ReadOnly = True
            column.VisibleIndex = 4
            column.Caption = "مدين"
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "دائن"
            column.FieldName = "db_amount"
            column.ReadOnly = True
            column.VisibleIndex = 5
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "التفاصيل"
            column.FieldName = "remarks"
            column.ReadOnly = True
            column.VisibleIndex = 7
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control98() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "الحساب2"
            column.FieldName = "fund_name"
            column.ReadOnly = True
            column.VisibleIndex = 8
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "العملة"
            column.FieldName = "curr_name"
            column.ReadOnly = True
            column.VisibleIndex = 6
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control85(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim commandColumn As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = Me.__BuildControl__control86()
            __ctrl.Add(commandColumn)
            Dim idColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control87()
            __ctrl.Add(idColumn)
            Dim accountIdColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control89()
            __ctrl.Add(accountIdColumn)
            Dim accountNameColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control91()
            __ctrl.Add(accountNameColumn)
            Dim dateColumn As DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn = Me.__BuildControl__control92()
            __ctrl.Add(dateColumn)
            Dim costCenterColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control94()
            __ctrl.Add(costCenterColumn)
            Dim creditColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control95()
            __ctrl.Add(creditColumn)
            Dim debitColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control96()
            __ctrl.Add(debitColumn)
            Dim remarksColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control97()
            __ctrl.Add(remarksColumn)
            Dim fundColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control98()
            __ctrl.Add(fundColumn)
            Dim currencyColumn As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control99()
            __ctrl.Add(currencyColumn)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
            Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = New DevExpress.Web.Bootstrap.BootstrapGridView()
            ASPxGridView1 = grid
            grid.ApplyStyleSheetSkin(Me.Page)
            grid.ApplyStyleSheetThemeInternal()
            grid.ID = "ASPxGridView1"
            grid.AutoGenerateColumns = False
            grid.ClientInstanceName = "ASPxGridView1"
            grid.EnableCallBacks = True
            grid.DataSourceID = "SqlDataSource_gv"
            grid.KeyFieldName = "id"
            Me.__BuildControl__control83(grid.ClientSideEvents)
            Me.__BuildControl__control84(grid.SettingsBehavior)
            Me.__BuildControl__control85(grid.Columns)
            RemoveHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
            AddHandler grid.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
            RemoveHandler grid.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
            AddHandler grid.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
            RemoveHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            AddHandler grid.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
            RemoveHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            AddHandler grid.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control104(ByVal __ctrl As DevExpress.Web.ListEditClientSideEvents)
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                vbTab & "fund_name.SetText(s.GetValue());" & vbCrLf &
                "    hf.Set('cbVal', s.GetValue());" & vbCrLf &
                "pcMain.Hide();" & vbCrLf &
                " window.remarks.Focus();" & vbCrLf &
                "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxRadioButtonList1() As DevExpress.Web.Bootstrap.BootstrapRadioButtonList
            Dim radioList As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = New DevExpress.Web.Bootstrap.BootstrapRadioButtonList()
            ASPxRadioButtonList1 = radioList
            radioList.ApplyStyleSheetSkin(Me.Page)
            radioList.ApplyStyleSheetThemeInternal()
            radioList.ID = "ASPxRadioButtonList1"
            radioList.ClientInstanceName = "ASPxRadioButtonList1"
            radioList.DataSourceID = "SqlDataSource_account_money"
            radioList.TextField = "name"
            radioList.ValueField = "name"
            Me.__BuildControl__control104(radioList.ClientSideEvents)
            Return radioList
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As DevExpress.Web.Bootstrap.BootstrapEditButton
            Dim editButton As DevExpress.Web.Bootstrap.BootstrapEditButton = New DevExpress.Web.Bootstrap.BootstrapEditButton()
            editButton.IconCssClass = "fa fa-plus"
            editButton.Text = ""
            Return editButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control105(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
            Dim editButton As DevExpress.Web.Bootstrap.BootstrapEditButton = Me.__BuildControl__control106()
            __ctrl.Add(editButton)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control108(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control107(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            Me.__BuildControl__control108(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlaccount_money() As DevExpress.Web.Bootstrap.BootstrapButtonEdit
            Dim buttonEdit As DevExpress.Web.Bootstrap.BootstrapButtonEdit = New DevExpress.Web.Bootstrap.BootstrapButtonEdit()
            account_money = buttonEdit
            buttonEdit.ApplyStyleSheetSkin(Me.Page)
            buttonEdit.ApplyStyleSheetThemeInternal()
            buttonEdit.ID = "account_money"
            buttonEdit.NullText = "حساب جديد"
            Me.__BuildControl__control105(buttonEdit.Buttons)
            Me.__BuildControl__control107(buttonEdit.ValidationSettings)
            RemoveHandler buttonEdit.ButtonClick, AddressOf MyBase.account_money_ButtonClick
            AddHandler buttonEdit.ButtonClick, AddressOf MyBase.account_money_ButtonClick
            Return buttonEdit
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "0"
            parameter.Name = "comp_id"
            parameter.SessionField = "comp_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control109(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim parameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control110()
            __ctrl.Add(parameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_account_money() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource_account_money = dataSource
            dataSource.ID = "SqlDataSource_account_money"
            dataSource.SelectCommand = "select id,name from customers where acc_p_id ::text  like '211%' and comp_id=@comp_id"
            Me.__BuildControl__control109(dataSource.SelectParameters)
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As DevExpress.Web.PanelContent
            Dim panelContent As DevExpress.Web.PanelContent = New DevExpress.Web.PanelContent()
            panelContent.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = panelContent
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            " & vbCrLf & "                            "))
            Dim radioList As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = Me.__BuildControlASPxRadioButtonList1()
            parser.AddParsedSubObject(radioList)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
            Dim buttonEdit As DevExpress.Web.Bootstrap.BootstrapButtonEdit = Me.__BuildControlaccount_money()
            parser.AddParsedSubObject(buttonEdit)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            " & vbCrLf & "                             "))
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_account_money()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                             "))
            Return panelContent
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control102(ByVal __ctrl As DevExpress.Web.PanelCollection)
            Dim panelContent As DevExpress.Web.PanelContent = Me.__BuildControl__control103()
            __ctrl.Add(panelContent)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPanel1() As DevExpress.Web.ASPxPanel
            Dim panel As DevExpress.Web.ASPxPanel = New DevExpress.Web.ASPxPanel()
            Panel1 = panel
            panel.ApplyStyleSheetSkin(Me.Page)
            panel.ApplyStyleSheetThemeInternal()
            panel.ID = "Panel1"
            panel.DefaultButton = "account_money"
            Me.__BuildControl__control102(panel.PanelCollection)
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
            Dim panel As DevExpress.Web.ASPxPanel = Me.__BuildControlPanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control100(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control101()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxPopupControl1() As DevExpress.Web.Bootstrap.BootstrapPopupControl
            Dim popup As DevExpress.Web.Bootstrap.BootstrapPopupControl = New DevExpress.Web.Bootstrap.BootstrapPopupControl()
            ASPxPopupControl1 = popup
            popup.ApplyStyleSheetSkin(Me.Page)
            popup.ApplyStyleSheetThemeInternal()
            popup.ClientInstanceName = "pcMain"
            popup.HeaderText = "حسابات رأس المال"
            popup.AllowDragging = True
            popup.CloseAction = DevExpress.Web.CloseAction.CloseButton
            popup.PopupHorizontalAlign = DevExpress.Web.PopupHorizontalAlign.WindowCenter
            popup.PopupVerticalAlign = DevExpress.Web.PopupVerticalAlign.WindowCenter
            popup.ID = "ASPxPopupControl1"
            popup.ShowFooter = False
            popup.EnableHierarchyRecreation = True
            popup.PopupAnimationType = DevExpress.Web.AnimationType.Fade
            popup.Modal = True
            Me.__BuildControl__control100(popup.ContentCollection)
            Return popup
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControladd_account() As usercontrols_add_account_ascx
            Dim userControl As usercontrols_add_account_ascx = New usercontrols_add_account_ascx()
            add_account = userControl
            userControl.InitializeAsUserControl(Me.Page)
            userControl.ID = "add_account"
            Return userControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControladd_curr_price() As usercontrols_add_curr_price_ascx
            Dim userControl As usercontrols_add_curr_price_ascx = New usercontrols_add_curr_price_ascx()
            add_curr_price = userControl
            userControl.InitializeAsUserControl(Me.Page)
            userControl.ID = "add_curr_price"
            Return userControl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As DevExpress.Web.ContentControl
            Dim content As DevExpress.Web.ContentControl = New DevExpress.Web.ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = content
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & "    "))
            Dim layout As DevExpress.Web.Bootstrap.BootstrapFormLayout = Me.__BuildControlASPxFormLayout1()
            parser.AddParsedSubObject(layout)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <br />" & vbCrLf & "    "))
            Dim grid As DevExpress.Web.Bootstrap.BootstrapGridView = Me.__BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "              " & vbCrLf & "    "))
            Dim popup As DevExpress.Web.Bootstrap.BootstrapPopupControl = Me.__BuildControlASPxPopupControl1()
            parser.AddParsedSubObject(popup)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "   <br />" & vbCrLf))
            Dim addAccountControl As usercontrols_add_account_ascx = Me.__BuildControladd_account()
            parser.AddParsedSubObject(addAccountControl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <br />" & vbCrLf))
            Dim addCurrPriceControl As usercontrols_add_curr_price_ascx = Me.__BuildControladd_curr_price()
            parser.AddParsedSubObject(addCurrPriceControl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                        "))
            Return content
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
            Dim content As DevExpress.Web.ContentControl = Me.__BuildControl__control5()
            __ctrl.Add(content)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxCallbackPanel1() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel
            Dim callbackPanel As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel()
            ASPxCallbackPanel1 = callbackPanel
            callbackPanel.ApplyStyleSheetSkin(Me.Page)
            callbackPanel.ApplyStyleSheetThemeInternal()
            callbackPanel.ID = "ASPxCallbackPanel1"
            callbackPanel.ClientInstanceName = "ASPxCallbackPanel1"
            Me.__BuildControl__control3(callbackPanel.ClientSideEvents)
            Me.__BuildControl__control4(callbackPanel.ContentCollection)
            RemoveHandler callbackPanel.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
            AddHandler callbackPanel.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
            Return callbackPanel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhf() As DevExpress.Web.ASPxHiddenField
            Dim hiddenField As DevExpress.Web.ASPxHiddenField = New DevExpress.Web.ASPxHiddenField()
            hf = hiddenField
            hiddenField.ApplyStyleSheetSkin(Me.Page)
            hiddenField.ApplyStyleSheetThemeInternal()
            hiddenField.ID = "hf"
            hiddenField.ClientInstanceName = "hf"
            Return hiddenField
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As System.Web.UI.WebControls.Parameter
            Dim parameter As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            parameter.Name = "comp_id"
            parameter.DefaultValue = "0"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As System.Web.UI.WebControls.Parameter
            Dim parameter As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            parameter.Name = "b_id"
            parameter.DefaultValue = "0"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As System.Web.UI.WebControls.SessionParameter = New System.Web.UI.WebControls.SessionParameter()
            parameter.Name = "round_"
            parameter.SessionField = "round_"
            parameter.DefaultValue = "5"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control111(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim compIdParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control112()
            __ctrl.Add(compIdParameter)
            Dim accountIdParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control113()
            __ctrl.Add(accountIdParameter)
            Dim roundParameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control114()
            __ctrl.Add(roundParameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_gv() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource_gv = dataSource
            dataSource.ID = "SqlDataSource_gv"
            dataSource.SelectCommand = "select a.id, b.id b_id,b.name cus_name,a.date_," & vbCrLf &
                "round((case when a.cus_id=b.id then a.out else 0 end),@round_) cr_amount," & vbCrLf &
                "round((case when a.t_cus_id=b.id then a.out else 0 end),@round_) db_amount" & vbCrLf &
                ",a.remarks," & vbCrLf &
                "(select name from customers where id=a.fund_id and comp_id=d.id) fund_name," & vbCrLf &
                "c.name curr_name,(select aa.name from cc_customers aa where aa.id=a.cc_cus_id ) cc_cus_id" & vbCrLf &
                "from transactions a,customers b,currency c,companies d " & vbCrLf &
                "where (a.cus_id=b.id or a.t_cus_id=b.id)" & vbCrLf &
                "and b.comp_id=d.id" & vbCrLf &
                "and a.bill_id=-1" & vbCrLf &
                "and a.curr_id=c.id" & vbCrLf &
                "and d.id=@comp_id" & vbCrLf &
                "and b.id=@b_id order by a.date_ desc,a.id desc"
            Me.__BuildControl__control111(dataSource.SelectParameters)
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As System.Web.UI.WebControls.Parameter
            Dim parameter As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            parameter.Name = "comp_id"
            parameter.DefaultValue = "0"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As System.Web.UI.WebControls.Parameter
            Dim parameter As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            parameter.Name = "tr_id"
            parameter.DefaultValue = "-1"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As System.Web.UI.WebControls.Parameter
            Dim parameter As System.Web.UI.WebControls.Parameter = New System.Web.UI.WebControls.Parameter()
            parameter.Name = "user_id"
            parameter.DefaultValue = "-1"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control115(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim compIdParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control116()
            __ctrl.Add(compIdParameter)
            Dim transactionIdParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control117()
            __ctrl.Add(transactionIdParameter)
            Dim userIdParameter As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control118()
            __ctrl.Add(userIdParameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = New System.Web.UI.WebControls.SqlDataSource()
            SqlDataSource1 = dataSource
            dataSource.ID = "SqlDataSource1"
            dataSource.SelectCommand = "select a.id, b.id b_id,a.date_,a.in,a.out,a.remarks,a.fund_id," & vbCrLf &
                "(select name from customers where id=a.fund_id and comp_id=d.id) fund_name," & vbCrLf &
                "c.name curr_name,a.cc_cus_id" & vbCrLf &
                "from transactions a,customers b,currency c,companies d " & vbCrLf &
                "where a.cus_id=b.id and b.comp_id=d.id" & vbCrLf &
                "and a.bill_id=-1" & vbCrLf &
                "and a.curr_id=c.id" & vbCrLf &
                "and d.id=@comp_id and a.id=@tr_id and check_user(r_user_id,@user_id)"
            Me.__BuildControl__control115(dataSource.SelectParameters)
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_transactions_opening_ascx)
            Dim scriptsHolder As System.Web.UI.WebControls.PlaceHolder = Me.__BuildControl__control2()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(scriptsHolder)
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(85300, 1924, True))
            Dim callbackPanel As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel1()
            parser.AddParsedSubObject(callbackPanel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            Dim hiddenField As DevExpress.Web.ASPxHiddenField = Me.__BuildControlhf()
            parser.AddParsedSubObject(hiddenField)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim gridDataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_gv()
            parser.AddParsedSubObject(gridDataSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            Dim formDataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource1()
            parser.AddParsedSubObject(formDataSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
