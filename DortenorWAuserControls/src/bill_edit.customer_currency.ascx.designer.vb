Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Partial Public Class usercontrols_bill_edit_ascx
    Inherits Global.userControls_bill_edit

    '''<summary>
    '''__BuildControl__control43 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control43() As Global.DevExpress.Web.ContentControl
        Dim __ctrl As Global.DevExpress.Web.ContentControl
        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlbr_name()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl2 As Global.System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_branches()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control42 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control42(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As Global.DevExpress.Web.ContentControl = Me.__BuildControl__control43()

        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control41 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control41() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem


        __ctrl.Caption = ""
        __ctrl.FieldName = "br_id"
        __ctrl.ShowCaption = Global.DevExpress.Utils.DefaultBoolean.[True]
        __ctrl.CaptionSettings.Position = Global.DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionPosition.Top
        __ctrl.ColSpanMd = 4
        Me.__BuildControl__control42(__ctrl.ContentCollection)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control51 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control51() As Global.System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As New Global.System.Web.UI.DataBoundLiteralControl(4, 3)
        __ctrl.TemplateControl = Me

        __ctrl.SetStaticString(0, vbCrLf & StrDup(15, vbTab) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & StrDup(16, vbTab) & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf & StrDup(17, vbTab) & "<h5 class=""mt-0"">")
        __ctrl.SetStaticString(1, " </h5>" & vbCrLf & StrDup(17, vbTab))
        __ctrl.SetStaticString(2, "  ")
        __ctrl.SetStaticString(3, vbCrLf & StrDup(16, vbTab) & "</div>" & vbCrLf & vbCrLf & StrDup(15, vbTab) & "</div>" & vbCrLf & StrDup(14, vbTab))
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control51


        Return __ctrl

    End Function

    Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim __ctrl As Global.System.Web.UI.DataBoundLiteralControl
        __ctrl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Dim Container As Global.DevExpress.Web.ListEditItemTemplateContainer
        Container = CType(__ctrl.BindingContainer, Global.DevExpress.Web.ListEditItemTemplateContainer)
        __ctrl.SetDataBoundString(0, Global.System.Convert.ToString(Me.Eval("name"), Global.System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(1, Global.System.Convert.ToString(Me.Eval("acc_no"), Global.System.Globalization.CultureInfo.CurrentCulture))
        __ctrl.SetDataBoundString(2, Global.System.Convert.ToString(Me.Eval("gsm"), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control50 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control50(ByVal __ctrl As Global.System.Web.UI.Control)

        Dim __ctrl1 As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control51()

        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control52 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control52(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapClearButton)

        __ctrl.DisplayMode = Global.DevExpress.Web.ClearButtonDisplayMode.OnHover

    End Sub

    '''<summary>
    '''__BuildControl__control54 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control54() As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl.FieldName = "acc_no"
        __ctrl.SettingsMultiColumn.Caption = "رقم الحساب"
        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control55 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control55() As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl.FieldName = "name"
        __ctrl.SettingsMultiColumn.Caption = "الإسم"
        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control56 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control56() As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapListBoxField

        __ctrl.FieldName = "gsm"
        __ctrl.SettingsMultiColumn.Caption = "التلفون"
        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control53 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control53(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapListBoxFieldCollection)

        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField = Me.__BuildControl__control54()

        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField = Me.__BuildControl__control55()

        __ctrl.Add(__ctrl2)

        Dim __ctrl3 As Global.DevExpress.Web.Bootstrap.BootstrapListBoxField = Me.__BuildControl__control56()

        __ctrl.Add(__ctrl3)

    End Sub

    '''<summary>
    '''__BuildControl__control58 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control58(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)

        __ctrl.IsRequired = True
        __ctrl.ErrorText = "*"

    End Sub

    '''<summary>
    '''__BuildControl__control57 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control57(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)

        __ctrl.ValidationGroup = "entryGroup"
        Me.__BuildControl__control58(__ctrl.RequiredField)

    End Sub

    '''<summary>
    '''__BuildControl__control60 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control60() As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapEditButton

        __ctrl.ToolTip = "كشف الحساب"
        __ctrl.IconCssClass = "fa fa-file-text"
        __ctrl.Position = Global.DevExpress.Web.ButtonsPosition.Left
        __ctrl.ClientVisible = False
        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control59 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control59(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)

        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapEditButton = Me.__BuildControl__control60()

        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control61 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control61(ByVal __ctrl As Global.DevExpress.Web.ComboBoxClientSideEvents)

        __ctrl.SelectedIndexChanged = "function(s,e){" & vbCrLf &
            StrDup(15, vbTab) & "if(s.GetSelectedIndex()!=-1) {" & vbCrLf &
            StrDup(15, vbTab) & "s.SetButtonVisible(0,true);" & vbCrLf &
            StrDup(15, vbTab) & "}" & vbCrLf &
            StrDup(15, vbTab) & "else{" & vbCrLf &
            StrDup(15, vbTab) & "s.SetButtonVisible(0,false);" & vbCrLf &
            StrDup(15, vbTab) & "}" & vbCrLf &
            StrDup(15, vbTab) & "}"
        __ctrl.ButtonClick = "function(s,e){" & vbCrLf &
            vbCrLf &
            "                 " & vbCrLf &
            " if(isNumeric(cus_name.GetValue())==false) return;" & vbCrLf &
            "                          window.open('report_customer_details.aspx?id='+cus_name.GetValue()" & vbCrLf &
            "                          +'&name='+encodeURIComponent(cus_name.GetText())" & vbCrLf &
            "                          , '_blank');" & vbCrLf &
            "                          }"
        __ctrl.Validation = "function cus_validation(s,e){ " & vbCrLf &
            "//alert('test'+ASPxRadioButtonList_cash.GetValue()+':'+s.GetValue());" & vbCrLf &
            vbTab & vbTab & vbTab & "if(ASPxRadioButtonList_cash.GetValue()==1)" & vbCrLf &
            vbTab & "{" & vbCrLf &
            vbTab & "e.isValid =true;" & vbCrLf &
            vbCrLf &
            vbTab & "}" & vbCrLf &
            "else if(s.GetValue()==null){ e.isValid =false;}" & StrDup(14, vbTab) & vbCrLf &
            "}"

    End Sub

    '''<summary>
    '''__BuildControlcus_name control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlcus_name() As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapComboBox

        Me.cus_name = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ItemTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control50))
        __ctrl.ID = "cus_name"
        __ctrl.ClientInstanceName = "cus_name"
        __ctrl.DataSourceID = "SqlDataSource_accounts"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "cus_name"
        __ctrl.DropDownStyle = Global.DevExpress.Web.DropDownStyle.DropDownList
        __ctrl.TextFormatString = "{1}"
        __ctrl.EnableCallbackMode = True
        Me.__BuildControl__control52(__ctrl.ClearButton)
        Me.__BuildControl__control53(__ctrl.Fields)
        Me.__BuildControl__control57(__ctrl.ValidationSettings)
        Me.__BuildControl__control59(__ctrl.Buttons)
        Me.__BuildControl__control61(__ctrl.ClientSideEvents)
        RemoveHandler __ctrl.ButtonClick, AddressOf Me.cus_name_ButtonClick
        AddHandler __ctrl.ButtonClick, AddressOf Me.cus_name_ButtonClick
        RemoveHandler __ctrl.CustomFiltering, AddressOf Me.cusName_CustomFiltering
        AddHandler __ctrl.CustomFiltering, AddressOf Me.cusName_CustomFiltering
        RemoveHandler __ctrl.Validation, AddressOf Me.cus_name_Validation
        AddHandler __ctrl.Validation, AddressOf Me.cus_name_Validation

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control49 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control49() As Global.DevExpress.Web.ContentControl
        Dim __ctrl As Global.DevExpress.Web.ContentControl
        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlcus_name()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & StrDup(13, vbTab) & vbCrLf & vbCrLf & StrDup(12, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control48 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control48(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As Global.DevExpress.Web.ContentControl = Me.__BuildControl__control49()

        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control47 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control47() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Name = "l_cus_name"
        __ctrl.Caption = "العميل"
        __ctrl.FieldName = "cus_name"
        __ctrl.ColSpanMd = 4
        Me.__BuildControl__control48(__ctrl.ContentCollection)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control65 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control65(ByVal __ctrl As Global.DevExpress.Web.ComboBoxClientSideEvents)

        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            vbTab & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            " //ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
            "update_gv_total();" & vbCrLf &
            vbCrLf &
            "      //      }" & vbCrLf &
            "}"
        __ctrl.ButtonClick = "function(s, e) {" & vbCrLf &
            "                                                //alert('click-'+tr_id.GetValue());" & vbCrLf &
            "hf_bill_id.Set('cpVal',hf_tr_type.Get('cbVal'));" & vbCrLf &
            vbCrLf &
            "ASPxCallbackPanel_curr_list.PerformCallback(-1);" & vbCrLf &
            "// pcMain_curr_list.Show();" & vbCrLf &
            "  " & vbCrLf &
            "}"

    End Sub

    '''<summary>
    '''__BuildControl__control67 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control67() As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapEditButton

        __ctrl.ToolTip = "سعر الصرف"
        __ctrl.IconCssClass = "fa fa-dollar"
        __ctrl.Position = Global.DevExpress.Web.ButtonsPosition.Right
        __ctrl.ClientVisible = False
        __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Danger
        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control66 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control66(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)

        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapEditButton = Me.__BuildControl__control67()

        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control69 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control69(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)

        __ctrl.IsRequired = True

    End Sub

    '''<summary>
    '''__BuildControl__control68 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control68(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)

        __ctrl.ValidationGroup = "entryGroup"
        Me.__BuildControl__control69(__ctrl.RequiredField)

    End Sub

    '''<summary>
    '''__BuildControlcurr control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlcurr() As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapComboBox

        Me.curr = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "curr"
        __ctrl.ValueType = GetType(Integer)
        __ctrl.TextField = "name"
        __ctrl.ValueField = "curr"
        __ctrl.ClientInstanceName = "curr"
        Me.__BuildControl__control65(__ctrl.ClientSideEvents)
        Me.__BuildControl__control66(__ctrl.Buttons)
        Me.__BuildControl__control68(__ctrl.ValidationSettings)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlSqlDataSource_curr control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlSqlDataSource_curr() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim __ctrl As Global.System.Web.UI.WebControls.SqlDataSource
        __ctrl = New Global.System.Web.UI.WebControls.SqlDataSource

        Me.SqlDataSource_curr = __ctrl

        __ctrl.ID = "SqlDataSource_curr"
        __ctrl.SelectCommand = "select id,name,id curr_name,id curr from currency order by id"
        __ctrl.ProviderName = Global.System.Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control64 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control64() As Global.DevExpress.Web.ContentControl
        Dim __ctrl As Global.DevExpress.Web.ContentControl
        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlcurr()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl2 As Global.System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_curr()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control63 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control63(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As Global.DevExpress.Web.ContentControl = Me.__BuildControl__control64()

        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control62 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control62() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = "العملة"
        __ctrl.FieldName = "curr"
        __ctrl.ColSpanMd = 4
        __ctrl.CaptionSettings.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left
        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Left
        Me.__BuildControl__control63(__ctrl.ContentCollection)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control73 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control73(ByVal __ctrl As Global.DevExpress.Web.StaticEditClientSideEvents)

        __ctrl.Click = "function(s, e) {" & vbCrLf &
            "                                                //alert('click-'+tr_id.GetValue());" & vbCrLf &
            "pcMain_cash.Show();" & vbCrLf &
            "   " & vbCrLf &
            "  ASPxRadioButtonList1.SetValue(s.GetValue());//default account" & vbCrLf &
            vbTab & "ASPxCallbackPanel_add_cash.PerformCallback();//refresh" & vbCrLf &
            vbCrLf &
            "                                              " & vbCrLf &
            "}"

    End Sub

    '''<summary>
    '''__BuildControlfund_name control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlfund_name() As Global.DevExpress.Web.ASPxHyperLink
        Dim __ctrl As Global.DevExpress.Web.ASPxHyperLink
        __ctrl = New Global.DevExpress.Web.ASPxHyperLink

        Me.fund_name = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "fund_name"
        __ctrl.Cursor = "pointer"
        __ctrl.ClientInstanceName = "fund_name"
        __ctrl.Font.Underline = True
        Me.__BuildControl__control73(__ctrl.ClientSideEvents)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control72 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control72() As Global.DevExpress.Web.ContentControl
        Dim __ctrl As Global.DevExpress.Web.ContentControl
        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl1 As Global.DevExpress.Web.ASPxHyperLink = Me.__BuildControlfund_name()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(12, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control71 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control71(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As Global.DevExpress.Web.ContentControl = Me.__BuildControl__control72()

        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control70 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control70() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = ""
        __ctrl.FieldName = "fund_name"
        __ctrl.ShowCaption = Global.DevExpress.Utils.DefaultBoolean.[False]
        __ctrl.ColSpanMd = 4
        Me.__BuildControl__control71(__ctrl.ContentCollection)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlremarks control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlremarks() As Global.DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapTextBox
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapTextBox

        Me.remarks = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "remarks"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.ClientInstanceName = "remarks"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control76 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control76() As Global.DevExpress.Web.ContentControl
        Dim __ctrl As Global.DevExpress.Web.ContentControl
        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlremarks()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control75 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control75(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As Global.DevExpress.Web.ContentControl = Me.__BuildControl__control76()

        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControl__control74 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control74() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = "ملاحظات"
        __ctrl.FieldName = "remarks"
        __ctrl.HorizontalAlign = Global.DevExpress.Web.FormLayoutHorizontalAlign.Center
        __ctrl.ColSpanMd = 8
        Me.__BuildControl__control75(__ctrl.ContentCollection)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control80 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control80(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapClearButton)

        __ctrl.DisplayMode = Global.DevExpress.Web.ClearButtonDisplayMode.OnHover

    End Sub

    '''<summary>
    '''__BuildControlcc_cus_id control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlcc_cus_id() As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapComboBox
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapComboBox

        Me.cc_cus_id = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "cc_cus_id"
        __ctrl.NullText = "مركز التكلفة"
        __ctrl.CaptionSettings.Hidden = True
        __ctrl.TextField = "name"
        __ctrl.ValueField = "cc_cus_id"
        __ctrl.ClientInstanceName = "cc_cus_id"
        Me.__BuildControl__control80(__ctrl.ClearButton)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control82 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control82() As Global.System.Web.UI.WebControls.SessionParameter
        Dim __ctrl As Global.System.Web.UI.WebControls.SessionParameter
        __ctrl = New Global.System.Web.UI.WebControls.SessionParameter

        __ctrl.DefaultValue = "0"
        __ctrl.Name = "comp_id"
        __ctrl.SessionField = "comp_id"
        __ctrl.Type = Global.System.TypeCode.Int32
        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control81 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control81(ByVal __ctrl As Global.System.Web.UI.WebControls.ParameterCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control82()

        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControlSqlDataSource_cc_customers control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlSqlDataSource_cc_customers() As Global.System.Web.UI.WebControls.SqlDataSource
        Dim __ctrl As Global.System.Web.UI.WebControls.SqlDataSource
        __ctrl = New Global.System.Web.UI.WebControls.SqlDataSource

        Me.SqlDataSource_cc_customers = __ctrl

        __ctrl.ID = "SqlDataSource_cc_customers"
        __ctrl.SelectCommand = "select id,name ,id cc_cus_id from cc_customers where comp_id=@comp_id and is_acti" &
"ve=1 order by name"
        Me.__BuildControl__control81(__ctrl.SelectParameters)
        __ctrl.ProviderName = Global.System.Convert.ToString(Global.System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), Global.System.Globalization.CultureInfo.CurrentCulture)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControl__control79 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control79() As Global.DevExpress.Web.ContentControl
        Dim __ctrl As Global.DevExpress.Web.ContentControl
        __ctrl = New Global.DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl1 As Global.DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlcc_cus_id()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(13, vbTab)))
        Dim __ctrl2 As Global.System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_cc_customers()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & StrDup(12, vbTab)))

        Return __ctrl

    End Function

End Class
End Namespace
