' Builds the control tree of the "other settings" user control. The constructor loads a shared
' string resource once. FrameworkInitialize then points the base class at that resource and calls
' __BuildControlTree, which adds literal HTML and server controls in the order they render. Each
' __BuildControl* function creates one control or sub-object, stores it in the matching base-class
' field, sets its properties and returns it, so nested pieces (list items, grid columns, SQL
' parameters) are built depth-first and attached to their parent's collection. Settings editors
' sit above a save button wired to a base-class click handler, and below it an editable tax grid
' reads and writes the tax table through SqlDataSource_tax. The radio lists and the grid's
' tax-type column find their SqlDataSource controls by ID string, so those IDs and the
' DataSourceID values must stay in step.
Imports DortenorWA.userControls
Namespace Global.ASP
    ''' <summary>
    ''' Concrete control class for ~/userControls/setting_others.ascx. It inherits
    ''' userControls_setting_others, whose fields receive the controls built here and whose methods
    ''' handle the save button and the tax grid events.
    ''' </summary>
    Public Class usercontrols_setting_others_ascx
        Inherits Global.userControls_setting_others

        ''' <summary>
        ''' Shared by every instance in the application domain. It becomes True after the first
        ''' constructor has read the string resource, so later instances skip the read.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the object returned by ReadStringResource. FrameworkInitialize hands it to
        ''' SetStringResourcePointer, and each CreateResourceBasedLiteralControl call in
        ''' __BuildControlTree cuts a piece of literal markup out of it.
        ''' </summary>
        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            ' Sets the app-relative path of the markup this control renders, so the base control
            ' treats ~/userControls/ as its own location when it resolves paths.
            MyBase.AppRelativeVirtualPath = "~/userControls/setting_others.ascx"
            ' Only the first constructor in the application domain performs the read. Any later
            ' instance finds the flag True and reuses the stored resource unchanged.
            If Not usercontrols_setting_others_ascx.__initialized Then
                usercontrols_setting_others_ascx.__stringResource = MyBase.ReadStringResource()
                usercontrols_setting_others_ascx.__initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Typed shortcut to the request's profile. CType throws InvalidCastException if
        ''' Context.Profile is not a DefaultProfile, so callers get either that type or an
        ''' exception, never another profile class.
        ''' </summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Typed shortcut to the running application object. The cast fails with
        ''' InvalidCastException if the application instance is not of type global_asax.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlheader_bill_global() As usercontrols_header_bill_global_ascx
            ' Creates the nested header user control that sits at the top of the fixed header row.
            Dim __ctrl As New usercontrols_header_bill_global_ascx()
            ' The instance is stored in the base field before it is configured, so base-class code
            ' reaches this exact control through header_bill_global.
            Me.header_bill_global = __ctrl
            ' Binds the nested user control to the hosting page so it can build its own child tree
            ' once it joins this control's tree.
            __ctrl.InitializeAsUserControl(Me.Page)
            __ctrl.ID = "header_bill_global"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As DevExpress.Web.Bootstrap.BootstrapListEditItem
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
            ' The first item is marked Selected, which agrees with SelectedIndex = 0 in
            ' __BuildControlprinter_type. The three printer-type labels read normal, thermal and
            ' cashier, with string values "0", "1" and "2".
            __ctrl.Selected = True
            __ctrl.Text = "عادية"
            ' Values are strings, not numbers. Code reading the combo's value for the default item
            ' gets "0".
            __ctrl.ValueString = "0"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As DevExpress.Web.Bootstrap.BootstrapListEditItem
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
            __ctrl.Text = "حرارية"
            __ctrl.ValueString = "1"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As DevExpress.Web.Bootstrap.BootstrapListEditItem
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
            __ctrl.Text = "كاشير"
            __ctrl.ValueString = "2"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapListEditItemCollection)
            ' Items are added in the order 0, 1, 2, so each item's list index equals its
            ' ValueString. Inserting an item in a different position would make index and value
            ' differ.
            Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapListEditItem = Me.__BuildControl__control3()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapListEditItem = Me.__BuildControl__control4()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As DevExpress.Web.Bootstrap.BootstrapListEditItem = Me.__BuildControl__control5()
            __ctrl.Add(__ctrl3)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlprinter_type() As DevExpress.Web.Bootstrap.BootstrapComboBox
            ' Printer-type selector shown in the header row next to the nested header control.
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapComboBox()
            Me.printer_type = __ctrl
            ' The stylesheet theme skin is applied before any property is set below. The explicit
            ' ID, SelectedIndex and items therefore override whatever the skin supplies.
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "printer_type"
            ' SelectedIndex 0 is set before the items are added. Together with the Selected flag
            ' on the first item, it makes value "0" the initial choice.
            __ctrl.SelectedIndex = 0
            ' Fills the combo's own Items collection in place, so the items belong to this combo
            ' and are not shared.
            Me.__BuildControl__control2(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlthermal_printer_name() As DevExpress.Web.Bootstrap.BootstrapComboBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapComboBox()
            ' Combo for the thermal printer's name, placed under the bold label for that setting
            ' in the tree.
            Me.thermal_printer_name = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "thermal_printer_name"
            ' AllowNull lets this combo hold no value at all. No items are added in this builder,
            ' so its choice list starts empty.
            __ctrl.AllowNull = True
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlthermal_remarks() As DevExpress.Web.Bootstrap.BootstrapTextBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapTextBox()
            ' Free-text box for the note printed under the invoice statement, placed under its
            ' label in the tree. No length or required rule is set here.
            Me.thermal_remarks = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "thermal_remarks"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlaccount_remarks() As DevExpress.Web.Bootstrap.BootstrapTextBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapTextBox()
            ' Free-text box for the note printed under the account statement. Like
            ' thermal_remarks, it carries no validation in this builder.
            Me.account_remarks = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "account_remarks"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As DevExpress.Web.Bootstrap.BootstrapListEditItem
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
            ' Default averaging method, labelled moving average, with value "0". The second item
            ' is the weighted average, with value "1".
            __ctrl.Selected = True
            __ctrl.Text = "المتوسط المتحرك"
            __ctrl.ValueString = "0"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapListEditItem
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapListEditItem()
            __ctrl.Text = "المتوسط المرجح"
            __ctrl.ValueString = "1"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapListEditItemCollection)
            ' Adds moving average first and weighted average second, so index and ValueString
            ' match (0 and 1).
            Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapListEditItem = Me.__BuildControl__control7()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapListEditItem = Me.__BuildControl__control8()
            __ctrl.Add(__ctrl2)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlavg_type() As DevExpress.Web.Bootstrap.BootstrapComboBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapComboBox()
            ' Averaging-method selector. It is added to the tree right after a resource-based
            ' literal, which supplies its surrounding markup.
            Me.avg_type = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "avg_type"
            ' Index 0 picks the moving-average item, which is also flagged Selected in
            ' __BuildControl__control7.
            __ctrl.SelectedIndex = 0
            Me.__BuildControl__control6(__ctrl.Items)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcash_type_rl() As DevExpress.Web.Bootstrap.BootstrapRadioButtonList
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapRadioButtonList()
            ' Radio list for the default cash-box account. Its options come from rows of
            ' SqlDataSource_cash, not from fixed items.
            Me.cash_type_rl = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "cash_type_rl"
            __ctrl.Caption = "حساب الصندوق الإفتراضي"
            ' Options are laid out side by side, so a company with many matching accounts produces
            ' one long row.
            __ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
            ' Item values are handled as strings even though they come from the id column. For
            ' example, a row with id 57 yields the value "57".
            __ctrl.ValueType = GetType(String)
            ' The data source is looked up by ID when the list binds. This string must match the
            ' ID set in __BuildControlSqlDataSource_cash.
            __ctrl.DataSourceID = "SqlDataSource_cash"
            ' Each row's name column becomes the visible label and its id column becomes the
            ' value.
            __ctrl.TextField = "name"
            __ctrl.ValueField = "id"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As System.Web.UI.WebControls.SessionParameter
            Dim __ctrl As New System.Web.UI.WebControls.SessionParameter()
            ' Fills @comp_id from the session key comp_id each time the select runs, converting it
            ' to Int32.
            __ctrl.Name = "comp_id"
            __ctrl.SessionField = "comp_id"
            ' If the session has no comp_id, the default -1 is used. The query then returns only
            ' rows whose comp_id is -1.
            __ctrl.DefaultValue = "-1"
            __ctrl.Type = System.TypeCode.Int32
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            ' The cash source has exactly one select parameter, matching the single @comp_id
            ' placeholder in its query.
            Dim __ctrl1 As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control10()
            __ctrl.Add(__ctrl1)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_cash() As System.Web.UI.WebControls.SqlDataSource
            Dim __ctrl As New System.Web.UI.WebControls.SqlDataSource()
            ' Non-visual source for the cash radio list. Its ID is the target of
            ' cash_type_rl.DataSourceID.
            Me.SqlDataSource_cash = __ctrl
            __ctrl.ID = "SqlDataSource_cash"
            ' Lists accounts whose acc_p_id is 121 or 122 for the current company. The bank source
            ' uses 122 only, so every row in the bank list also appears in the cash list.
            __ctrl.SelectCommand = "select id,name from customers where acc_p_id in (121,122) and comp_id=@comp_id"
            Me.__BuildControl__control9(__ctrl.SelectParameters)
            ' The provider name is read from the connectionStrings entry named ConnectionString.
            ' It is shared by all four data sources in this control.
            __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbank_type_rl() As DevExpress.Web.Bootstrap.BootstrapRadioButtonList
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapRadioButtonList()
            ' Radio list for the default bank account. Apart from its caption and data source, it
            ' is built the same way as cash_type_rl.
            Me.bank_type_rl = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "bank_type_rl"
            __ctrl.Caption = "حساب البنك الإفتراضي"
            __ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
            __ctrl.ValueType = GetType(String)
            ' Must match the ID set in __BuildControlSqlDataSource_bank, otherwise binding cannot
            ' find the source.
            __ctrl.DataSourceID = "SqlDataSource_bank"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "id"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As System.Web.UI.WebControls.SessionParameter
            ' This is a separate parameter object from the one built for the cash source. A change
            ' to its name, session key or default must be repeated there.
            Dim __ctrl As New System.Web.UI.WebControls.SessionParameter()
            __ctrl.Name = "comp_id"
            __ctrl.SessionField = "comp_id"
            __ctrl.DefaultValue = "-1"
            __ctrl.Type = System.TypeCode.Int32
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim __ctrl1 As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control12()
            __ctrl.Add(__ctrl1)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_bank() As System.Web.UI.WebControls.SqlDataSource
            Dim __ctrl As New System.Web.UI.WebControls.SqlDataSource()
            ' Source for the bank radio list. It has the same columns as the cash source so the
            ' list can use name and id.
            Me.SqlDataSource_bank = __ctrl
            __ctrl.ID = "SqlDataSource_bank"
            ' Restricts the list to accounts with acc_p_id 122 for the company taken from the
            ' session.
            __ctrl.SelectCommand = "select id,name from customers where acc_p_id in (122) and comp_id=@comp_id"
            Me.__BuildControl__control11(__ctrl.SelectParameters)
            __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlqty_nevgative() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option for selling with a negative quantity.
            Me.qty_nevgative = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "qty_nevgative"
            __ctrl.Text = "البيع بالكمية سالب"
            ' The check box is built and placed in the tree but is not visible, so it renders
            ' nothing and the user cannot change it. Its CheckState is still there for code to
            ' read or set.
            __ctrl.Visible = False
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcost_price() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled selling below cost price. Like every option check box in this
            ' control, it starts Unchecked until code sets it.
            Me.cost_price = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "cost_price"
            __ctrl.Text = "البيع بأقل من سعر التكلفة"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldoc_negative() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled payment vouchers without balance.
            Me.doc_negative = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "doc_negative"
            __ctrl.Text = "سندات الصرف بدون رصيد"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlitem_price_edit() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled editing the item price in the invoice.
            Me.item_price_edit = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "item_price_edit"
            __ctrl.Text = "تعديل سعر الصنف في الفاتورة"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlpaid_amount() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled showing the paid (cash) amount in cash invoices.
            Me.paid_amount = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "paid_amount"
            __ctrl.Text = "إظهار المبلغ المدفوع(الكاش) في الفواتير النقدي"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbill_type() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled default invoice type is cash. Unchecked leaves that default switched
            ' off.
            Me.bill_type = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "bill_type"
            __ctrl.Text = "نوع الفاتورة الافتراضي نقدا"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlqr_bill() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled printing the electronic invoice.
            Me.qr_bill = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "qr_bill"
            __ctrl.Text = "طباعة الفاتورة الالكترونية"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlprint_bill() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled printing the invoice on save.
            Me.print_bill = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "print_bill"
            __ctrl.Text = "طباعة الفاتورة عند الحفظ"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlcost_center() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled showing the cost center in the daily journal entry.
            Me.cost_center = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "cost_center"
            __ctrl.Text = "اظهار مركز التكلفة في القيد اليومي"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlend_date() As DevExpress.Web.Bootstrap.BootstrapCheckBox
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapCheckBox()
            ' Option labelled showing the expiry date in invoices.
            Me.end_date = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "end_date"
            __ctrl.Text = "اظهار تاريخ الإنتهاء في الفواتير"
            __ctrl.CheckState = DevExpress.Web.CheckState.Unchecked
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1_E2() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapButton()
            ' Save button that applies the settings above. Storing it in the base field lets the
            ' base class reach it.
            Me.ASPxFormLayout1_E2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "ASPxFormLayout1_E2"
            __ctrl.Text = " حفظ "
            ' Font Awesome classes draw a save icon, and px-1 adds horizontal padding beside the
            ' text.
            __ctrl.CssClasses.Icon = "fa fa-save px-1"
            ' The Primary render option gives the button Bootstrap's primary styling.
            __ctrl.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
            ' Removing the base-class handler before adding it leaves exactly one subscription.
            ' RemoveHandler does nothing when the handler is not yet attached, so a click never
            ' runs the handler twice.
            RemoveHandler __ctrl.Click, AddressOf MyBase.ASPxFormLayout1_E2_Click
            AddHandler __ctrl.Click, AddressOf MyBase.ASPxFormLayout1_E2_Click
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextSettings)
            ' Arabic captions for the grid's command links: cancel, edit, add and save (the update
            ' command).
            __ctrl.CommandCancel = "إلغاء"
            __ctrl.CommandEdit = "تعديل"
            __ctrl.CommandNew = "إضافة"
            __ctrl.CommandUpdate = "حفظ"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn()
            ' The Edit button appears on each row and the New button appears in the column header.
            ' This column is the grid's only way to add or change rows.
            __ctrl.ShowEditButton = True
            __ctrl.ShowNewButtonInHeader = True
            ' VisibleIndex 0 places the command column first inside the band.
            __ctrl.VisibleIndex = 0
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridColumnEditFormSettings)
            ' Keeps the id column out of the edit form as well, so users cannot enter a key for
            ' new or edited rows.
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ' The id column is read-only and hidden. It stays in the grid so the row key is still
            ' available, and KeyFieldName on the grid points to the same field.
            __ctrl.FieldName = "id"
            __ctrl.ReadOnly = True
            __ctrl.Visible = False
            __ctrl.VisibleIndex = 1
            Me.__BuildControl__control19(__ctrl.SettingsEditForm)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            ' Marks the tax name as required in the editor's validation settings.
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            ' Hands the required-field pattern of the validation settings to
            ' __BuildControl__control23.
            Me.__BuildControl__control23(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapTextBoxProperties)
            ' The chain control21 → control22 → control23 applies the required rule to the name
            ' column's text editor.
            Me.__BuildControl__control22(__ctrl.ValidationSettings)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            ' The tax-name column, labelled "tax name", is bound to the name field. It sits at
            ' index 2, after the command column (0) and the hidden id (1).
            __ctrl.Caption = "إسم الضريبة"
            __ctrl.FieldName = "name"
            __ctrl.VisibleIndex = 2
            ' The required rule attached here makes the edit form reject an empty name before the
            ' update or insert runs.
            Me.__BuildControl__control21(__ctrl.PropertiesTextEdit)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
            ' Check column for is_active, labelled "active". It shares VisibleIndex 5 with the
            ' is_default column.
            __ctrl.Caption = "مفعل"
            __ctrl.FieldName = "is_active"
            __ctrl.VisibleIndex = 5
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn()
            ' Check column for is_default, labelled "default". Both check columns have index 5, so
            ' they come after the rate column (4) and the tax-type column (3).
            __ctrl.Caption = "إفتراضي"
            __ctrl.FieldName = "is_default"
            __ctrl.VisibleIndex = 5
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            Me.__BuildControl__control29(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEditProperties)
            ' The "g" general format shows the rate without fixed decimals. For example, 15
            ' displays as 15 and 12.5 as 12.5.
            __ctrl.DisplayFormatString = "g"
            ' The Decimal is built from its four Int32 parts: low 100, middle 0, high 0, flags 0
            ' (positive, scale 0). That gives 100, so the spin editor caps the rate at 100. No
            ' MinValue is set here.
            __ctrl.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
            ' A required rule is also placed on the rate editor, using the same chain pattern as
            ' the name column.
            Me.__BuildControl__control28(__ctrl.ValidationSettings)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn()
            ' Rate column, labelled "percentage", bound to the per field in the tax table.
            __ctrl.Caption = "النسبة"
            __ctrl.FieldName = "per"
            __ctrl.VisibleIndex = 4
            Me.__BuildControl__control27(__ctrl.PropertiesSpinEdit)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapEditorValidationSettings)
            Me.__BuildControl__control33(__ctrl.RequiredField)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBoxProperties)
            ' The editor's choices come from SqlDataSource_tax_type, found by this ID. The grid
            ' stores the selected id in tax_type_id and shows the matching name.
            __ctrl.DataSourceID = "SqlDataSource_tax_type"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "id"
            ' A tax type must be chosen before the edit form can be saved.
            Me.__BuildControl__control32(__ctrl.ValidationSettings)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn()
            ' Column labelled "tax from the price", bound to tax_type_id and shown at index 3.
            __ctrl.Caption = "الضريبة من السعر"
            __ctrl.FieldName = "tax_type_id"
            __ctrl.VisibleIndex = 3
            Me.__BuildControl__control31(__ctrl.PropertiesComboBox)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            ' Columns are added in this order. On screen, order follows VisibleIndex: command 0,
            ' name 2, tax type 3, rate 4, then the two check columns at 5, with id hidden.
            Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapGridViewCommandColumn = Me.__BuildControl__control17()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control18()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control20()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn = Me.__BuildControl__control24()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As DevExpress.Web.Bootstrap.BootstrapGridViewCheckColumn = Me.__BuildControl__control25()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As DevExpress.Web.Bootstrap.BootstrapGridViewSpinEditColumn = Me.__BuildControl__control26()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As DevExpress.Web.Bootstrap.BootstrapGridViewComboBoxColumn = Me.__BuildControl__control30()
            __ctrl.Add(__ctrl7)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn
            ' A band column labelled "taxes" with a centered header. It groups every data and
            ' command column under one header row.
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn()
            __ctrl.Caption = "الضرائب"
            __ctrl.Name = "title"
            __ctrl.VisibleIndex = 0
            __ctrl.CssClasses.HeaderCell = "text-center"
            ' The band owns its own Columns collection. All seven columns live inside it, not
            ' directly in the grid.
            Me.__BuildControl__control16(__ctrl.Columns)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            ' The grid's top level holds just this band.
            Dim __ctrl1 As DevExpress.Web.Bootstrap.BootstrapGridViewBandColumn = Me.__BuildControl__control15()
            __ctrl.Add(__ctrl1)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As DevExpress.Web.Bootstrap.BootstrapGridView
            ' Editable grid of tax rows. It lists, adds and updates rows through
            ' SqlDataSource_tax, and it has no delete command.
            Dim __ctrl As New DevExpress.Web.Bootstrap.BootstrapGridView()
            Me.ASPxGridView1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ApplyStyleSheetThemeInternal()
            __ctrl.ID = "ASPxGridView1"
            ' Columns come only from the band defined below. Table fields without a column, if
            ' any, are not shown.
            __ctrl.AutoGenerateColumns = False
            __ctrl.DataSourceID = "SqlDataSource_tax"
            ' KeyFieldName id lets the grid identify the row being edited and supply its key to
            ' the update's @id parameter.
            __ctrl.KeyFieldName = "id"
            Me.__BuildControl__control13(__ctrl.SettingsText)
            Me.__BuildControl__control14(__ctrl.Columns)
            ' Each base-class handler is removed and then added, so both CellEditorInitialize and
            ' InitNewRow have exactly one subscription.
            RemoveHandler __ctrl.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
            AddHandler __ctrl.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
            RemoveHandler __ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
            AddHandler __ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As System.Web.UI.WebControls.Parameter
            ' Insert parameters are matched by name to the values the grid sends. Each name must
            ' equal both a grid field name and a placeholder in InsertCommand.
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "name"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "tax_type_id"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "per"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "is_active"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "is_default"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            ' Adds the five insert parameters in the same order as the placeholders. No Type is
            ' set, so values are passed on without conversion by the parameter.
            Dim __ctrl1 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control35()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control36()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control37()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control38()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control39()
            __ctrl.Add(__ctrl5)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As System.Web.UI.WebControls.Parameter
            ' The update parameter list repeats the five insert names. These objects are separate
            ' from the insert ones, so a rename must be made in both lists.
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "name"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "tax_type_id"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "per"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "is_active"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            __ctrl.Name = "is_default"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As System.Web.UI.WebControls.Parameter
            Dim __ctrl As New System.Web.UI.WebControls.Parameter()
            ' The key parameter feeds the WHERE clause of UpdateCommand. Its value is the edited
            ' row's id taken through KeyFieldName.
            __ctrl.Name = "id"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            ' Six update parameters: the five editable fields followed by id for the WHERE clause.
            Dim __ctrl1 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control41()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control42()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control43()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control44()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control45()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As System.Web.UI.WebControls.Parameter = Me.__BuildControl__control46()
            __ctrl.Add(__ctrl6)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_tax() As System.Web.UI.WebControls.SqlDataSource
            Dim __ctrl As New System.Web.UI.WebControls.SqlDataSource()
            ' Backing source for the tax grid. Its ID is the grid's DataSourceID.
            Me.SqlDataSource_tax = __ctrl
            __ctrl.ID = "SqlDataSource_tax"
            ' The filter id>=0 keeps rows with negative ids out of the grid, so those rows can
            ' never be edited there. The remaining rows are ordered by id.
            __ctrl.SelectCommand = "select * from tax where id>=0 order by id"
            ' The insert supplies no id, so a new row's id is whatever the table assigns. The tab
            ' characters only shape the SQL text and do not change the statement.
            __ctrl.InsertCommand = "insert into tax(name,tax_type_id,per,is_active,is_default) " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                "values(@name,@tax_type_id,@per,@is_active,@is_default)"
            ' The update rewrites all five editable fields of the row matched by @id. A field left
            ' unchanged in the edit form is written back with its current value.
            __ctrl.UpdateCommand = "update tax" & vbCrLf &
                "set name=@name,tax_type_id=@tax_type_id,per=@per,is_active=@is_active,is_default=@is_default" & vbCrLf &
                "where id=@id"
            ' Fills the insert parameters first, then the update parameters. The select needs no
            ' parameters.
            Me.__BuildControl__control34(__ctrl.InsertParameters)
            Me.__BuildControl__control40(__ctrl.UpdateParameters)
            __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_tax_type() As System.Web.UI.WebControls.SqlDataSource
            Dim __ctrl As New System.Web.UI.WebControls.SqlDataSource()
            ' Supplies the list of tax types for the grid's combo column. It is looked up by this
            ' ID.
            Me.SqlDataSource_tax_type = __ctrl
            __ctrl.ID = "SqlDataSource_tax_type"
            ' Reads every tax_type row ordered by id. The combo column needs the name and id
            ' columns.
            __ctrl.SelectCommand = "select * from tax_type order by id"
            __ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_setting_others_ascx)
            ' Adding through IParserAccessor appends each object as the next child. The order of
            ' the calls below is the order in which the controls render.
            Dim __parser As System.Web.UI.IParserAccessor = __ctrl
            ' Opening markup: a centered fluid container, a fixed-top card row, and a
            ' right-to-left full-width column that holds the header control.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("  " & vbCrLf & vbCrLf &
                "<div align=""center"" class=""container-fluid"">" & vbCrLf & vbCrLf &
                vbTab & vbCrLf &
                "  <div class=""row fixed-top m-0 p-0 card "">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-12 p-0 m-0"" dir=""rtl"" >" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl1 As usercontrols_header_bill_global_ascx = Me.__BuildControlheader_bill_global()
            __parser.AddParsedSubObject(__ctrl1)
            ' Inserts a piece of the shared string resource as literal markup. The arguments give
            ' the start offset and the length, and False marks the text as not ASCII-only.
            __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(90788, 517, False))
            Dim __ctrl2 As DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlprinter_type()
            __parser.AddParsedSubObject(__ctrl2)
            ' Closes the printer-type column and opens a half-width column with the label for the
            ' thermal printer name.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-6"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<span class=""d-flex justify-content-start pe-1 fw-bold"">إسم الطابعة الحرارية</span>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl3 As DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlthermal_printer_name()
            __parser.AddParsedSubObject(__ctrl3)
            ' Opens a full-width column with the label for the note under the invoice statement.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-12"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<span class=""d-flex justify-content-start pe-1 fw-bold"">ملاحظة أسفل كشف الفاتورة</span>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl4 As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlthermal_remarks()
            __parser.AddParsedSubObject(__ctrl4)
            ' Opens a full-width column with the label for the note under the account statement.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-12"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<span class=""d-flex justify-content-start pe-1 fw-bold"">ملاحظة أسفل كشف الحساب</span>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl5 As DevExpress.Web.Bootstrap.BootstrapTextBox = Me.__BuildControlaccount_remarks()
            __parser.AddParsedSubObject(__ctrl5)
            ' Another slice of the string resource supplies the markup between the account note
            ' and the averaging-method combo.
            __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(91305, 472, False))
            Dim __ctrl6 As DevExpress.Web.Bootstrap.BootstrapComboBox = Me.__BuildControlavg_type()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "-->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            ' Puts the cash-account list into its own column, followed by its data source.
            Dim __ctrl7 As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = Me.__BuildControlcash_type_rl()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            ' The data source is added to the same tree as the list, so the list's lookup by
            ' DataSourceID finds it when it binds.
            Dim __ctrl8 As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_cash()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            ' Bank-account list and its data source, placed in the next column.
            Dim __ctrl9 As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = Me.__BuildControlbank_type_rl()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl10 As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_bank()
            __parser.AddParsedSubObject(__ctrl10)
            ' A resource slice supplies the markup that comes before the hidden negative-quantity
            ' check box.
            __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(91777, 385, False))
            Dim __ctrl11 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlqty_nevgative()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "-->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            ' From here on, the option check boxes each sit in a narrow col-2 column, in the order
            ' they were built.
            Dim __ctrl12 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlcost_price()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl13 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControldoc_negative()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl14 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlitem_price_edit()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl15 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlpaid_amount()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl16 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlbill_type()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl17 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlqr_bill()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl18 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlprint_bill()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl19 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlcost_center()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-2"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl20 As DevExpress.Web.Bootstrap.BootstrapCheckBox = Me.__BuildControlend_date()
            __parser.AddParsedSubObject(__ctrl20)
            ' Closes the option columns and rows, then opens a centered column for the save
            ' button.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbCrLf &
                "</div>" & vbCrLf &
                vbTab & vbTab & "</div>" & vbCrLf & vbCrLf &
                vbTab & vbTab & "<div class=""col-12 d-flex justify-content-center p-2"" >" & vbCrLf &
                vbTab & vbTab & vbTab))
            Dim __ctrl21 As DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlASPxFormLayout1_E2()
            __parser.AddParsedSubObject(__ctrl21)
            ' A resource slice supplies the markup between the save button and the tax grid.
            __parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(92162, 317, False))
            ' The tax grid is added before its two data sources. Lookup by ID still finds them
            ' because they are in the same tree by the time the grid binds.
            Dim __ctrl22 As DevExpress.Web.Bootstrap.BootstrapGridView = Me.__BuildControlASPxGridView1()
            __parser.AddParsedSubObject(__ctrl22)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl23 As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_tax()
            __parser.AddParsedSubObject(__ctrl23)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            Dim __ctrl24 As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_tax_type()
            __parser.AddParsedSubObject(__ctrl24)
            ' Closing tags end the remaining columns, rows and the outer container opened at the
            ' start of the tree.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & vbTab & vbCrLf &
                "</div>" & vbCrLf &
                vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbCrLf &
                vbTab & "</div>" & vbCrLf &
                "</div>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base setup runs first. The string-resource pointer must be set before
            ' __BuildControlTree, because its resource-based literals read from that pointer.
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(usercontrols_setting_others_ascx.__stringResource, 0)
            ' Passes this instance as the root, so every built control becomes a direct child of
            ' this user control.
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
