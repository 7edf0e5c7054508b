Option Strict On
Option Explicit On


Imports DortenorWA.userControls
Namespace Global.ASP
Partial Public Class usercontrols_bill_edit_ascx
    Inherits Global.userControls_bill_edit

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control78(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim c As DevExpress.Web.ContentControl = __BuildControl__control79()
        __ctrl.Add(c)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control77() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim c As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        c.Caption = ""
        c.FieldName = "cc_cus_id"
        c.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        c.ColSpanMd = 3
        c.CaptionSettings.Position = CType(2, DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionPosition)
        c.CaptionSettings.HorizontalAlign = CType(1, DevExpress.Web.FormLayoutHorizontalAlign)
        __BuildControl__control78(c.ContentCollection)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControltr_id() As DevExpress.Web.Bootstrap.BootstrapTextBox
        Dim c As New DevExpress.Web.Bootstrap.BootstrapTextBox()
        tr_id = c
        c.ApplyStyleSheetSkin(Me.Page)
        c.ApplyStyleSheetThemeInternal()
        c.ID = "tr_id"
        c.ClientVisible = False
        c.ClientInstanceName = "tr_id"
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control85() As DevExpress.Web.ContentControl
        Dim c As New DevExpress.Web.ContentControl()
        c.ApplyStyleSheetSkin(Me.Page)
        Dim d As System.Web.UI.IParserAccessor = c
        d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(13, vbTab)))
        Dim e As DevExpress.Web.Bootstrap.BootstrapTextBox = __BuildControltr_id()
        d.AddParsedSubObject(e)
        d.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(12, vbTab)))
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control84(ByVal __ctrl As DevExpress.Web.ContentControlCollection)
        Dim c As DevExpress.Web.ContentControl = __BuildControl__control85()
        __ctrl.Add(c)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control83() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim c As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        c.Caption = ""
        c.FieldName = "p_id"
        c.ColSpanMd = 4
        __BuildControl__control84(c.ContentCollection)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlh_item_id() As DevExpress.Web.ASPxHiddenField
        Dim c As New DevExpress.Web.ASPxHiddenField()
        h_item_id = c
        c.ApplyStyleSheetSkin(Me.Page)
        c.ApplyStyleSheetThemeInternal()
        c.ID = "h_item_id"
        c.ClientInstanceName = "h_item_id"
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlASPxHint1() As DevExpress.Web.ASPxHint
        Dim c As New DevExpress.Web.ASPxHint()
        ASPxHint1 = c
        c.ApplyStyleSheetSkin(Me.Page)
        c.ApplyStyleSheetThemeInternal()
        c.ID = "ASPxHint1"
        c.ClientInstanceName = "ASPxHint1"
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control89(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
        __ctrl.Init = "OnInit"
        __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
        __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
        __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
        __ctrl.FocusedCellChanging = "FocusedCellChanging"
        __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
        __ctrl.FocusedRowChanged = "onFocusedRowChanged"
        __ctrl.RowClick = "onRowClick"
        __ctrl.BeginCallback = "function(s, e) {" & vbCrLf &
            StrDup(15, vbTab) & "//alert('start:'+isNewClicked);" & vbCrLf &
            StrDup(15, vbTab) & "//isNewClicked-true;" & vbCrLf &
            StrDup(15, vbTab) & "}"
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

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control90(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewEditingSettings)
        __ctrl.Mode = DevExpress.Web.GridViewEditingMode.Batch
        __ctrl.NewItemRowPosition = DevExpress.Web.GridViewNewItemRowPosition.Bottom
        __ctrl.BatchEditSettings.ShowConfirmOnLosingChanges = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control91(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSettings)
        __ctrl.ShowFooter = True
        __ctrl.ShowStatusBar = DevExpress.Web.GridViewStatusBarMode.Visible
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control92(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewPagerSettings)
        __ctrl.Mode = DevExpress.Web.GridViewPagerMode.ShowPager
        __ctrl.PageSize = 5
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control93(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)
        __ctrl.ConfirmDelete = True
        __ctrl.AllowFocusedRow = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control94(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewDataSecuritySettings)
        __ctrl.AllowInsert = True
        __ctrl.AllowDelete = True
        __ctrl.AllowEdit = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control99(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s,e) { new_row(); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control98() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim c As New DevExpress.Web.Bootstrap.BootstrapButton()
        c.TemplateControl = Me
        c.ApplyStyleSheetSkin(Me.Page)
        c.ApplyStyleSheetThemeInternal()
        c.ID = "btnAdd"
        c.Text = ""
        c.ClientInstanceName = "btnAdd"
        c.AutoPostBack = False
        c.CssClasses.Icon = "fa fa-plus"
        c.SettingsBootstrap.RenderOption = CType(8, DevExpress.Web.Bootstrap.BootstrapRenderOption)
        __BuildControl__control99(c.ClientSideEvents)
        RemoveHandler c.Load, AddressOf MyBase.btnAdd_Load
        AddHandler c.Load, AddressOf MyBase.btnAdd_Load
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control97(ByVal __ctrl As System.Web.UI.Control)
        Dim c As System.Web.UI.IParserAccessor = __ctrl
        c.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
        Dim d As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control98()
        c.AddParsedSubObject(d)
        c.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & StrDup(16, vbTab)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControlitem_help() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton()
        item_help = c
        c.ID = "item_help"
        c.Text = " "
        c.IconCssClass = "fa fa-question"
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control100(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButtonCollection)
        Dim c As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton = __BuildControlitem_help()
        Dim e As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButtonCollection = __ctrl
        Dim d(0) As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumnCustomButton
        d(0) = c
        e.Add(d)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control96() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        c.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control97))
        c.VisibleIndex = 0
        c.ShowNewButtonInHeader = False
        c.Width = New System.Web.UI.WebControls.Unit(20.0R, System.Web.UI.WebControls.UnitType.Pixel)
        c.CssClasses.Cell = "myClass"
        __BuildControl__control100(c.CustomButtons)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control102(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control101() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        c.FieldName = "id"
        c.ReadOnly = True
        c.VisibleIndex = 1
        c.Visible = False
        __BuildControl__control102(c.SettingsEditForm)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control105(ByVal __ctrl As DevExpress.Web.TextBoxClientSideEvents)
        __ctrl.LostFocus = "OnLostFocus"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control104(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "remark"
        __BuildControl__control105(__ctrl.ClientSideEvents)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control103() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        c.Caption = "ملاحظات"
        c.FieldName = "remark"
        c.VisibleIndex = 8
        __BuildControl__control104(c.PropertiesTextEdit)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control109(ByVal __ctrl As DevExpress.Web.ButtonClientSideEvents)
        __ctrl.Click = "function(s,e) { " & vbCrLf &
            "                                                    " & vbCrLf &
            StrDup(16, vbTab) & "refresh_gv();" & vbCrLf &
            "                                                    " & vbCrLf &
            "                                                    }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control108() As DevExpress.Web.Bootstrap.BootstrapButton
        Dim c As New DevExpress.Web.Bootstrap.BootstrapButton()
        c.TemplateControl = Me
        c.ApplyStyleSheetSkin(Me.Page)
        c.ApplyStyleSheetThemeInternal()
        c.ID = "btnRefresh"
        c.Text = ""
        c.ClientInstanceName = "btnRefresh"
        c.AutoPostBack = False
        c.CssClasses.Icon = "fa fa-refresh"
        c.SettingsBootstrap.RenderOption = CType(8, DevExpress.Web.Bootstrap.BootstrapRenderOption)
        __BuildControl__control109(c.ClientSideEvents)
        RemoveHandler c.Load, AddressOf MyBase.btnRefresh_Load
        AddHandler c.Load, AddressOf MyBase.btnRefresh_Load
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control107(ByVal __ctrl As System.Web.UI.Control)
        Dim c As System.Web.UI.IParserAccessor = __ctrl
        c.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(17, vbTab)))
        Dim d As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControl__control108()
        c.AddParsedSubObject(d)
        c.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & StrDup(16, vbTab)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control111(ByVal __ctrl As DevExpress.Web.TextBoxClientSideEvents)
        __ctrl.LostFocus = "OnLost"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control110(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "barcode"
        __BuildControl__control111(__ctrl.ClientSideEvents)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control106() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        c.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control107))
        c.Caption = "الباركود"
        c.VisibleIndex = 1
        c.FieldName = "barcode"
        __BuildControl__control110(c.PropertiesTextEdit)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control115() As System.Web.UI.DataBoundLiteralControl
        Dim c As New System.Web.UI.DataBoundLiteralControl(2, 1)
        c.TemplateControl = Me
        c.SetStaticString(0, vbCrLf & StrDup(18, vbTab) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf &
            StrDup(19, vbTab) & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
            StrDup(20, vbTab) & "<h6 class=""m-0"">")
        c.SetStaticString(1, " </h6>" & vbCrLf &
            StrDup(19, vbTab) & "</div>" & vbCrLf &
            StrDup(18, vbTab) & "</div>" & vbCrLf &
            StrDup(17, vbTab))
        AddHandler c.DataBinding, AddressOf __DataBind__control115
        Return c
    End Function

    Public Sub __DataBind__control115(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As DevExpress.Web.ListEditItemTemplateContainer = CType(c.BindingContainer, DevExpress.Web.ListEditItemTemplateContainer)
        c.SetDataBoundString(0, HttpUtility.HtmlEncode(System.Convert.ToString(MyBase.Eval("name"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control114(ByVal __ctrl As System.Web.UI.Control)
        Dim c As System.Web.UI.DataBoundLiteralControl = __BuildControl__control115()
        Dim d As System.Web.UI.IParserAccessor = __ctrl
        d.AddParsedSubObject(c)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control116(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control117(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "item_choose"
        __ctrl.TextChanged = "function(s, e) {" & vbCrLf &
            "        //alert('TextChanged:'+s.GetSelectedIndex());" & vbCrLf &
            "        if(s.GetSelectedIndex()==0) {" & vbCrLf &
            "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
            "        }" & vbCrLf &
            "                     }"
        __ctrl.KeyUp = "function(s, e) {" & vbCrLf &
            "        if (e.htmlEvent.keyCode != 13) return;" & vbCrLf &
            "        if (s.GetValue()==null) return;" & vbCrLf &
            "        //alert('up:'+e.htmlEvent.keyCode+':'+s.GetSelectedIndex());" & vbCrLf &
            "         if(s.GetSelectedIndex()==0) {" & vbCrLf &
            "       // alert('first_up');" & vbCrLf &
            "          CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
            "        " & vbCrLf &
            "        }" & vbCrLf &
            "        " & vbCrLf &
            "        OnLostFocus_item2();" & vbCrLf &
            "        " & vbCrLf &
            "        return;" & vbCrLf &
            "                            }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control113(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control114))
        __ctrl.DropDownStyle = DevExpress.Web.DropDownStyle.DropDownList
        __ctrl.TextField = "name"
        __ctrl.ValueField = "item_id"
        __ctrl.ClientInstanceName = "item_id"
        __ctrl.IncrementalFilteringDelay = 0
        __ctrl.CallbackPageSize = 20
        __ctrl.EnableCallbackMode = True
        __BuildControl__control116(__ctrl.ValidationSettings)
        __BuildControl__control117(__ctrl.ClientSideEvents)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control118(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewDataColumnSettings)
        __ctrl.FilterMode = DevExpress.Web.ColumnFilterMode.DisplayText
        __ctrl.AutoFilterCondition = DevExpress.Web.AutoFilterCondition.Contains
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control112() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        c.FieldName = "item_id"
        c.Caption = "إسم الصنف"
        c.VisibleIndex = 2
        __BuildControl__control113(c.PropertiesComboBox)
        __BuildControl__control118(c.Settings)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control119() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
        c.ShowDeleteButton = True
        c.Width = New System.Web.UI.WebControls.Unit(30.0R, System.Web.UI.WebControls.UnitType.Pixel)
        c.CssClasses.Cell = "myClass"
        c.ButtonRenderMode = CType(2, DevExpress.Web.GridCommandButtonRenderMode)
        c.VisibleIndex = 9
        c.Name = "command"
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control122(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                    //alert(br_name.GetValue());" & vbCrLf &
            "                    unit_focus=true; update_qty_price();" & vbCrLf &
            "                     }"
        __ctrl.SelectedIndexChanged = "function(s,e){" & vbCrLf &
            StrDup(17, vbTab) & "unit_focus=true; update_qty_price();" & vbCrLf &
            StrDup(17, vbTab) & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control123(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control121(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
        __ctrl.TextField = "name"
        __ctrl.ValueField = "unit_id"
        __ctrl.ClientInstanceName = "unit_id"
        __BuildControl__control122(__ctrl.ClientSideEvents)
        __BuildControl__control123(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control120() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        c.Caption = "الوحدة"
        c.VisibleIndex = 3
        c.FieldName = "unit_id"
        __BuildControl__control121(c.PropertiesComboBox)
        Return c
    End Function

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control126(ByVal __ctrl As DevExpress.Web.SpinEditClientSideEvents)
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                      update_total();" & vbCrLf &
            "                     }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control127(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Sub __BuildControl__control125(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
        __ctrl.ClientInstanceName = "item_price"
        __BuildControl__control126(__ctrl.ClientSideEvents)
        __BuildControl__control127(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode>
    Private Function __BuildControl__control124() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        Dim c As New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
        c.Caption = "سعر الوحدة"
        c.VisibleIndex = 5
        c.FieldName = "item_price"
        __BuildControl__control125(c.PropertiesSpinEdit)
        Return c
    End Function

End Class
End Namespace
