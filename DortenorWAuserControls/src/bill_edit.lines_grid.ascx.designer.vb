Imports DortenorWA.userControls
Namespace Global.ASP
Partial Public Class usercontrols_bill_edit_ascx
    Inherits Global.userControls_bill_edit

    '''<summary>
    '''__BuildControl__control129 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control129(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
	__ctrl.TextField = "name"
	__ctrl.ValueField = "tax_id"
	__ctrl.EnableCallbackMode = true
	__ctrl.ClientInstanceName = "tax_id"
End Sub

    '''<summary>
    '''__BuildControl__control128 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control128() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        __ctrl.Caption = "الضريبة"
	__ctrl.VisibleIndex = 6
	__ctrl.FieldName = "tax_id"
        __BuildControl__control129(__ctrl.PropertiesComboBox)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control131 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control131(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapDateEditProperties)
	__ctrl.ClientInstanceName = "e_date"
	__ctrl.DisplayFormatString = "yyyy-MM-dd"
    	__ctrl.EditFormat = Global.DevExpress.Web.EditFormat.Date
	__ctrl.EditFormatString = "yyyy-MM-dd"
End Sub

    '''<summary>
    '''__BuildControl__control130 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control130() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn()
        __ctrl.Caption = "تاريخ الإنتهاء"
	__ctrl.FieldName = "e_date"
	__ctrl.VisibleIndex = 4
	__ctrl.PropertiesDateEdit.EditFormatString = "yyyy-MM-dd"
	__ctrl.Visible = false
        __BuildControl__control131(__ctrl.PropertiesDateEdit)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control134 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control134(ByVal __ctrl As Global.DevExpress.Web.ComboBoxClientSideEvents)
	__ctrl.LostFocus = "function(s, e) {" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    //alert(br_name.GetValue());" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    end_date_" &
        "focus=true; update_qty_price();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                     }"
End Sub

    '''<summary>
    '''__BuildControl__control133 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control133(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
	__ctrl.DataSourceID = "SqlDataSource_end_date"
	__ctrl.TextField = "item_date"
	__ctrl.ValueField = "item_date"
	__ctrl.ClientInstanceName = "item_date"
        __BuildControl__control134(__ctrl.ClientSideEvents)
End Sub

    '''<summary>
    '''__BuildControl__control132 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control132() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
        __ctrl.Caption = "تاريخ الإنتهاء"
	__ctrl.Visible = false
	__ctrl.VisibleIndex = 4
	__ctrl.FieldName = "item_date"
        __BuildControl__control133(__ctrl.PropertiesComboBox)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control137 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control137(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapSpinButtons)
	__ctrl.ShowIncrementButtons = false
	__ctrl.ClientVisible = false
End Sub

    '''<summary>
    '''__BuildControl__control139 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control139() As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapEditButton()
        __ctrl.ToolTip = "المتوفرة"
	__ctrl.Text = ""
	__ctrl.ButtonCssClass = "d-flex flex-row"
	__ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Warning
	__ctrl.IconCssClass = "fa fa-info p-0 m-0"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control138 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control138(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditButtonCollection)
		Dim editButton1 As Global.DevExpress.Web.Bootstrap.BootstrapEditButton
		editButton1 = Me.__BuildControl__control139()
		__ctrl.Add(editButton1)
End Sub

    '''<summary>
    '''__BuildControl__control140 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control140(ByVal __ctrl As Global.DevExpress.Web.SpinEditClientSideEvents)
	__ctrl.LostFocus = "function(s, e) {" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      update_total();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                     }"
	__ctrl.ButtonClick = "function(s, e) {" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                    get_qty_price();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                     }"
End Sub

    '''<summary>
    '''__BuildControl__control141 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control141(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
	__ctrl.RequiredField.IsRequired = true
End Sub

    '''<summary>
    '''__BuildControl__control136 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control136(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
	__ctrl.DisplayFormatString = "g"
	__ctrl.ClientInstanceName = "qty"
	__ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __BuildControl__control137(__ctrl.SpinButtons)
		Me.__BuildControl__control138(__ctrl.Buttons)
        __BuildControl__control140(__ctrl.ClientSideEvents)
        __BuildControl__control141(__ctrl.ValidationSettings)
End Sub

    '''<summary>
    '''__BuildControl__control135 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control135() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
        __ctrl.Caption = "الكمية"
	__ctrl.FieldName = "qty"
	__ctrl.VisibleIndex = 4
        __BuildControl__control136(__ctrl.PropertiesSpinEdit)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control143 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control143(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
	__ctrl.DisplayFormatString = "d"
End Sub

    '''<summary>
    '''__BuildControl__control142 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control142() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.Caption = "t_amount"
	__ctrl.FieldName = "t_val"
	__ctrl.Visible = false
	__ctrl.VisibleIndex = 12
        __BuildControl__control143(__ctrl.PropertiesTextEdit)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control145 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control145(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
	__ctrl.DisplayFormatString = "d"
End Sub

    '''<summary>
    '''__BuildControl__control144 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control144() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
        __ctrl.Caption = "d_amount"
	__ctrl.FieldName = "d_val"
	__ctrl.Visible = false
	__ctrl.VisibleIndex = 11
        __BuildControl__control145(__ctrl.PropertiesTextEdit)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control148 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control148() As Global.DevExpress.Web.ASPxLabel
        Dim __ctrl As Global.DevExpress.Web.ASPxLabel
        __ctrl = New Global.DevExpress.Web.ASPxLabel()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        CType(__ctrl,Global.DevExpress.Web.ASPxWebControl).ApplyStyleSheetThemeInternal()
        __ctrl.ID = "labelSum"
        CType(__ctrl,Global.DevExpress.Web.ASPxEditBase).ClientInstanceName = "labelSum"
        __ctrl.CssClass = "text-right fw-bold"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control148
        Return __ctrl
    End Function

    Public Sub __DataBinding__control148(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim __ctrl As Global.DevExpress.Web.ASPxLabel
        __ctrl = CType(sender,Global.DevExpress.Web.ASPxLabel)
        Dim Container As Global.DevExpress.Web.GridViewFooterCellTemplateContainer
        Container = CType(CType(__ctrl,Global.DevExpress.Web.ASPxWebControl).BindingContainer,Global.DevExpress.Web.GridViewFooterCellTemplateContainer)
        __ctrl.Text = Global.System.Convert.ToString(MyBase.GetTotalSummaryValue(), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control147 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control147(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,Global.System.Web.UI.IParserAccessor)
		Dim literal2 As Global.System.Web.UI.LiteralControl
		literal2 = New Global.System.Web.UI.LiteralControl()
		literal2.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 17) & "<div class=""text-right"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 18)
		__parser.AddParsedSubObject(literal2)
		Dim control3 As Global.DevExpress.Web.ASPxLabel
		control3 = Me.__BuildControl__control148()
		__parser.AddParsedSubObject(control3)
		Dim literal4 As Global.System.Web.UI.LiteralControl
		literal4 = New Global.System.Web.UI.LiteralControl()
		literal4.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 17) & "</div>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 16)
		__parser.AddParsedSubObject(literal4)
End Sub

    '''<summary>
    '''__BuildControl__control150 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control150(ByVal __ctrl As Global.DevExpress.Web.SpinEditClientSideEvents)
	__ctrl.LostFocus = "function(s, e) {" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      update_total();" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                     }"
End Sub

    '''<summary>
    '''__BuildControl__control149 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control149(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
	__ctrl.ClientInstanceName = "item_total"
	__ctrl.DisplayFormatString = "g"
        __BuildControl__control150(__ctrl.ClientSideEvents)
End Sub

    '''<summary>
    '''__BuildControl__control146 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control146() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
		__ctrl.FooterTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control147)
        __ctrl.Caption = "المجموع"
	__ctrl.FieldName = "item_total"
	__ctrl.VisibleIndex = 7
        __BuildControl__control149(__ctrl.PropertiesSpinEdit)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control153 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control153(ByVal __ctrl As Global.DevExpress.Web.CheckEditClientSideEvents)
	__ctrl.CheckedChanged = "OnLostFocus"
End Sub

    '''<summary>
    '''__BuildControl__control152 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control152(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapCheckBoxProperties)
	__ctrl.ClientInstanceName = "remark"
        __BuildControl__control153(__ctrl.ClientSideEvents)
End Sub

    '''<summary>
    '''__BuildControl__control151 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control151() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
        __ctrl.Caption = "حدد"
	__ctrl.FieldName = "selected"
	__ctrl.Visible = false
	__ctrl.VisibleIndex = 13
        __BuildControl__control152(__ctrl.PropertiesCheckEdit)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control95 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control95(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
		Dim gridViewCommandColumn1 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
		gridViewCommandColumn1 = Me.__BuildControl__control96()
		__ctrl.Add(gridViewCommandColumn1)
		Dim gridViewDataTextColumn2 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
		gridViewDataTextColumn2 = Me.__BuildControl__control101()
		__ctrl.Add(gridViewDataTextColumn2)
		Dim gridViewDataTextColumn3 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
		gridViewDataTextColumn3 = Me.__BuildControl__control103()
		__ctrl.Add(gridViewDataTextColumn3)
		Dim gridViewDataTextColumn4 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
		gridViewDataTextColumn4 = Me.__BuildControl__control106()
		__ctrl.Add(gridViewDataTextColumn4)
		Dim gridViewDataComboBoxColumn5 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
		gridViewDataComboBoxColumn5 = Me.__BuildControl__control112()
		__ctrl.Add(gridViewDataComboBoxColumn5)
		Dim gridViewCommandColumn6 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
		gridViewCommandColumn6 = Me.__BuildControl__control119()
		__ctrl.Add(gridViewCommandColumn6)
		Dim gridViewDataComboBoxColumn7 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
		gridViewDataComboBoxColumn7 = Me.__BuildControl__control120()
		__ctrl.Add(gridViewDataComboBoxColumn7)
		Dim gridViewDataSpinEditColumn8 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
		gridViewDataSpinEditColumn8 = Me.__BuildControl__control124()
		__ctrl.Add(gridViewDataSpinEditColumn8)
		Dim gridViewDataComboBoxColumn9 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
		gridViewDataComboBoxColumn9 = Me.__BuildControl__control128()
		__ctrl.Add(gridViewDataComboBoxColumn9)
		Dim gridViewDataDateColumn10 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewDateColumn
		gridViewDataDateColumn10 = Me.__BuildControl__control130()
		__ctrl.Add(gridViewDataDateColumn10)
		Dim gridViewDataComboBoxColumn11 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
		gridViewDataComboBoxColumn11 = Me.__BuildControl__control132()
		__ctrl.Add(gridViewDataComboBoxColumn11)
		Dim gridViewDataSpinEditColumn12 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
		gridViewDataSpinEditColumn12 = Me.__BuildControl__control135()
		__ctrl.Add(gridViewDataSpinEditColumn12)
		Dim gridViewDataTextColumn13 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
		gridViewDataTextColumn13 = Me.__BuildControl__control142()
		__ctrl.Add(gridViewDataTextColumn13)
		Dim gridViewDataTextColumn14 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
		gridViewDataTextColumn14 = Me.__BuildControl__control144()
		__ctrl.Add(gridViewDataTextColumn14)
		Dim gridViewDataSpinEditColumn15 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
		gridViewDataSpinEditColumn15 = Me.__BuildControl__control146()
		__ctrl.Add(gridViewDataSpinEditColumn15)
		Dim gridViewDataCheckColumn16 As Global.DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
		gridViewDataCheckColumn16 = Me.__BuildControl__control151()
		__ctrl.Add(gridViewDataCheckColumn16)
End Sub

    '''<summary>
    '''__BuildControl__control155 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control155() As Global.DevExpress.Web.ASPxSummaryItem
        Dim __ctrl As Global.DevExpress.Web.ASPxSummaryItem
        __ctrl = New Global.DevExpress.Web.ASPxSummaryItem()
        __ctrl.FieldName = "item_total"
        __ctrl.SummaryType = Global.DevExpress.Data.SummaryItemType.Sum
        __ctrl.Tag = "C1_Sum"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control156 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control156() As Global.DevExpress.Web.ASPxSummaryItem
        Dim __ctrl As Global.DevExpress.Web.ASPxSummaryItem
        __ctrl = New Global.DevExpress.Web.ASPxSummaryItem()
        __ctrl.FieldName = "t_val"
        __ctrl.SummaryType = Global.DevExpress.Data.SummaryItemType.Sum
        __ctrl.Tag = "C2_Sum"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control157 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control157() As Global.DevExpress.Web.ASPxSummaryItem
        Dim __ctrl As Global.DevExpress.Web.ASPxSummaryItem
        __ctrl = New Global.DevExpress.Web.ASPxSummaryItem()
        __ctrl.FieldName = "d_val"
        __ctrl.SummaryType = Global.DevExpress.Data.SummaryItemType.Sum
        __ctrl.Tag = "C3_Sum"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control158 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control158() As Global.DevExpress.Web.ASPxSummaryItem
        Dim __ctrl As Global.DevExpress.Web.ASPxSummaryItem
        __ctrl = New Global.DevExpress.Web.ASPxSummaryItem()
        __ctrl.FieldName = "u_cost2"
        __ctrl.SummaryType = Global.DevExpress.Data.SummaryItemType.Sum
        __ctrl.Tag = "C4_Sum"
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control154 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control154(ByVal __ctrl As Global.DevExpress.Web.ASPxSummaryItemCollection)
		Dim aSPxSummaryItem1 As Global.DevExpress.Web.ASPxSummaryItem
		aSPxSummaryItem1 = Me.__BuildControl__control155()
		__ctrl.Add(aSPxSummaryItem1)
		Dim aSPxSummaryItem2 As Global.DevExpress.Web.ASPxSummaryItem
		aSPxSummaryItem2 = Me.__BuildControl__control156()
		__ctrl.Add(aSPxSummaryItem2)
		Dim aSPxSummaryItem3 As Global.DevExpress.Web.ASPxSummaryItem
		aSPxSummaryItem3 = Me.__BuildControl__control157()
		__ctrl.Add(aSPxSummaryItem3)
		Dim aSPxSummaryItem4 As Global.DevExpress.Web.ASPxSummaryItem
		aSPxSummaryItem4 = Me.__BuildControl__control158()
		__ctrl.Add(aSPxSummaryItem4)
End Sub

    '''<summary>
    '''__BuildControlASPxGridView1 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlASPxGridView1() As Global.DevExpress.Web.Bootstrap.BootstrapGridView
		Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridView
		__ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapGridView()
		Me.ASPxGridView1 = __ctrl
		__ctrl.ApplyStyleSheetSkin(Me.Page)
		CType(__ctrl, Global.DevExpress.Web.ASPxWebControl).ApplyStyleSheetThemeInternal()
		__ctrl.ID = "ASPxGridView1"
		CType(__ctrl, Global.DevExpress.Web.ASPxGridView).AutoGenerateColumns = false
		CType(__ctrl, Global.DevExpress.Web.ASPxGridBase).ClientInstanceName = "ASPxGridView1"
		__ctrl.SettingsText.Title = "أصناف الفاتورة"
		CType(__ctrl, Global.DevExpress.Web.ASPxGridView).EnableRowsCache = false
		__ctrl.Settings.ShowTitlePanel = true
		__ctrl.CssClasses.PanelBodyTop = "p-0 m-0"
		CType(__ctrl, Global.DevExpress.Web.ASPxDataWebControlBase).DataSourceID = "SqlDataSource_gv"
		CType(__ctrl, Global.DevExpress.Web.ASPxGridBase).KeyFieldName = "id"
		Me.__BuildControl__control89(__ctrl.ClientSideEvents)
		Me.__BuildControl__control90(__ctrl.SettingsEditing)
		Me.__BuildControl__control91(__ctrl.Settings)
		Me.__BuildControl__control92(__ctrl.SettingsPager)
		Me.__BuildControl__control93(__ctrl.SettingsBehavior)
		Me.__BuildControl__control94(__ctrl.SettingsDataSecurity)
		Me.__BuildControl__control95(__ctrl.Columns)
		Me.__BuildControl__control154(CType(__ctrl, Global.DevExpress.Web.ASPxGridView).TotalSummary)
		RemoveHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).RowDeleted, AddressOf Me.ASPxGridView1_RowDeleted
		AddHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).RowDeleted, AddressOf Me.ASPxGridView1_RowDeleted
		RemoveHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).RowDeleting, AddressOf Me.ASPxGridView1_RowDeleting
		AddHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).RowDeleting, AddressOf Me.ASPxGridView1_RowDeleting
		RemoveHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridBase).BatchUpdate, AddressOf Me.ASPxGridView1_BatchUpdate
		AddHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridBase).BatchUpdate, AddressOf Me.ASPxGridView1_BatchUpdate
		RemoveHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
		AddHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
		RemoveHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).RowValidating, AddressOf Me.ASPxGridView1_RowValidating
		AddHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).RowValidating, AddressOf Me.ASPxGridView1_RowValidating
		RemoveHandler __ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
		AddHandler __ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
		RemoveHandler __ctrl.CustomButtonInitialize, AddressOf Me.ASPxGridView1_CustomButtonInitialize
		AddHandler __ctrl.CustomButtonInitialize, AddressOf Me.ASPxGridView1_CustomButtonInitialize
		RemoveHandler CType(__ctrl, Global.DevExpress.Web.ASPxDataWebControlBase).DataBound, AddressOf Me.ASPxGridView1_DataBound
		AddHandler CType(__ctrl, Global.DevExpress.Web.ASPxDataWebControlBase).DataBound, AddressOf Me.ASPxGridView1_DataBound
		RemoveHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).HtmlRowPrepared, AddressOf Me.ASPxGridView1_HtmlRowPrepared
		AddHandler CType(__ctrl, Global.DevExpress.Web.ASPxGridView).HtmlRowPrepared, AddressOf Me.ASPxGridView1_HtmlRowPrepared
		Return __ctrl
End Function

    '''<summary>
    '''__BuildControl__control88 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control88() As Global.DevExpress.Web.ContentControl
        Dim __ctrl As Global.DevExpress.Web.ContentControl
        __ctrl = New Global.DevExpress.Web.ContentControl()
        __ctrl.ApplyStyleSheetSkin(Me.Page)
		Dim __parser As Global.System.Web.UI.IParserAccessor = __ctrl
		Dim literal1 As Global.System.Web.UI.LiteralControl
		literal1 = New Global.System.Web.UI.LiteralControl()
		literal1.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 13)
		__parser.AddParsedSubObject(literal1)
		Dim control2 As Global.DevExpress.Web.ASPxHiddenField
		control2 = Me.__BuildControlh_item_id()
		__parser.AddParsedSubObject(control2)
		Dim literal3 As Global.System.Web.UI.LiteralControl
		literal3 = New Global.System.Web.UI.LiteralControl()
		literal3.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 13) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 13)
		__parser.AddParsedSubObject(literal3)
		Dim control4 As Global.DevExpress.Web.ASPxHint
		control4 = Me.__BuildControlASPxHint1()
		__parser.AddParsedSubObject(control4)
		Dim literal5 As Global.System.Web.UI.LiteralControl
		literal5 = New Global.System.Web.UI.LiteralControl()
		literal5.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 13)
		__parser.AddParsedSubObject(literal5)
		Dim control6 As Global.DevExpress.Web.Bootstrap.BootstrapGridView
		control6 = Me.__BuildControlASPxGridView1()
		__parser.AddParsedSubObject(control6)
		Dim literal7 As Global.System.Web.UI.LiteralControl
		literal7 = New Global.System.Web.UI.LiteralControl()
		literal7.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & New String(Global.Microsoft.VisualBasic.ChrW(9), 12)
		__parser.AddParsedSubObject(literal7)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control87 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control87(ByVal __ctrl As Global.DevExpress.Web.ContentControlCollection)
		Dim contentControl1 As Global.DevExpress.Web.ContentControl
		contentControl1 = Me.__BuildControl__control88()
		__ctrl.Add(contentControl1)
End Sub

    '''<summary>
    '''__BuildControl__control86 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control86() As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        Dim __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem
        __ctrl = New Global.DevExpress.Web.Bootstrap.BootstrapLayoutItem()
        __ctrl.Caption = ""
        __ctrl.ShowCaption = Global.DevExpress.Utils.DefaultBoolean.False
	__ctrl.ColSpanMd = 12
        Me.__BuildControl__control87(__ctrl.ContentCollection)
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControl__control165 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control165(ByVal __ctrl As Global.DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = false
End Sub

    '''<summary>
    '''__BuildControl__control164 control.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control164(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
				__ctrl.EnableCustomValidation = true
				__ctrl.CausesValidation = true
				__ctrl.ValidationGroup = "entryGroup"
				__ctrl.ErrorDisplayMode = Global.DevExpress.Web.ErrorDisplayMode.Text
				Me.__BuildControl__control165(__ctrl.RequiredField)
        End Sub

End Class
End Namespace
