Imports DortenorWA.userControls
Namespace Global.ASP
Partial Public Class usercontrols_bill_edit_ascx
    Inherits Global.userControls_bill_edit

    '''<summary>
    '''__BuildControlcontrol197 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control197(ByVal __ctrl As DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As DevExpress.Web.ContentControl

        __ctrl1 = Me.__BuildControl__control198()
        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControlcontrol199 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control199(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)

        __ctrl.HorizontalAlign = CType(0,DevExpress.Web.FormLayoutHorizontalAlign)

    End Sub

    '''<summary>
    '''__BuildControlcontrol196 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control196() As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = "المبلغ المدفوع"
        __ctrl.HorizontalAlign = CType(0,DevExpress.Web.FormLayoutHorizontalAlign)
        __ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control197(__ctrl.ContentCollection)
        Me.__BuildControl__control199(__ctrl.CaptionSettings)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol190 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control190(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)

        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl1 = Me.__BuildControl__control191()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control196()
        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControlcontrol189 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control189() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl.Caption = "المبلغ الكاش"
        __ctrl.Name = "cash_amount"
        __ctrl.ColSpanMd = 3
        __ctrl.CssClasses.GroupContent = "p-0 m-0"
        __ctrl.CssClasses.GroupHeader = "p-0 m-0"
        __ctrl.CssClasses.GroupContainer = "py-0 my-0 d-flex"
        __ctrl.HorizontalAlign = CType(2,DevExpress.Web.FormLayoutHorizontalAlign)
        Me.__BuildControl__control190(__ctrl.Items)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control205(ByVal __ctrl As DevExpress.Web.SpinEditClientSideEvents)

        __ctrl.GotFocus = "update_unchange"
        __ctrl.LostFocus = "function(s, e) {" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "update_gv_total();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "changed_=false;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "rest_flag=true;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               //    ASPxCallbackPanel1.PerformCallback(11);//update total and rest a" & _ 
            "mount" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  //          }" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}"
        __ctrl.KeyUp = "function OnKeyUp(s, e) {" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  // alert(e.htmlEvent.keyCode);" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    if (e.htmlEvent.keyCode != 13) return;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "if(ASPxGridView1.batchEditApi.HasChanges())" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "//ASPxGridView1.UpdateEdit();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hf_change.Set('cbVal', 1);" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "else" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hf_change.Set('cbVal', 0);" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "update_gv_total();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "rest_flag=true;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "//ASPxCallbackPanel1.PerformCall" & _ 
            "back(11);//update total and rest amount" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}"

    End Sub

    '''<summary>
    '''__BuildControlp_amount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlp_amount() As DevExpress.Web.Bootstrap.BootstrapSpinEdit

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEdit

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapSpinEdit

        Me.p_amount = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "p_amount"
        __ctrl.ClientInstanceName = "p_amount"
        __ctrl.NullText = "المبلغ المدفوع"
        Me.__BuildControl__control205(__ctrl.ClientSideEvents)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control204() As DevExpress.Web.ContentControl

        Dim __parser As System.Web.UI.IParserAccessor

        Dim __ctrl As DevExpress.Web.ContentControl

        __ctrl = New DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 15)))

        Dim p_amount1 As DevExpress.Web.Bootstrap.BootstrapSpinEdit

        p_amount1 = Me.__BuildControlp_amount()

        __parser.AddParsedSubObject(p_amount1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 14)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control203(ByVal __ctrl As DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As DevExpress.Web.ContentControl

        __ctrl1 = Me.__BuildControl__control204()
        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControlcontrol206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control206(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)

        __ctrl.HorizontalAlign = CType(0,DevExpress.Web.FormLayoutHorizontalAlign)

    End Sub

    '''<summary>
    '''__BuildControlcontrol202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control202() As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = "المبلغ المدفوع"
        __ctrl.ColSpanMd = 12
        __ctrl.FieldName = "paid_amount"
        __ctrl.HorizontalAlign = CType(0,DevExpress.Web.FormLayoutHorizontalAlign)
        __ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control203(__ctrl.ContentCollection)
        Me.__BuildControl__control206(__ctrl.CaptionSettings)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControllabel_rest control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControllabel_rest() As DevExpress.Web.ASPxLabel

        Dim __ctrl As DevExpress.Web.ASPxLabel

        __ctrl = New DevExpress.Web.ASPxLabel

        Me.label_rest = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "label_rest"
        __ctrl.ClientInstanceName = "label_rest"
        __ctrl.Font.Bold = true
        __ctrl.ForeColor = System.Drawing.Color.Green
        __ctrl.RightToLeft = DevExpress.Utils.DefaultBoolean.True

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBindinglabel_rest

        Return __ctrl

    End Function

    '''<summary>
    '''Binds label_rest to the remaining amount of the bound paid_amount.
    '''</summary>
    '''<param name="sender">Represents the object that raises the event.</param>
    '''<param name="e">Provides a set of properties for DevExpress.Web.ASPxLabel.DataBinding event data.</param>
    Public Sub __DataBindinglabel_rest(ByVal sender As Object, ByVal e As Global.System.EventArgs)

        Dim __ctrl As DevExpress.Web.ASPxLabel
        __ctrl = CType(sender, DevExpress.Web.ASPxLabel)

        Dim Container As DevExpress.Web.Bootstrap.BootstrapFormLayout
        Container = CType(__ctrl.BindingContainer, DevExpress.Web.Bootstrap.BootstrapFormLayout)

        __ctrl.Text = Global.System.Convert.ToString(If(((CType(Container,DevExpress.Web.ASPxFormLayout)).DataItem Is Nothing), "", Me.get_rest_amount(CType(System.Web.UI.DataBinder.Eval(CType((CType(Container,DevExpress.Web.ASPxFormLayout)).DataItem, System.Object), "paid_amount"), System.Object).ToString())), Global.System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''__BuildControlcontrol209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control209() As DevExpress.Web.ContentControl

        Dim __parser As System.Web.UI.IParserAccessor

        Dim __ctrl As DevExpress.Web.ContentControl

        __ctrl = New DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 15)))

        Dim label_rest1 As DevExpress.Web.ASPxLabel

        label_rest1 = Me.__BuildControllabel_rest()

        __parser.AddParsedSubObject(label_rest1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 14)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control208(ByVal __ctrl As DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As DevExpress.Web.ContentControl

        __ctrl1 = Me.__BuildControl__control209()
        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControlcontrol210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control210(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)

        __ctrl.HorizontalAlign = CType(0,DevExpress.Web.FormLayoutHorizontalAlign)

    End Sub

    '''<summary>
    '''__BuildControlcontrol207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control207() As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl.Caption = "المبلغ المدفوع"
        __ctrl.HorizontalAlign = CType(0,DevExpress.Web.FormLayoutHorizontalAlign)
        __ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control208(__ctrl.ContentCollection)
        Me.__BuildControl__control210(__ctrl.CaptionSettings)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control201(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)

        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl1 = Me.__BuildControl__control202()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control207()
        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControlcontrol200 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control200() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl.Caption = "المبلغ المدفوع"
        __ctrl.Name = "paid_amount"
        __ctrl.ColSpanMd = 3
        __ctrl.CssClasses.GroupContent = "p-0 m-0"
        __ctrl.CssClasses.GroupHeader = "p-0 m-0"
        __ctrl.CssClasses.GroupContainer = "py-0 my-0 d-flex"
        __ctrl.HorizontalAlign = CType(2,DevExpress.Web.FormLayoutHorizontalAlign)
        Me.__BuildControl__control201(__ctrl.Items)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol12 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control12(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)

        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl1 = Me.__BuildControl__control13()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control19()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control25()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control29()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control36()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control41()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control47()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control62()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control70()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control74()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control77()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control83()
        __ctrl.Add(__ctrl1)

        __ctrl1 = Me.__BuildControl__control86()
        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl2 = Me.__BuildControl__control159()
        __ctrl.Add(__ctrl2)

        __ctrl2 = Me.__BuildControl__control189()
        __ctrl.Add(__ctrl2)

        __ctrl2 = Me.__BuildControl__control200()
        __ctrl.Add(__ctrl2)

    End Sub

    '''<summary>
    '''__BuildControlcontrol11 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control11() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl.Caption = "فاتورة بيع"
        __ctrl.Name = "form_title"
        __ctrl.ColSpanMd = 12
        __ctrl.ColSpanSm = 12
        __ctrl.CssClasses.Group = "p-0 m-0"
        __ctrl.CssClasses.GroupContainer = "p-0 m-0"
        __ctrl.CssClasses.GroupContent = "p-0 m-0"
        __ctrl.HorizontalAlign = CType(2,DevExpress.Web.FormLayoutHorizontalAlign)
        __ctrl.Decoration = CType(0,DevExpress.Web.Bootstrap.BootstrapLayoutGroupDecoration)
        Me.__BuildControl__control12(__ctrl.Items)

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)

        Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapLayoutItem

        __ctrl1 = Me.__BuildControl__control8()
        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapLayoutGroup

        __ctrl2 = Me.__BuildControl__control11()
        __ctrl.Add(__ctrl2)

    End Sub

    '''<summary>
    '''__BuildControlcontrol211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control211(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionSettings)

        __ctrl.HorizontalAlign = CType(0,DevExpress.Web.FormLayoutHorizontalAlign)

    End Sub

    '''<summary>
    '''__BuildControlcontrol212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control212(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutGroupItemSettings)

        __ctrl.HorizontalAlign = CType(0,DevExpress.Web.FormLayoutHorizontalAlign)

    End Sub

    '''<summary>
    '''__BuildControlASPxFormLayout1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlASPxFormLayout1() As DevExpress.Web.Bootstrap.BootstrapFormLayout

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapFormLayout

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapFormLayout

        Me.ASPxFormLayout1 = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "ASPxFormLayout1"
        __ctrl.ShowItemCaptionColon = false
        __ctrl.ClientInstanceName = "ASPxFormLayout1"
        __ctrl.DataSourceID = "SqlDataSource1"
        __ctrl.LayoutType = CType(0,DevExpress.Web.Bootstrap.FormLayoutType)
        Me.__BuildControl__control6(__ctrl.CssClasses)
        Me.__BuildControl__control7(__ctrl.Items)
        Me.__BuildControl__control211(__ctrl.SettingsItemCaptions)
        Me.__BuildControl__control212(__ctrl.SettingsItems)

        RemoveHandler __ctrl.LayoutItemDataBound, AddressOf Me.ASPxFormLayout1_LayoutItemDataBound
        AddHandler __ctrl.LayoutItemDataBound, AddressOf Me.ASPxFormLayout1_LayoutItemDataBound

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControladd_cash_account control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControladd_cash_account() As Global.ASP.usercontrols_add_cash_account_ascx

        Dim __ctrl As Global.ASP.usercontrols_add_cash_account_ascx

        __ctrl = New Global.ASP.usercontrols_add_cash_account_ascx

        Me.add_cash_account = __ctrl

        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "add_cash_account"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControladd_account control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControladd_account() As Global.ASP.usercontrols_add_account_ascx

        Dim __ctrl As Global.ASP.usercontrols_add_account_ascx

        __ctrl = New Global.ASP.usercontrols_add_account_ascx

        Me.add_account = __ctrl

        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "add_account"

        RemoveHandler __ctrl.AccountAdded, AddressOf Me.UserControlChild1_AccountAdded
        AddHandler __ctrl.AccountAdded, AddressOf Me.UserControlChild1_AccountAdded

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControladd_item control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControladd_item() As Global.ASP.usercontrols_add_item_ascx

        Dim __ctrl As Global.ASP.usercontrols_add_item_ascx

        __ctrl = New Global.ASP.usercontrols_add_item_ascx

        Me.add_item = __ctrl

        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "add_item"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControladd_curr_price control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControladd_curr_price() As Global.ASP.usercontrols_add_curr_price_ascx

        Dim __ctrl As Global.ASP.usercontrols_add_curr_price_ascx

        __ctrl = New Global.ASP.usercontrols_add_curr_price_ascx

        Me.add_curr_price = __ctrl

        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "add_curr_price"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControladd_curr_price_bill control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControladd_curr_price_bill() As Global.ASP.usercontrols_add_curr_price_bill_ascx

        Dim __ctrl As Global.ASP.usercontrols_add_curr_price_bill_ascx

        __ctrl = New Global.ASP.usercontrols_add_curr_price_bill_ascx

        Me.add_curr_price_bill = __ctrl

        __ctrl.InitializeAsUserControl(Me.Page)
        __ctrl.ID = "add_curr_price_bill"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control5() As DevExpress.Web.ContentControl

        Dim __parser As System.Web.UI.IParserAccessor

        Dim __ctrl As DevExpress.Web.ContentControl

        __ctrl = New DevExpress.Web.ContentControl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __parser = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6)))

        Dim h_comp_id1 As DevExpress.Web.Bootstrap.BootstrapTextBox

        h_comp_id1 = Me.__BuildControlh_comp_id()

        __parser.AddParsedSubObject(h_comp_id1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6) & "<div class=""row fixed-top m-0 p-0 card"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 7) & "<div class=""col-12"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 8)))

        Dim header_bill1 As Global.ASP.usercontrols_header_bill_ascx

        header_bill1 = Me.__BuildControlheader_bill()

        __parser.AddParsedSubObject(header_bill1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 7) & "</div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6) & "</div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6)))

        Dim ASPxFormLayout11 As DevExpress.Web.Bootstrap.BootstrapFormLayout

        ASPxFormLayout11 = Me.__BuildControlASPxFormLayout1()

        __parser.AddParsedSubObject(ASPxFormLayout11)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6)))

        Dim add_cash_account1 As Global.ASP.usercontrols_add_cash_account_ascx

        add_cash_account1 = Me.__BuildControladd_cash_account()

        __parser.AddParsedSubObject(add_cash_account1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6)))

        Dim add_account1 As Global.ASP.usercontrols_add_account_ascx

        add_account1 = Me.__BuildControladd_account()

        __parser.AddParsedSubObject(add_account1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6)))

        Dim add_item1 As Global.ASP.usercontrols_add_item_ascx

        add_item1 = Me.__BuildControladd_item()

        __parser.AddParsedSubObject(add_item1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6)))

        Dim add_curr_price1 As Global.ASP.usercontrols_add_curr_price_ascx

        add_curr_price1 = Me.__BuildControladd_curr_price()

        __parser.AddParsedSubObject(add_curr_price1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 6)))

        Dim add_curr_price_bill1 As Global.ASP.usercontrols_add_curr_price_bill_ascx

        add_curr_price_bill1 = Me.__BuildControladd_curr_price_bill()

        __parser.AddParsedSubObject(add_curr_price_bill1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 5)))

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlcontrol4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.ContentControlCollection)

        Dim __ctrl1 As DevExpress.Web.ContentControl

        __ctrl1 = Me.__BuildControl__control5()
        __ctrl.Add(__ctrl1)

    End Sub

    '''<summary>
    '''__BuildControlASPxCallbackPanel1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlASPxCallbackPanel1() As DevExpress.Web.Bootstrap.BootstrapCallbackPanel

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanel

        __ctrl = New DevExpress.Web.Bootstrap.BootstrapCallbackPanel

        Me.ASPxCallbackPanel1 = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "ASPxCallbackPanel1"
        __ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        Me.__BuildControl__control3(__ctrl.ClientSideEvents)
        Me.__BuildControl__control4(__ctrl.ContentCollection)

        RemoveHandler __ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
        AddHandler __ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlhf control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhf() As DevExpress.Web.ASPxHiddenField

        Dim __ctrl As DevExpress.Web.ASPxHiddenField

        __ctrl = New DevExpress.Web.ASPxHiddenField

        Me.hf = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "hf"
        __ctrl.ClientInstanceName = "hf"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlhf_tr_id control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhf_tr_id() As DevExpress.Web.ASPxHiddenField

        Dim __ctrl As DevExpress.Web.ASPxHiddenField

        __ctrl = New DevExpress.Web.ASPxHiddenField

        Me.hf_tr_id = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "hf_tr_id"
        __ctrl.ClientInstanceName = "hf_tr_id"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlhf_b_tr_id control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhf_b_tr_id() As DevExpress.Web.ASPxHiddenField

        Dim __ctrl As DevExpress.Web.ASPxHiddenField

        __ctrl = New DevExpress.Web.ASPxHiddenField

        Me.hf_b_tr_id = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "hf_b_tr_id"
        __ctrl.ClientInstanceName = "hf_b_tr_id"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlhf_opt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhf_opt() As DevExpress.Web.ASPxHiddenField

        Dim __ctrl As DevExpress.Web.ASPxHiddenField

        __ctrl = New DevExpress.Web.ASPxHiddenField

        Me.hf_opt = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "hf_opt"
        __ctrl.ClientInstanceName = "hf_opt"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlhf_change control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhf_change() As DevExpress.Web.ASPxHiddenField

        Dim __ctrl As DevExpress.Web.ASPxHiddenField

        __ctrl = New DevExpress.Web.ASPxHiddenField

        Me.hf_change = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "hf_change"
        __ctrl.ClientInstanceName = "hf_change"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlhf_tr_type control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhf_tr_type() As DevExpress.Web.ASPxHiddenField

        Dim __ctrl As DevExpress.Web.ASPxHiddenField

        __ctrl = New DevExpress.Web.ASPxHiddenField

        Me.hf_tr_type = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "hf_tr_type"
        __ctrl.ClientInstanceName = "hf_tr_type"

        Return __ctrl

    End Function

    '''<summary>
    '''__BuildControlhf_end_date control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlhf_end_date() As DevExpress.Web.ASPxHiddenField

        Dim __ctrl As DevExpress.Web.ASPxHiddenField

        __ctrl = New DevExpress.Web.ASPxHiddenField

        Me.hf_end_date = __ctrl

        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ApplyStyleSheetThemeInternal()
        __ctrl.ID = "hf_end_date"
        __ctrl.ClientInstanceName = "hf_end_date"

        Return __ctrl

    End Function

End Class
End Namespace
