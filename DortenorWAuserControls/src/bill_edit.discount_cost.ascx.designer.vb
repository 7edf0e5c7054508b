Imports DortenorWA.userControls
Namespace Global.ASP
Partial Public Class usercontrols_bill_edit_ascx
    Inherits Global.userControls_bill_edit

    '''<summary>
    '''__BuildControl__control166 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control166(ByVal __ctrl As Global.DevExpress.Web.SpinEditClientSideEvents)

        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "                   //ASPxCallbackPanel1.PerformCallback(2" & _
            ");//update total" & vbTab & vbCrLf & "update_gv_total();" & vbCrLf & "changed_=false;" & vbCrLf & "  //          }" & vbTab & vbCrLf & vbCrLf & "}"
        __ctrl.GotFocus = "update_unchange"
        __ctrl.Validation = "onValidation"

    End Sub

    '''<summary>
    '''__BuildControldiscount control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControldiscount() As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        Me.discount = __ctrl

        Me.discount.ApplyStyleSheetSkin(Me.Page)

        __ctrl.ApplyStyleSheetThemeInternal()

        __ctrl.ID = "discount"
        __ctrl.ClientInstanceName = "discount"
        __ctrl.NullText = "الخصم"
        Me.__BuildControl__control164(__ctrl.ValidationSettings)
        Me.__BuildControl__control166(__ctrl.ClientSideEvents)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control163 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control163() As Global.DevExpress.Web.ContentControl

        Dim __parser As Global.System.Web.UI.IParserAccessor

        Dim __ctrl As Global.DevExpress.Web.ContentControl

        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(15, vbTab)))

        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit
        __ctrl2 = Me.__BuildControldiscount()
        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(14, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control162 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control162(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl2 As Global.DevExpress.Web.ContentControl
        __ctrl2 = Me.__BuildControl__control163()
        __ctrl.Add(__ctrl2)

    End Sub

    '''<summary>
    '''__BuildControl__control167 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control167(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)

        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left

    End Sub

    '''<summary>
    '''__BuildControl__control161 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control161() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = "مبلغ الخصم"
        __ctrl.FieldName = "d_val"
        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left
        __ctrl.BeginRow = True
        __ctrl.ShowCaption = Global.DevExpress.Utils.DefaultBoolean.[False]

        Me.__BuildControl__control162(__ctrl.ContentCollection)
        Me.__BuildControl__control167(__ctrl.CaptionSettings)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control171 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control171(ByVal __ctrl As Global.DevExpress.Web.ListEditClientSideEvents)

        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & StrDup(17, vbTab) & "discount_bill();" & vbCrLf & StrDup(17, vbTab) & "}"

    End Sub

    '''<summary>
    '''__BuildControldiscount_type control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControldiscount_type() As Global.DevExpress.Web.Bootstrap.BootstrapRadioButtonList

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapRadioButtonList

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapRadioButtonList

        Me.discount_type = __ctrl

        Me.discount_type.ApplyStyleSheetSkin(Me.Page)

        __ctrl.ApplyStyleSheetThemeInternal()

        __ctrl.ID = "discount_type"
        __ctrl.ClientInstanceName = "discount_type"
        __ctrl.RepeatDirection = Global.System.Web.UI.WebControls.RepeatDirection.Horizontal
        __ctrl.DataSourceID = "SqlDataSource_discount_type"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "discount_id"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        Me.__BuildControl__control171(__ctrl.ClientSideEvents)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlSqlDataSource_discount_type control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlSqlDataSource_discount_type() As Global.System.Web.UI.WebControls.SqlDataSource

        Dim __ctrl As Global.System.Web.UI.WebControls.SqlDataSource

        __ctrl = New Global.System.Web.UI.WebControls.SqlDataSource

        Me.SqlDataSource_discount_type = __ctrl

        __ctrl.ID = "SqlDataSource_discount_type"
        __ctrl.SelectCommand = "select id,name,id discount_id from discount_type order by id desc"
        __ctrl.ProviderName = Global.System.Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control170 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control170() As Global.DevExpress.Web.ContentControl

        Dim __parser As Global.System.Web.UI.IParserAccessor

        Dim __ctrl As Global.DevExpress.Web.ContentControl

        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(15, vbTab) & "<div class=""qty"">" & vbCrLf & StrDup(15, vbTab) & "</div>" & vbCrLf & StrDup(15, vbTab)))

        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapRadioButtonList
        __ctrl2 = Me.__BuildControldiscount_type()
        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(15, vbTab)))

        Dim __ctrl3 As Global.System.Web.UI.WebControls.SqlDataSource
        __ctrl3 = Me.__BuildControlSqlDataSource_discount_type()
        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(14, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control169 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control169(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl2 As Global.DevExpress.Web.ContentControl
        __ctrl2 = Me.__BuildControl__control170()
        __ctrl.Add(__ctrl2)

    End Sub

    '''<summary>
    '''__BuildControl__control168 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control168() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.FieldName = "discount_id"
        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left
        __ctrl.ShowCaption = Global.DevExpress.Utils.DefaultBoolean.[False]

        Me.__BuildControl__control169(__ctrl.ContentCollection)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control175 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control175(ByVal __ctrl As Global.DevExpress.Web.SpinEditClientSideEvents)

        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "  //" & _
            "                 ASPxCallbackPanel1.PerformCallback(2);//update total" & vbCrLf & vbTab & vbTab & "update_gv_total();" & StrDup(15, vbTab) & vbCrLf & "changed_=false;" & vbCrLf & "  //          }" & vbTab & vbCrLf & "}"
        __ctrl.GotFocus = "update_unchange"

    End Sub

    '''<summary>
    '''__BuildControlcost2 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcost2() As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        Me.cost2 = __ctrl

        Me.cost2.ApplyStyleSheetSkin(Me.Page)

        __ctrl.ApplyStyleSheetThemeInternal()

        __ctrl.ID = "cost2"
        __ctrl.ClientInstanceName = "cost2"
        __ctrl.NullText = "رسوم أخرى"
        Me.__BuildControl__control175(__ctrl.ClientSideEvents)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control174 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control174() As Global.DevExpress.Web.ContentControl

        Dim __parser As Global.System.Web.UI.IParserAccessor

        Dim __ctrl As Global.DevExpress.Web.ContentControl

        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(15, vbTab)))

        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit
        __ctrl2 = Me.__BuildControlcost2()
        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(14, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control173 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control173(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl2 As Global.DevExpress.Web.ContentControl
        __ctrl2 = Me.__BuildControl__control174()
        __ctrl.Add(__ctrl2)

    End Sub

    '''<summary>
    '''__BuildControl__control176 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control176(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)

        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left

    End Sub

    '''<summary>
    '''__BuildControl__control172 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control172() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = "رسوم أخرى"
        __ctrl.FieldName = "cost2"
        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left
        __ctrl.BeginRow = True
        __ctrl.ShowCaption = Global.DevExpress.Utils.DefaultBoolean.[False]

        Me.__BuildControl__control173(__ctrl.ContentCollection)
        Me.__BuildControl__control176(__ctrl.CaptionSettings)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control181 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control181() As Global.System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl

        __ctrl = New Global.System.Web.UI.DataBoundLiteralControl(4, 3)

        __ctrl.TemplateControl = Me

        __ctrl.SetStaticString(0, vbCrLf & StrDup(17, vbTab) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & StrDup(18, vbTab) & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf & StrDup(19, vbTab) & "<h5 class=""mt-0"">")
        __ctrl.SetStaticString(1, " </h5>" & vbCrLf & StrDup(19, vbTab))
        __ctrl.SetStaticString(2, "  ")
        __ctrl.SetStaticString(3, vbCrLf & StrDup(18, vbTab) & "</div>" & vbCrLf & vbCrLf & StrDup(17, vbTab) & "</div>" & vbCrLf & StrDup(16, vbTab))
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control181

        Return __ctrl

    End Function

    '''<summary>
    '''__DataBind__control181 method.
    '''</summary>
    Public Sub __DataBind__control181(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)

        Dim Container As Global.DevExpress.Web.ListEditItemTemplateContainer
        Container = CType(__ctrl.BindingContainer, Global.DevExpress.Web.ListEditItemTemplateContainer)

        __ctrl.SetDataBoundString(0, Global.System.Convert.ToString(Me.Eval("name"), Global.System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(1, Global.System.Convert.ToString(Me.Eval("acc_no"), Global.System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(2, Global.System.Convert.ToString(Me.Eval("gsm"), Global.System.Globalization.CultureInfo.CurrentCulture))

    End Sub

    '''<summary>
    '''__BuildControl__control180 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control180(ByVal __ctrl As Global.System.Web.UI.Control)

        Dim __ctrl2 As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl2 = Me.__BuildControl__control181()

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl2)

    End Sub

    '''<summary>
    '''__BuildControl__control183 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control183() As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl.FieldName = "acc_no"
        __ctrl.SettingsMultiColumn.Caption = "رقم الحساب"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control184 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control184() As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl.FieldName = "name"
        __ctrl.SettingsMultiColumn.Caption = "الإسم"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control185 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control185() As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl.FieldName = "gsm"
        __ctrl.SettingsMultiColumn.Caption = "التلفون"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control182 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control182(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapListBoxFieldCollection)

        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        __ctrl2 = Me.__BuildControl__control183()
        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        __ctrl3 = Me.__BuildControl__control184()
        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        __ctrl4 = Me.__BuildControl__control185()
        __ctrl.Add(__ctrl4)

    End Sub

    '''<summary>
    '''__BuildControl__control187 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control187(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)

        __ctrl.IsRequired = False

    End Sub

    '''<summary>
    '''__BuildControl__control186 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control186(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)

        __ctrl.ValidationGroup = "entryGroup"
        Me.__BuildControl__control187(__ctrl.RequiredField)

    End Sub

    '''<summary>
    '''__BuildControl__control188 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control188(ByVal __ctrl As Global.DevExpress.Web.ComboBoxClientSideEvents)

        __ctrl.SelectedIndexChanged = "function(s,e){" & vbCrLf & StrDup(15, vbTab) & "if(s.GetSelectedIndex()!=-1) {" & vbCrLf & StrDup(15, vbTab) & "s.SetButtonVisible(0,true);" & vbCrLf & StrDup(15, vbTab) & "}" & vbCrLf & StrDup(15, vbTab) & "else{" & vbCrLf & StrDup(15, vbTab) & "s.S" & _
            "etButtonVisible(0,false);" & vbCrLf & StrDup(15, vbTab) & "}" & vbCrLf & StrDup(15, vbTab) & "}"

    End Sub

    '''<summary>
    '''__BuildControlcost_id control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcost_id() As Global.DevExpress.Web.Bootstrap.BootstrapComboBox

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapComboBox

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapComboBox

        Me.cost_id = __ctrl

        Me.cost_id.ApplyStyleSheetSkin(Me.Page)

        __ctrl.ApplyStyleSheetThemeInternal()

        __ctrl.ItemTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control180))
        __ctrl.ID = "cost_id"
        __ctrl.ClientInstanceName = "cost_id"
        __ctrl.NullText = "حساب الرسوم"
        __ctrl.DataSourceID = "SqlDataSource_accounts"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "cus_name"
        __ctrl.DropDownStyle = Global.DevExpress.Web.DropDownStyle.DropDown
        __ctrl.TextFormatString = "{1}"
        __ctrl.EnableCallbackMode = True
        Me.__BuildControl__control182(__ctrl.Fields)
        Me.__BuildControl__control186(__ctrl.ValidationSettings)
        Me.__BuildControl__control188(__ctrl.ClientSideEvents)
        RemoveHandler __ctrl.ButtonClick, AddressOf Me.cus_name_ButtonClick
        AddHandler __ctrl.ButtonClick, AddressOf Me.cus_name_ButtonClick
        RemoveHandler __ctrl.CustomFiltering, AddressOf Me.cusName_CustomFiltering
        AddHandler __ctrl.CustomFiltering, AddressOf Me.cusName_CustomFiltering

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control179 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control179() As Global.DevExpress.Web.ContentControl

        Dim __parser As Global.System.Web.UI.IParserAccessor

        Dim __ctrl As Global.DevExpress.Web.ContentControl

        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(15, vbTab)))

        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
        __ctrl2 = Me.__BuildControlcost_id()
        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(14, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control178 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control178(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl2 As Global.DevExpress.Web.ContentControl
        __ctrl2 = Me.__BuildControl__control179()
        __ctrl.Add(__ctrl2)

    End Sub

    '''<summary>
    '''__BuildControl__control177 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control177() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.FieldName = "cost_id"
        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left
        __ctrl.ShowCaption = Global.DevExpress.Utils.DefaultBoolean.[False]
        __ctrl.Caption = ""

        Me.__BuildControl__control178(__ctrl.ContentCollection)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control160 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control160(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)

        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl2 = Me.__BuildControl__control161()
        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl3 = Me.__BuildControl__control168()
        __ctrl.Add(__ctrl3)

        Dim __ctrl4 As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl4 = Me.__BuildControl__control172()
        __ctrl.Add(__ctrl4)

        Dim __ctrl5 As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl5 = Me.__BuildControl__control177()
        __ctrl.Add(__ctrl5)

    End Sub

    '''<summary>
    '''__BuildControl__control159 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control159() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl.Caption = "الخصم والرسوم"
        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left
        __ctrl.ColSpanMd = 5
        __ctrl.CssClasses.GroupContent = "p-0 m-0"
        __ctrl.CssClasses.GroupHeader = "p-0 m-0"
        __ctrl.CssClasses.Group = "p-0 m-0"
        __ctrl.CssClasses.GroupContainer = "py-0 m-0"

        Me.__BuildControl__control160(__ctrl.Items)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control194 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control194(ByVal __ctrl As Global.DevExpress.Web.SpinEditClientSideEvents)

        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "upd" & _
            "ate_gv_total();" & vbCrLf & "remain_flag=true;" & vbCrLf & "               //    ASPxCallbackPanel1.PerformCallback(11);//update total and rest amount" & vbTab & vbCrLf & "  //          }" & vbTab & vbCrLf & "}"
        __ctrl.KeyUp = "function OnKeyUp(s, e) {" & vbCrLf & "  // alert(e.htmlEvent.keyCode);" & vbCrLf & "    if (e.htmlEvent.keyCode != 13) return;" & vbCrLf & "if(ASPxGridView1.batchEditApi.HasChanges())" & _
            vbCrLf & "{" & vbCrLf & "//ASPxGridView1.UpdateEdit();" & vbCrLf & "hf_change.Set('cbVal', 1);" & vbCrLf & "}" & vbCrLf & "else" & vbCrLf & "{" & vbCrLf & "hf_change.Se" & _
            "t('cbVal', 0);" & vbCrLf & "}" & vbCrLf & "update_gv_total();" & vbCrLf & "remain_flag=true;" & vbCrLf & "//ASPxCallbackPanel1.PerformCallback(11);//update total and rest amount" & vbCrLf & vbCrLf & vbCrLf & "}"

    End Sub

    '''<summary>
    '''__BuildControlc_amount control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlc_amount() As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit

        Me.c_amount = __ctrl

        Me.c_amount.ApplyStyleSheetSkin(Me.Page)

        __ctrl.ApplyStyleSheetThemeInternal()

        __ctrl.ID = "c_amount"
        __ctrl.ClientInstanceName = "c_amount"
        __ctrl.NullText = "المبلغ الكاش"
        Me.__BuildControl__control194(__ctrl.ClientSideEvents)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control193 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control193() As Global.DevExpress.Web.ContentControl

        Dim __parser As Global.System.Web.UI.IParserAccessor

        Dim __ctrl As Global.DevExpress.Web.ContentControl

        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(15, vbTab)))

        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapSpinEdit
        __ctrl2 = Me.__BuildControlc_amount()
        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(14, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control192 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control192(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl2 As Global.DevExpress.Web.ContentControl
        __ctrl2 = Me.__BuildControl__control193()
        __ctrl.Add(__ctrl2)

    End Sub

    '''<summary>
    '''__BuildControl__control195 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control195(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)

        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left

    End Sub

    '''<summary>
    '''__BuildControl__control191 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control191() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = "المبلغ الكاش"
        __ctrl.ColSpanMd = 12
        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left
        __ctrl.ShowCaption = Global.DevExpress.Utils.DefaultBoolean.[False]

        Me.__BuildControl__control192(__ctrl.ContentCollection)
        Me.__BuildControl__control195(__ctrl.CaptionSettings)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControllabel_error control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllabel_error() As Global.DevExpress.Web.ASPxLabel

        Dim __ctrl As Global.DevExpress.Web.ASPxLabel

        __ctrl = New Global.DevExpress.Web.ASPxLabel

        Me.label_error = __ctrl

        Me.label_error.ApplyStyleSheetSkin(Me.Page)

        __ctrl.ApplyStyleSheetThemeInternal()

        __ctrl.ID = "label_error"
        __ctrl.ClientInstanceName = "label_error"
        __ctrl.Font.Bold = True
        __ctrl.ForeColor = Global.System.Drawing.Color.Green
        __ctrl.RightToLeft = Global.DevExpress.Utils.DefaultBoolean.[True]

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control198 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control198() As Global.DevExpress.Web.ContentControl

        Dim __parser As Global.System.Web.UI.IParserAccessor

        Dim __ctrl As Global.DevExpress.Web.ContentControl

        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(15, vbTab)))

        Dim __ctrl2 As Global.DevExpress.Web.ASPxLabel
        __ctrl2 = Me.__BuildControllabel_error()
        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(14, vbTab)))

        Return __ctrl

    End Function

End Class
End Namespace
