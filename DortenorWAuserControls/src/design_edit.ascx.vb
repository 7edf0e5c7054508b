Imports DortenorWA.userControls
Imports System
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Web.UI
Imports System.Drawing
Imports System.Data
Imports System.Globalization
Imports System.Web.Compilation
Imports System.Web.Optimization
Imports DevExpress.Web
Imports DevExpress.Web.Data
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Partial Class usercontrols_design_edit_ascx
    Inherits userControls_design_edit

    ''' <summary>
    ''' Shared across every instance in the application domain rather than held per control. The
    ''' first constructor to run sets it to True and nothing sets it back, so it only records that
    ''' some instance has been constructed. The constructor is the only member of this class that
    ''' reads or writes it, and no other behaviour of the control depends on its value.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Construction runs before any child exists. The page calls FrameworkInitialize only after
    ''' this constructor returns, so fields such as ASPxGridView1, hf or SqlDataSource_gv are still
    ''' Nothing here and must not be used. Apart from the relative path, nothing set in the
    ''' constructor is relied on by later steps.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        ' Used to resolve relative paths for this control.
        MyBase.AppRelativeVirtualPath = "~/userControls/design_edit.ascx"
        ' The flag is shared by all instances. The first instance in the application domain sets
        ' it, and later ones skip this block.
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As System.Web.UI.WebControls.PlaceHolder
        ' The placeholder gets no child controls of its own. SetRenderMethodDelegate makes it call
        ' __Render__control2 when it renders, so its whole output is the script markup for the
        ' bundle. __BuildControlTree adds this placeholder as the very first child, so those
        ' script tags come before the ScriptManager and before any markup of the callback panel.
        Dim ctrl As New System.Web.UI.WebControls.PlaceHolder()
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
        Return ctrl
    End Function

    ''' <summary>
    ''' Called at render time with the placeholder's writer. parameterContainer is the placeholder
    ''' itself and is not read. Scripts.Render is asked again on every render, so the tags follow
    ''' the bundle table and optimization setting current at that moment: one bundled tag when
    ''' optimization is on, and one tag per source file when it is off.
    ''' </summary>
    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' HtmlEncode returns the markup of the IHtmlString from Scripts.Render unchanged, so the
        ' script tags are emitted as HTML and not escaped text.
        Dim bundles(0) As String
        ' Scripts.Render takes a ParamArray of virtual paths, and this one-element array passes
        ' just the bill-edit bundle. The client handler names used throughout this control, for
        ' example update_gv_total, new_row and refresh_gv, are resolved as page globals only when
        ' their events fire. The scripts that define them therefore have to be loaded before the
        ' user starts editing.
        bundles(0) = "~/bundles/js_bill_edit"
        __w.Write(HttpUtility.HtmlEncode(Scripts.Render(bundles)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        ' ASP.NET allows only one ScriptManager on a page, and this control always adds its own.
        ' Placing the control on a page or master page that already declares a ScriptManager
        ' raises an error during page initialization. A host page must therefore rely on this
        ' instance and not add another.
        Dim ctrl As New ScriptManager()
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ' Page methods let client script call static web methods through the PageMethods proxy
        ' without a postback.
        ctrl.EnablePageMethods = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapCallbackPanelClientSideEvents)
        ' EndCallback_panel is looked up as a global client function each time a callback of
        ' ASPxCallbackPanel1 completes, after the new panel content has replaced the old. It is
        ' the only client event set on the panel. It is therefore the one place where script can
        ' react to the re-render that follows callbacks 2 and 11 sent by the cost fields.
        __ctrl.EndCallback = "EndCallback_panel"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlh_comp_id() As BootstrapTextBox
        ' Each build method for a named control follows the same steps: create the control, store
        ' it in the field of the same name, apply the page skin and theme, then set the ID and
        ' other properties. The field is assigned first, so the code-behind works on exactly the
        ' object placed in the tree. Every property set after ApplyStyleSheetSkin overrides a skin
        ' value for the same property.
        Dim ctrl As New BootstrapTextBox()
        h_comp_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "h_comp_id"
        ' ClientVisible False still renders the editor, hidden, so script can read and set
        ' h_comp_id. Visible False, as on amount, renders nothing and leaves no client object.
        ctrl.ClientVisible = False
        ' h_comp_id is the client name script uses for this editor. It is the first control in the
        ' panel content, ahead of the fixed header, so it lies inside the callback panel like the
        ' form editors.
        ctrl.ClientInstanceName = "h_comp_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlheader_bill() As usercontrols_header_bill_d_ascx
        Dim ctrl As New usercontrols_header_bill_d_ascx()
        header_bill = ctrl
        ' InitializeAsUserControl attaches the child to the page and lets it build its own
        ' controls, so header_bill already holds its children when it is returned. A user control
        ' is a naming container, so the ID assigned next becomes part of the client IDs of
        ' everything inside it.
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "header_bill"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapFormLayoutCssClasses)
        ' The pt-5 top padding keeps the first fields from sitting under the fixed-top header
        ' card.
        __ctrl.Control = "p-0 m-0 pt-5"
        ' Every other part of the layout, from the item wrapper down to its caption and help text,
        ' gets the same zero padding and margin, so editors and captions sit flush against each
        ' other. The only extra spacing in the whole layout is the top padding on the outer
        ' control.
        __ctrl.ItemControl = "p-0 m-0"
        __ctrl.Item = "p-0 m-0"
        __ctrl.ItemCaption = "p-0 m-0"
        __ctrl.ItemHelpText = "p-0 m-0"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxFormLayout1_E1() As BootstrapSpinEdit
        ' This spin editor is the only content of the hidden id item. Because that item is not
        ' visible, neither the item nor this editor is rendered, and no client object exists for
        ' it. On the server it stays in the control tree with its Number starting at 0.
        Dim ctrl As New BootstrapSpinEdit()
        ASPxFormLayout1_E1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1_E1"
        ' Four zero integers build a Decimal of 0.
        Dim bits(3) As Integer
        ctrl.Number = New Decimal(bits)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ' Every layout item receives its editor through a ContentControl filled by
        ' AddParsedSubObject, in the order whitespace literal, editor, whitespace literal. The
        ' literals carry only markup whitespace, so changing or removing them alters the spacing
        ' of the output and nothing else. The same shape repeats for each item below.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim spinEdit As BootstrapSpinEdit = __BuildControlASPxFormLayout1_E1()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control10()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ' Hidden. id matches the a.id alias in SqlDataSource1.
        ctrl.FieldName = "id"
        ctrl.Visible = False
        __BuildControl__control9(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(ByVal __ctrl As BootstrapSpinButtons)
        ' Only the increment buttons are hidden here. doc_ref_no keeps its default Increment,
        ' while tr_qty and the three cost fields set Increment to zero.
        __ctrl.ShowIncrementButtons = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control18(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldoc_ref_no() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        doc_ref_no = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "doc_ref_no"
        ctrl.ClientInstanceName = "doc_ref_no"
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        __BuildControl__control16(ctrl.SpinButtons)
        ' Its validation settings mark it required but set no ValidationGroup, unlike date_, curr,
        ' cus_name, tr_unit and tr_qty. Validating the entryGroup group therefore does not check
        ' doc_ref_no, and an empty reference number is caught only by validation that covers
        ' editors outside any group.
        __BuildControl__control17(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim spinEdit As BootstrapSpinEdit = __BuildControldoc_ref_no()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control15()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "رقم التصميم"
        ctrl.FieldName = "p_ref_no"
        ' ColSpanMd 4 takes effect from the medium Bootstrap breakpoint upward. On narrower
        ' screens this setting no longer applies, so the three items of a row stop sharing one
        ' line.
        ctrl.ColSpanMd = 4
        __BuildControl__control14(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(ByVal __ctrl As DateEditClientSideEvents)
        ' Date and currency changes both rerun update_gv_total in the browser.
        __ctrl.DateChanged = "function(s, e) {update_gv_total();}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As BootstrapEditorValidationSettings)
        ' entryGroup gathers date_, curr, cus_name, tr_unit and tr_qty, all of them required, so
        ' ASPxClientEdit.ValidateGroup('entryGroup') checks exactly those five editors. The
        ' ValidateGroup calls written in the cost fields' LostFocus scripts are commented out.
        ' Callback 2 is therefore sent without running this check.
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control24(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldate_() As BootstrapDateEdit
        Dim ctrl As New BootstrapDateEdit()
        date_ = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "date_"
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        ctrl.ClientInstanceName = "date_"
        ' Edit and display use the same year-month-day format, so the text does not change between
        ' typing in the editor and leaving it. Values compared as text sort in date order.
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        __BuildControl__control22(ctrl.ClientSideEvents)
        __BuildControl__control23(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim dateEdit As BootstrapDateEdit = __BuildControldate_()
        parser.AddParsedSubObject(dateEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control21()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "التاريخ"
        ctrl.FieldName = "date_"
        ctrl.ColSpanMd = 4
        __BuildControl__control20(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "function(s, e) {update_gv_total();}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control30(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlcurr() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        curr = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "curr"
        ' The value is parsed as Integer, so the curr column must hold integers.
        ctrl.ValueType = GetType(Integer)
        ' DropDownList style lets the user pick only a listed currency and not type free text. A
        ' value the user submits is therefore one of the curr ids loaded from SqlDataSource_curr,
        ' or empty.
        ctrl.DropDownStyle = DropDownStyle.DropDownList
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        ' SqlDataSource_curr is created right after this combo in the same content control. The
        ' combo finds it through this ID when it binds, so renaming either side breaks the list.
        ctrl.DataSourceID = "SqlDataSource_curr"
        ctrl.TextField = "name"
        ctrl.ValueField = "curr"
        ctrl.ClientInstanceName = "curr"
        __BuildControl__control28(ctrl.ClientSideEvents)
        __BuildControl__control29(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_curr() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_curr = ctrl
        ctrl.ID = "SqlDataSource_curr"
        ' Controls bind to these aliases by name, and ValueField curr reads the curr alias.
        ' Dropping an alias breaks the combo.
        ctrl.SelectCommand = "select id,name,id curr_name,id curr from currency order by id"
        ' The connection string and the provider name both come from the configuration entry named
        ' ConnectionString. They are read each time the tree is built, which happens on every
        ' request. Every data source here that sets them uses that same entry.
        ctrl.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), CultureInfo.CurrentCulture)
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim comboBox As BootstrapComboBox = __BuildControlcurr()
        parser.AddParsedSubObject(comboBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim dataSource As SqlDataSource = __BuildControlSqlDataSource_curr()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control27()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "العملة"
        ctrl.FieldName = "curr"
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
        ctrl.CaptionSettings.Position = CType(1, DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionPosition)
        ctrl.ColSpanMd = 4
        __BuildControl__control26(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control35(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As ComboBoxClientSideEvents)
        ' OnLocationChanged is looked up as a global client function whenever the product
        ' selection changes. Unlike the date and currency editors, this combo's declaration does
        ' not call update_gv_total, so picking another product does not directly rerun that grid
        ' total script.
        __ctrl.SelectedIndexChanged = "OnLocationChanged"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlcus_name() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        cus_name = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "cus_name"
        ctrl.ClientInstanceName = "cus_name"
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        ' SqlDataSource_accounts is created right after this combo in the same content control and
        ' is found by ID. TextField name is what the user sees, and ValueField cus_name is the id
        ' alias, so the value sent back is an items id and not a name. SqlDataSource1 returns
        ' cus_name as text, either that id or param2.
        ctrl.DataSourceID = "SqlDataSource_accounts"
        ctrl.TextField = "name"
        ctrl.ValueField = "cus_name"
        ' Callback mode loads items in pages on demand instead of rendering the whole list.
        ctrl.EnableCallbackMode = True
        __BuildControl__control34(ctrl.ValidationSettings)
        __BuildControl__control36(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "comp_id"
        ' Without comp_id in the session the query runs with 0 and returns only rows stored with
        ' comp_id 0.
        ctrl.DefaultValue = "0"
        ctrl.SessionField = "comp_id"
        ' Type Int32 makes the parameter convert the session value to an integer before the query
        ' runs. A comp_id stored in session as the text of a number therefore works the same as a
        ' number.
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As SessionParameter = __BuildControl__control38()
        __ctrl.Add(parameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_accounts() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_accounts = ctrl
        ctrl.ID = "SqlDataSource_accounts"
        ' Active items of the session company, ordered by name. ValueField cus_name is the id
        ' alias.
        ctrl.SelectCommand = "select id,name,id cus_name" & vbCrLf &
            "from items " & vbCrLf &
            "where comp_id=@comp_id and is_active=1 order by name" & vbCrLf
        ' comp_id is the only parameter of this query. is_active=1 is fixed in its text, so
        ' inactive items never reach the product list whatever the session holds. ORDER BY name
        ' keeps the list sorted by name.
        __BuildControl__control37(ctrl.SelectParameters)
        ctrl.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), CultureInfo.CurrentCulture)
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            " & vbCrLf & "                                        " & vbCrLf & "                                        "))
        Dim comboBox As BootstrapComboBox = __BuildControlcus_name()
        parser.AddParsedSubObject(comboBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        " & vbCrLf & "                                        " & vbCrLf))
        Dim dataSource As SqlDataSource = __BuildControlSqlDataSource_accounts()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control33()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ' l_cus_name is the only layout item here given a Name. Together with the groups cost_t
        ' and form_title, these are the layout entries that code can look up by name instead of by
        ' position.
        ctrl.Name = "l_cus_name"
        ctrl.Caption = "المنتج"
        ctrl.ColSpanMd = 4
        ctrl.FieldName = "cus_name"
        __BuildControl__control32(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As ComboBoxClientSideEvents)
        ' unit_choose is resolved as a global client function when the unit selection changes. It
        ' is the only client event of this combo.
        __ctrl.SelectedIndexChanged = "unit_choose"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control43(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control44(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControltr_unit() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        tr_unit = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tr_unit"
        ctrl.ClientInstanceName = "tr_unit"
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        ' SqlDataSource_branches is not in this content control but at the top level of the user
        ' control. The combo still finds it by ID because the lookup climbs through the enclosing
        ' naming containers. Its ValueField tr_unit is the units id alias, so the selected value
        ' is a unit id. The list holds only units that unit_item links to the current @item_id.
        ctrl.DataSourceID = "SqlDataSource_branches"
        ctrl.TextField = "name"
        ctrl.ValueField = "tr_unit"
        ctrl.EnableCallbackMode = True
        ' Ten items are fetched per callback page.
        ctrl.CallbackPageSize = 10
        ctrl.IncrementalFilteringMode = CType(1, IncrementalFilteringMode)
        __BuildControl__control42(ctrl.ClientSideEvents)
        __BuildControl__control43(ctrl.ValidationSettings)
        ' Removing before adding leaves exactly one subscription on this control. In callback mode
        ' these events fire when the combo needs the item for its current value and when it needs
        ' items matching typed text.
        RemoveHandler ctrl.ItemRequestedByValue, AddressOf Me.tr_unit_ItemRequestedByValue
        AddHandler ctrl.ItemRequestedByValue, AddressOf Me.tr_unit_ItemRequestedByValue
        RemoveHandler ctrl.ItemsRequestedByFilterCondition, AddressOf Me.tr_unit_ItemsRequestedByFilterCondition
        AddHandler ctrl.ItemsRequestedByFilterCondition, AddressOf Me.tr_unit_ItemsRequestedByFilterCondition
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         "))
        Dim comboBox As BootstrapComboBox = __BuildControltr_unit()
        parser.AddParsedSubObject(comboBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control41()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "الوحدة"
        ctrl.FieldName = "tr_unit"
        ctrl.ColSpanMd = 4
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
        __BuildControl__control40(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control49(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control49(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControltr_qty() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        tr_qty = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tr_qty"
        ctrl.ClientInstanceName = "tr_qty"
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        ctrl.SpinButtons.ShowIncrementButtons = False
        Dim bits(3) As Integer
        ' A zero increment plus hidden buttons leave typing as the only way to change the
        ' quantity.
        ctrl.Increment = New Decimal(bits)
        ' tr_qty never gets a Number, so it starts with no value. Because it is required and in
        ' entryGroup, a blank quantity fails that group's validation.
        __BuildControl__control48(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         "))
        Dim spinEdit As BootstrapSpinEdit = __BuildControltr_qty()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control47()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "الكمية"
        ctrl.FieldName = "qty"
        ctrl.ColSpanMd = 4
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
        __BuildControl__control46(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlremarks() As BootstrapTextBox
        Dim ctrl As New BootstrapTextBox()
        remarks = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "remarks"
        ' remarks has no validation settings, so it may be left empty. It is the only rendered
        ' editor in the remarks item, because amount next to it is not visible.
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        ctrl.ClientInstanceName = "remarks"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As BootstrapSpinButtons)
        __ctrl.ShowIncrementButtons = True
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlamount() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        amount = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "amount"
        Dim bits(3) As Integer
        ' Number is set to zero so amount holds a definite value from the start. No client editor
        ' exists through which it could be filled.
        ctrl.Number = New Decimal(bits)
        ctrl.Width = New Unit(100.0, UnitType.Percentage)
        ctrl.ClientInstanceName = "amount"
        ' Not rendered at all, so no client-side amount object exists and its value is kept only
        ' on the server.
        ctrl.Visible = False
        __BuildControl__control53(ctrl.SpinButtons)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim textBox As BootstrapTextBox = __BuildControlremarks()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim spinEdit As BootstrapSpinEdit = __BuildControlamount()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control52()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "ملاحظات"
        ctrl.FieldName = "remarks"
        ctrl.HorizontalAlign = CType(2, FormLayoutHorizontalAlign)
        ' Remarks spans 8 columns and the p_id item spans 4, together one full row.
        ctrl.ColSpanMd = 8
        __BuildControl__control51(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltr_id() As BootstrapTextBox
        Dim ctrl As New BootstrapTextBox()
        tr_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tr_id"
        ' Hidden but rendered, so script can still read and set tr_id.
        ctrl.ClientVisible = False
        ctrl.ClientInstanceName = "tr_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                      " & vbCrLf & "                                        "))
        Dim textBox As BootstrapTextBox = __BuildControltr_id()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         " & vbCrLf & "                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control56()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ' An empty caption leaves this item without label text. The item exists to hold the hidden
        ' tr_id editor in the last 4 columns of the remarks row.
        ctrl.Caption = ""
        ' p_id matches the a.id p_id alias in SqlDataSource1.
        ctrl.FieldName = "p_id"
        ctrl.ColSpanMd = 4
        __BuildControl__control55(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlh_item_id() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        h_item_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "h_item_id"
        ' h_item_id is built inside the callback panel, unlike hf and the other hidden fields
        ' added at the end of the tree. Each panel callback therefore re-renders it together with
        ' the grid and the form editors.
        ctrl.ClientInstanceName = "h_item_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_tax() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_tax = ctrl
        ctrl.ID = "SqlDataSource_tax"
        ' Lists active taxes in id order, with tax_id repeating id under another name for a
        ' control that binds by that field. The query has no parameters, so every company and
        ' session receives the same tax rows.
        ctrl.SelectCommand = "select id,name,id tax_id from tax where is_active=1 order by id"
        ctrl.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), CultureInfo.CurrentCulture)
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxHint1() As ASPxHint
        Dim ctrl As New ASPxHint()
        ASPxHint1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxHint1"
        ' Only the client name is set here. This declaration gives the hint no target element and
        ' no content.
        ctrl.ClientInstanceName = "ASPxHint1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        ' Client handler names are looked up as global functions when each event fires. Renaming
        ' one here without its script fails only at runtime.
        __ctrl.Init = "OnInit"
        __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
        __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
        __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
        __ctrl.FocusedCellChanging = "FocusedCellChanging"
        __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
        __ctrl.FocusedRowChanged = "onFocusedRowChanged"
        __ctrl.RowClick = "onRowClick"
        ' The body holds only commented lines, so starting a callback runs nothing.
        __ctrl.BeginCallback = "function(s, e) {" & vbCrLf &
            New String(ControlChars.Tab, 15) & "//alert('start:'+isNewClicked);" & vbCrLf &
            New String(ControlChars.Tab, 15) & "//isNewClicked-true;" & vbCrLf &
            New String(ControlChars.Tab, 15) & "}"
        ' EndCallback_gv runs after every callback of the grid itself, such as paging or saving
        ' batch changes. It is separate from EndCallback_panel, which runs only after callbacks of
        ' ASPxCallbackPanel1.
        __ctrl.EndCallback = "EndCallback_gv"
        ' Only the item_help button acts. index is assigned without var, so it becomes a page-wide
        ' global, set before get_qty_price runs.
        __ctrl.CustomButtonClick = "function(s, e) {  " & vbCrLf &
            "            //alert(e.buttonID);" & vbCrLf &
            "        if(e.buttonID == 'item_help'){  " & vbCrLf &
            "          //  alert('get_qty_price');" & vbCrLf &
            "            index = e.visibleIndex;" & vbCrLf &
            "                              get_qty_price();" & vbCrLf &
            "                         }  " & vbCrLf &
            "    }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As BootstrapGridViewEditingSettings)
        ' Batch mode keeps edits in the browser until they are saved. The server then gets all
        ' inserted, updated and deleted rows together in one BatchUpdate event.
        __ctrl.Mode = GridViewEditingMode.Batch
        ' New rows appear below the existing ones. Because id is hidden and read-only, a row added
        ' on the client has no visible key while it waits in the batch.
        __ctrl.NewItemRowPosition = GridViewNewItemRowPosition.Bottom
        ' With this prompt off, refreshing or leaving the grid drops unsaved batch edits silently.
        __ctrl.BatchEditSettings.ShowConfirmOnLosingChanges = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As BootstrapGridViewSettings)
        ' The footer row must be shown for the footer templates to appear. btnAdd in the command
        ' column, btnRefresh under the barcode column and labelSum under the total column all live
        ' in it, so hiding the footer removes all three.
        __ctrl.ShowFooter = True
        __ctrl.ShowStatusBar = CType(1, GridViewStatusBarMode)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As BootstrapGridViewPagerSettings)
        __ctrl.Mode = GridViewPagerMode.ShowPager
        ' Five rows per page.
        __ctrl.PageSize = 5
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
        ' ConfirmDelete asks the user before a row is deleted. In batch mode the deleted row then
        ' stays a pending change until the batch is saved, like every other edit.
        __ctrl.ConfirmDelete = True
        ' No row is kept as focused. Row clicks still reach the client through onRowClick, which
        ' does not depend on focus.
        __ctrl.AllowFocusedRow = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(ByVal __ctrl As BootstrapGridViewDataSecuritySettings)
        ' The grid rejects any insert, edit or delete whose right is off, so all three must stay
        ' on for batch saves.
        __ctrl.AllowInsert = True
        __ctrl.AllowDelete = True
        __ctrl.AllowEdit = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control70(ByVal __ctrl As ButtonClientSideEvents)
        ' new_row is a global client function, and the button only calls it. With AutoPostBack
        ' False below, no server click or postback follows.
        __ctrl.Click = "function(s,e) { new_row(); }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As BootstrapButton
        Dim ctrl As New BootstrapButton()
        ' The button lives inside a footer template. Setting Me as its template control resolves
        ' its Load handler and paths against this control.
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnAdd"
        ' The empty text leaves only the fa-plus icon on the button. The client name btnAdd is how
        ' script reaches it.
        ctrl.Text = ""
        ctrl.ClientInstanceName = "btnAdd"
        ctrl.AutoPostBack = False
        ctrl.CssClasses.Icon = "fa fa-plus"
        ctrl.SettingsBootstrap.RenderOption = CType(8, BootstrapRenderOption)
        __BuildControl__control70(ctrl.ClientSideEvents)
        ' Load runs for each footer instance created, not once per page.
        RemoveHandler ctrl.Load, AddressOf Me.btnAdd_Load
        AddHandler ctrl.Load, AddressOf Me.btnAdd_Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control68(ByVal __ctrl As Control)
        ' Runs each time the grid instantiates the command column's footer, with the footer cell
        ' as the container. A fresh btnAdd is built on every run and no field of this class keeps
        ' it. Code can reach it only through its client name or by searching that footer
        ' container.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & New String(ControlChars.Tab, 17)))
        Dim button As BootstrapButton = __BuildControl__control69()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & New String(ControlChars.Tab, 16)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlitem_help() As BootstrapGridViewCommandColumnCustomButton
        Dim ctrl As New BootstrapGridViewCommandColumnCustomButton()
        item_help = ctrl
        ' The grid's CustomButtonClick script compares e.buttonID with 'item_help'. Renaming this
        ' ID without changing that script makes the button do nothing.
        ctrl.ID = "item_help"
        ctrl.Text = " "
        ctrl.IconCssClass = "fa fa-question"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As BootstrapGridViewCommandColumnCustomButtonCollection)
        Dim button As BootstrapGridViewCommandColumnCustomButton = __BuildControlitem_help()
        Dim buttons(0) As BootstrapGridViewCommandColumnCustomButton
        buttons(0) = button
        ' CustomButtons.Add takes an array, so this one-element array adds just item_help. It is
        ' the only custom button of the column.
        __ctrl.Add(buttons)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As BootstrapGridViewCommandColumn
        Dim ctrl As New BootstrapGridViewCommandColumn()
        ' The footer is built by this method when the grid renders its footer, so btnAdd exists
        ' only inside that footer.
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control68))
        ' VisibleIndex 0 puts this narrow 20-pixel column first. It shows the item_help button in
        ' each row and btnAdd in the footer. With ShowNewButtonInHeader False, its header has no
        ' New button.
        ctrl.VisibleIndex = 0
        ctrl.ShowNewButtonInHeader = False
        ctrl.Width = New Unit(20.0, UnitType.Pixel)
        ' myClass is also set on the delete command column, so a style for that class affects both
        ' command columns.
        ctrl.CssClasses.Cell = "myClass"
        __BuildControl__control71(ctrl.CustomButtons)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control73(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ' Hidden and read-only, so the key is never edited and stays out of the edit form.
        ctrl.FieldName = "id"
        ctrl.ReadOnly = True
        ctrl.VisibleIndex = 1
        ctrl.Visible = False
        __BuildControl__control73(ctrl.SettingsEditForm)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As TextBoxClientSideEvents)
        ' OnLostFocus is looked up as a global client function. The hidden selected check column
        ' wires the same name to CheckedChanged, so the function is called with a text editor as
        ' sender here and a check box there.
        __ctrl.LostFocus = "OnLostFocus"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control75(ByVal __ctrl As BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "remark"
        __BuildControl__control76(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "ملاحظات"
        ctrl.FieldName = "remark"
        ctrl.VisibleIndex = 8
        __BuildControl__control75(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal __ctrl As ButtonClientSideEvents)
        ' The click only calls the global refresh_gv. Since AutoPostBack is False below, nothing
        ' goes to the server unless refresh_gv itself starts a request.
        __ctrl.Click = "function(s,e) { " & vbCrLf &
            "                                                    " & vbCrLf &
            New String(ControlChars.Tab, 16) & "refresh_gv();" & vbCrLf &
            "                                                    " & vbCrLf &
            "                                                    }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As BootstrapButton
        Dim ctrl As New BootstrapButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnRefresh"
        ctrl.Text = ""
        ctrl.ClientInstanceName = "btnRefresh"
        ctrl.AutoPostBack = False
        ctrl.CssClasses.Icon = "fa fa-refresh"
        ctrl.SettingsBootstrap.RenderOption = CType(8, BootstrapRenderOption)
        __BuildControl__control80(ctrl.ClientSideEvents)
        RemoveHandler ctrl.Load, AddressOf Me.btnRefresh_Load
        AddHandler ctrl.Load, AddressOf Me.btnRefresh_Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 17)))
        Dim button As BootstrapButton = __BuildControl__control79()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 16)))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control82(ByVal __ctrl As TextBoxClientSideEvents)
        ' OnLost, a different global name from OnLostFocus, runs when the barcode cell editor
        ' loses focus.
        __ctrl.LostFocus = "OnLost"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As BootstrapTextBoxProperties)
        ' In batch edit mode a column uses a single editor for all its cells. barcode therefore
        ' names that one shared editor, and script reaches the cell being edited through it. The
        ' same holds for remark, item_id, unit_id, item_price, item_date, qty and item_total
        ' below.
        __ctrl.ClientInstanceName = "barcode"
        __BuildControl__control82(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ' The barcode column's footer holds btnRefresh, whose click calls refresh_gv in the
        ' browser.
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control78))
        ctrl.Caption = "الباركود"
        ' VisibleIndex 1 puts barcode right after the command column. Its value comes from the
        ' unit_item subselect in SqlDataSource_gv for the row's item and unit, so a row whose unit
        ' has no barcode there shows an empty cell.
        ctrl.VisibleIndex = 1
        ctrl.FieldName = "barcode"
        __BuildControl__control81(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As DataBoundLiteralControl
        ' Two static strings surround one bound string, so the item name is written between the
        ' opening h6 and its closing tag.
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ' TemplateControl is set to this control, so Eval in the bind handler resolves through
        ' this control while the combo binds each item.
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & New String(ControlChars.Tab, 18) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf &
            New String(ControlChars.Tab, 19) & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
            New String(ControlChars.Tab, 20) & "<h6 class=""m-0"">")
        ctrl.SetStaticString(1, " </h6>" & vbCrLf &
            New String(ControlChars.Tab, 19) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 18) & "</div>" & vbCrLf &
            New String(ControlChars.Tab, 17))
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control86
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs once for each combo item as the item template binds. The bound name is HTML-encoded, so
    ''' a name such as A&amp;B is written as A&amp;amp;B and shows literally inside the h6 instead
    ''' of being read as markup. The cast to ListEditItemTemplateContainer throws if this literal is
    ''' ever bound inside another kind of container.
    ''' </summary>
    Public Sub __DataBind__control86(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As ListEditItemTemplateContainer = CType(ctrl.BindingContainer, ListEditItemTemplateContainer)
        ' Eval reads the name of the combo item being rendered.
        ctrl.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Eval("name"), CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control85(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control86()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control87(ByVal __ctrl As BootstrapEditorValidationSettings)
        ' Each cell editor of this grid is required but sets no ValidationGroup. These rules are
        ' separate from entryGroup and are not checked when that group is validated.
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control88(ByVal __ctrl As ComboBoxClientSideEvents)
        __ctrl.SelectedIndexChanged = "item_choose"
        ' Acts only when the first list item is selected. Other selections reach the server logic
        ' through item_choose.
        __ctrl.TextChanged = "function(s, e) {" & vbCrLf &
            "        //alert('TextChanged:'+s.GetSelectedIndex());" & vbCrLf &
            "        if(s.GetSelectedIndex()==0) {" & vbCrLf &
            "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
            "        }" & vbCrLf &
            "                     }"
        ' Runs only on Enter with a value present. After the first-item case it always calls
        ' OnLostFocus_item2.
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

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As BootstrapComboBoxProperties)
        ' The item template replaces each list item's default text with the h6 block from
        ' __BuildControl__control86. That block is filled with the item name when the item binds.
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control85))
        __ctrl.DropDownStyle = DropDownStyle.DropDownList
        ' SqlDataSource_items lives at this control's top level. It filters items by the session
        ' comp_id and is_active=1, the same filter as the product combo's SqlDataSource_accounts,
        ' but unlike that source it has no ORDER BY.
        __ctrl.DataSourceID = "SqlDataSource_items"
        __ctrl.TextField = "name"
        ' item_id here is the id alias from SqlDataSource_items.
        __ctrl.ValueField = "item_id"
        __ctrl.ClientInstanceName = "item_id"
        ' A zero delay filters on every keystroke. In callback mode each keystroke is a request to
        ' the server.
        __ctrl.IncrementalFilteringDelay = 0
        ' Twenty items are fetched per callback page, twice the page size used by tr_unit.
        __ctrl.CallbackPageSize = 20
        __ctrl.EnableCallbackMode = True
        __BuildControl__control87(__ctrl.ValidationSettings)
        __BuildControl__control88(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control89(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
        ' Filtering matches typed text contained in the shown name, not the numeric item_id.
        __ctrl.FilterMode = ColumnFilterMode.DisplayText
        __ctrl.AutoFilterCondition = AutoFilterCondition.Contains
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ' The cell stores the row's numeric item_id from SqlDataSource_gv. The combo shows the
        ' name of the SqlDataSource_items row with that id.
        ctrl.FieldName = "item_id"
        ctrl.Caption = "إسم الصنف"
        ctrl.VisibleIndex = 2
        __BuildControl__control84(ctrl.PropertiesComboBox)
        __BuildControl__control89(ctrl.Settings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As BootstrapGridViewCommandColumn
        Dim ctrl As New BootstrapGridViewCommandColumn()
        ' Delete is the only command shown. VisibleIndex 9 makes this the last visible column, and
        ' the Name command sets it apart from the first command column, which has no Name.
        ctrl.ShowDeleteButton = True
        ctrl.Width = New Unit(30.0, UnitType.Pixel)
        ctrl.CssClasses.Cell = "myClass"
        ctrl.ButtonRenderMode = CType(2, GridCommandButtonRenderMode)
        ctrl.VisibleIndex = 9
        ctrl.Name = "command"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control93(ByVal __ctrl As ComboBoxClientSideEvents)
        ' Both blur and selection set unit_focus and call update_qty_price. Picking a unit and
        ' then leaving the editor therefore runs it twice.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                    //alert(br_name.GetValue());" & vbCrLf &
            "                    unit_focus=true; update_qty_price();" & vbCrLf &
            "                     }"
        __ctrl.SelectedIndexChanged = "function(s,e){" & vbCrLf &
            New String(ControlChars.Tab, 18) & "unit_focus=true; update_qty_price();" & vbCrLf &
            New String(ControlChars.Tab, 18) & "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control94(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control92(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.TextField = "name"
        ' In SqlDataSource_units the unit_id field is b.name, so the stored value is the unit's
        ' name. That matches the name SqlDataSource_gv returns under unit_id, and switching either
        ' side to ids would break the match.
        __ctrl.ValueField = "unit_id"
        __ctrl.ClientInstanceName = "unit_id"
        ' SqlDataSource_units lives at the top level of this control and is found by ID from
        ' inside the grid column.
        __ctrl.DataSourceID = "SqlDataSource_units"
        __BuildControl__control93(__ctrl.ClientSideEvents)
        __BuildControl__control94(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "الوحدة"
        ctrl.VisibleIndex = 3
        ctrl.FieldName = "unit_id"
        __BuildControl__control92(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control97(ByVal __ctrl As SpinEditClientSideEvents)
        ' update_total runs when the price cell loses focus. The qty and total cells call the same
        ' client function, so editing any of the three recomputes through one path.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                      update_total();" & vbCrLf &
            "                     }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control98(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control96(ByVal __ctrl As BootstrapSpinEditProperties)
        ' item_price is the client name of the shared price editor. The value it shows comes from
        ' SqlDataSource_gv as price times u_val, not the stored price alone.
        __ctrl.ClientInstanceName = "item_price"
        __BuildControl__control97(__ctrl.ClientSideEvents)
        __BuildControl__control98(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As BootstrapGridViewSpinEditColumn
        Dim ctrl As New BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "سعر الوحدة"
        ' VisibleIndex 5 places the price after qty at 4. Index 6 is unused, so the total column
        ' follows at 7.
        ctrl.VisibleIndex = 5
        ctrl.FieldName = "item_price"
        __BuildControl__control96(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control101(ByVal __ctrl As ComboBoxClientSideEvents)
        ' Leaving the date editor sets end_date_focus and then calls update_qty_price.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                    //alert(br_name.GetValue());" & vbCrLf &
            "                    end_date_focus=true; update_qty_price();" & vbCrLf &
            "                     }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control100(ByVal __ctrl As BootstrapComboBoxProperties)
        ' Text and value are both the date as text. SqlDataSource_gv returns '' for a missing
        ' e_date, so the value held is a string, never a date.
        __ctrl.DataSourceID = "SqlDataSource_end_date"
        __ctrl.TextField = "item_date"
        __ctrl.ValueField = "item_date"
        __ctrl.ClientInstanceName = "item_date"
        __BuildControl__control101(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "تاريخ الإنتهاء"
        ctrl.Visible = False
        ctrl.VisibleIndex = 4
        ctrl.FieldName = "item_date"
        __BuildControl__control100(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control104(ByVal __ctrl As BootstrapSpinButtons)
        ' With spin buttons hidden, the info button is the only button shown in the cell. Its
        ' click calls get_qty_price.
        __ctrl.ShowIncrementButtons = False
        __ctrl.ClientVisible = False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As BootstrapEditButton
        Dim ctrl As New BootstrapEditButton()
        ' With empty text, only the info icon shows on the button, and the tooltip is its only
        ' label.
        ctrl.ToolTip = "المتوفرة"
        ctrl.Text = ""
        ctrl.ButtonCssClass = "d-flex flex-row"
        ctrl.SettingsBootstrap.RenderOption = CType(5, BootstrapRenderOption)
        ctrl.IconCssClass = "fa fa-info p-0 m-0"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control105(ByVal __ctrl As BootstrapEditButtonCollection)
        Dim button As BootstrapEditButton = __BuildControl__control106()
        __ctrl.Add(button)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control107(ByVal __ctrl As SpinEditClientSideEvents)
        ' Leaving the qty cell calls update_total, as the price and total cells do.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                      update_total();" & vbCrLf &
            "                     }"
        ' The info button calls get_qty_price without assigning the global index. The grid's
        ' item_help script sets index first, but after this button the global keeps whatever value
        ' it last held.
        __ctrl.ButtonClick = "function(s, e) {" & vbCrLf &
            "                    get_qty_price();" & vbCrLf &
            "                     }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control108(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control103(ByVal __ctrl As BootstrapSpinEditProperties)
        ' "g" shows the number without fixed decimals, so 2.50 appears as 2.5.
        __ctrl.DisplayFormatString = "g"
        __ctrl.ClientInstanceName = "qty"
        ' A fixed 100-pixel width, unlike the percentage widths used by the form editors.
        __ctrl.Width = New Unit(100.0, UnitType.Pixel)
        __BuildControl__control104(__ctrl.SpinButtons)
        __BuildControl__control105(__ctrl.Buttons)
        __BuildControl__control107(__ctrl.ClientSideEvents)
        __BuildControl__control108(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As BootstrapGridViewSpinEditColumn
        Dim ctrl As New BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "الكمية"
        ctrl.FieldName = "qty"
        ctrl.VisibleIndex = 4
        __BuildControl__control103(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As ASPxLabel
        Dim ctrl As New ASPxLabel()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "labelSum"
        ctrl.ClientInstanceName = "labelSum"
        ' These classes right-align the total and make it bold. The div around the label in the
        ' footer is right-aligned as well.
        ctrl.CssClass = "text-right fw-bold"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control111
        Return ctrl
    End Function

    Public Sub __DataBinding__control111(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As ASPxLabel = CType(sender, ASPxLabel)
        ' The cast requires the label to be bound inside a grid footer cell and throws otherwise.
        Dim container As GridViewFooterCellTemplateContainer = CType(ctrl.BindingContainer, GridViewFooterCellTemplateContainer)
        ' The text is set only when the footer binds on the server. Edits made in the browser do
        ' not change it until the next bind.
        ctrl.Text = Convert.ToString(GetTotalSummaryValue1(), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 17) & "<div class=""text-right"">" & vbCrLf & New String(ControlChars.Tab, 18)))
        Dim label As ASPxLabel = __BuildControl__control111()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 17) & "</div>" & vbCrLf & New String(ControlChars.Tab, 16)))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control113(ByVal __ctrl As SpinEditClientSideEvents)
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                      update_total();" & vbCrLf &
            "                     }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control112(ByVal __ctrl As BootstrapSpinEditProperties)
        ' item_total is an editable cell whose LostFocus also calls update_total, although
        ' SqlDataSource_gv computes it as qty times item_price.
        __ctrl.ClientInstanceName = "item_total"
        __ctrl.DisplayFormatString = "g"
        __BuildControl__control113(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As BootstrapGridViewSpinEditColumn
        Dim ctrl As New BootstrapGridViewSpinEditColumn()
        ' The total column's footer holds labelSum. Its text is set from GetTotalSummaryValue1
        ' when the footer binds.
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control110))
        ctrl.Caption = "المجموع"
        ctrl.FieldName = "item_total"
        ctrl.VisibleIndex = 7
        __BuildControl__control112(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control116(ByVal __ctrl As CheckEditClientSideEvents)
        __ctrl.CheckedChanged = "OnLostFocus"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control115(ByVal __ctrl As BootstrapCheckBoxProperties)
        __ctrl.ClientInstanceName = "remark"
        __BuildControl__control116(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As BootstrapGridViewCheckColumn
        Dim ctrl As New BootstrapGridViewCheckColumn()
        ctrl.Caption = "حدد"
        ctrl.FieldName = "selected"
        ' Hidden. SqlDataSource_gv returns the constant 1 as selected for every row, so the column
        ' carries the same value on each row.
        ctrl.Visible = False
        ctrl.VisibleIndex = 13
        __BuildControl__control115(ctrl.PropertiesCheckEdit)
        Return ctrl
    End Function

    ''' <summary>
    ''' Columns display by VisibleIndex, not by the order added: command 0, barcode 1, item 2, unit
    ''' 3, qty 4, price 5, total 7, remark 8, delete 9. id, item_date and selected are hidden. qty
    ''' and item_date share index 4, which matters only if item_date is shown again.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim column1 As BootstrapGridViewCommandColumn = __BuildControl__control67()
        __ctrl.Add(column1)
        Dim column2 As BootstrapGridViewTextColumn = __BuildControl__control72()
        __ctrl.Add(column2)
        Dim column3 As BootstrapGridViewTextColumn = __BuildControl__control74()
        __ctrl.Add(column3)
        Dim column4 As BootstrapGridViewTextColumn = __BuildControl__control77()
        __ctrl.Add(column4)
        Dim column5 As BootstrapGridViewComboBoxColumn = __BuildControl__control83()
        __ctrl.Add(column5)
        Dim column6 As BootstrapGridViewCommandColumn = __BuildControl__control90()
        __ctrl.Add(column6)
        Dim column7 As BootstrapGridViewComboBoxColumn = __BuildControl__control91()
        __ctrl.Add(column7)
        Dim column8 As BootstrapGridViewSpinEditColumn = __BuildControl__control95()
        __ctrl.Add(column8)
        Dim column9 As BootstrapGridViewComboBoxColumn = __BuildControl__control99()
        __ctrl.Add(column9)
        Dim column10 As BootstrapGridViewSpinEditColumn = __BuildControl__control102()
        __ctrl.Add(column10)
        Dim column11 As BootstrapGridViewSpinEditColumn = __BuildControl__control109()
        __ctrl.Add(column11)
        Dim column12 As BootstrapGridViewCheckColumn = __BuildControl__control114()
        __ctrl.Add(column12)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As ASPxSummaryItem
        Dim ctrl As New ASPxSummaryItem()
        ' The summary adds up the rounded item_total values of the rows the grid holds. For
        ' example, rows with totals 90 and 12.5 give a summary of 102.5.
        ctrl.FieldName = "item_total"
        ' Sums item_total over the grid's rows. The tag C1_Sum names this summary item.
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ctrl.Tag = "C1_Sum"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control117(ByVal __ctrl As ASPxSummaryItemCollection)
        Dim summaryItem As ASPxSummaryItem = __BuildControl__control118()
        __ctrl.Add(summaryItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim ctrl As New BootstrapGridView()
        ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ' With automatic columns off, only the twelve columns added in __BuildControl__control66
        ' exist. Other fields of SqlDataSource_gv, such as price, u_val or u_cost2, are loaded
        ' with the rows but get no column.
        ctrl.AutoGenerateColumns = False
        ctrl.ClientInstanceName = "ASPxGridView1"
        ctrl.SettingsText.Title = "أصناف الفاتورة"
        ' With the rows cache off, the grid selects from SqlDataSource_gv again on each callback
        ' instead of restoring rows from state. The session parameters are therefore read every
        ' time.
        ctrl.EnableRowsCache = False
        ctrl.Settings.ShowTitlePanel = True
        ctrl.CssClasses.PanelBodyTop = "p-0 m-0"
        ' SqlDataSource_gv sits at this control's top level, outside the callback panel, and the
        ' grid finds it by ID.
        ctrl.DataSourceID = "SqlDataSource_gv"
        ' The key "id" is items_temp.no_ under the alias in SqlDataSource_gv. Batch updates and
        ' deletes identify rows by that number, not by a table id.
        ctrl.KeyFieldName = "id"
        __BuildControl__control60(ctrl.ClientSideEvents)
        __BuildControl__control61(ctrl.SettingsEditing)
        __BuildControl__control62(ctrl.Settings)
        __BuildControl__control63(ctrl.SettingsPager)
        __BuildControl__control64(ctrl.SettingsBehavior)
        __BuildControl__control65(ctrl.SettingsDataSecurity)
        __BuildControl__control66(ctrl.Columns)
        ' TotalSummary holds a single item, the item_total sum.
        __BuildControl__control117(ctrl.TotalSummary)
        RemoveHandler ctrl.RowDeleted, AddressOf Me.ASPxGridView1_RowDeleted
        AddHandler ctrl.RowDeleted, AddressOf Me.ASPxGridView1_RowDeleted
        RemoveHandler ctrl.RowDeleting, AddressOf Me.ASPxGridView1_RowDeleting
        AddHandler ctrl.RowDeleting, AddressOf Me.ASPxGridView1_RowDeleting
        RemoveHandler ctrl.BatchUpdate, AddressOf Me.ASPxGridView1_BatchUpdate
        AddHandler ctrl.BatchUpdate, AddressOf Me.ASPxGridView1_BatchUpdate
        RemoveHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
        AddHandler ctrl.InitNewRow, AddressOf Me.ASPxGridView1_InitNewRow
        RemoveHandler ctrl.RowValidating, AddressOf Me.ASPxGridView1_RowValidating
        AddHandler ctrl.RowValidating, AddressOf Me.ASPxGridView1_RowValidating
        RemoveHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
        AddHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler ctrl.CustomButtonInitialize, AddressOf Me.ASPxGridView1_CustomButtonInitialize
        AddHandler ctrl.CustomButtonInitialize, AddressOf Me.ASPxGridView1_CustomButtonInitialize
        RemoveHandler ctrl.DataBound, AddressOf Me.ASPxGridView1_DataBound
        AddHandler ctrl.DataBound, AddressOf Me.ASPxGridView1_DataBound
        RemoveHandler ctrl.HtmlRowPrepared, AddressOf Me.ASPxGridView1_HtmlRowPrepared
        AddHandler ctrl.HtmlRowPrepared, AddressOf Me.ASPxGridView1_HtmlRowPrepared
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        ' The grid item holds, in order, h_item_id, SqlDataSource_tax, ASPxHint1 and the grid, all
        ' inside the callback panel.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
        Dim hiddenField As ASPxHiddenField = __BuildControlh_item_id()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
        Dim dataSource As SqlDataSource = __BuildControlSqlDataSource_tax()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                     "))
        Dim hint As ASPxHint = __BuildControlASPxHint1()
        parser.AddParsedSubObject(hint)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 13)))
        Dim grid As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control59()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ' ColSpanMd 12 gives the grid a full row of its own, between the remarks row and the cost
        ' group.
        ctrl.ColSpanMd = 12
        ctrl.Caption = ""
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        __BuildControl__control58(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control124(ByVal __ctrl As SpinEditClientSideEvents)
        ' Leaving the field sends callback 2. That re-renders the panel content, which holds the
        ' header, the form layout and the grid.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                   ASPxCallbackPanel1.PerformCallback(2);//update total and rest amount" & vbTab & vbCrLf &
            "  //          }" & vbTab & vbCrLf &
            "}"
        ' Acts only on Enter (key code 13). cbVal is set to 1 when the grid holds unsaved batch
        ' edits and to 0 otherwise, then callback 11 is sent. The server receives that argument as
        ' a string. OnKeyUp is a name local to this function expression, not a global. Pressing
        ' Enter and then leaving the field sends callback 11 and then callback 2.
        __ctrl.KeyUp = "function OnKeyUp(s, e) {" & vbCrLf &
            "  // alert(e.htmlEvent.keyCode);" & vbCrLf &
            "    if (e.htmlEvent.keyCode != 13) return;" & vbCrLf &
            "if(ASPxGridView1.batchEditApi.HasChanges())" & vbCrLf &
            "{" & vbCrLf &
            "//ASPxGridView1.UpdateEdit();" & vbCrLf &
            "hf_change.Set('cbVal', 1);" & vbCrLf &
            "}" & vbCrLf &
            "else" & vbCrLf &
            "{" & vbCrLf &
            "hf_change.Set('cbVal', 0);" & vbCrLf &
            "}" & vbCrLf &
            vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(11);//update total and rest amount" & vbCrLf &
            vbCrLf &
            vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlcost1() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        cost1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "cost1"
        ctrl.ClientInstanceName = "cost1"
        ' The empty box shows the caption text until a value is entered.
        ctrl.NullText = "تكاليف مباشرة"
        ctrl.SpinButtons.ClientVisible = False
        ' A zero increment with hidden spin buttons means only typed values change the cost.
        Dim bits(3) As Integer
        ctrl.Increment = New Decimal(bits)
        __BuildControl__control124(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               " & vbCrLf & "                                                                 "))
        Dim spinEdit As BootstrapSpinEdit = __BuildControlcost1()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control122(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control123()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control125(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "تكاليف مباشرة"
        ctrl.FieldName = "cost1"
        ctrl.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
        ctrl.CaptionSettings.Position = CType(1, DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionPosition)
        ctrl.CaptionSettings.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
        __BuildControl__control122(ctrl.ContentCollection)
        __BuildControl__control125(ctrl.CaptionSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control129(ByVal __ctrl As SpinEditClientSideEvents)
        ' Same as cost1: leaving the field sends callback 2.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                   ASPxCallbackPanel1.PerformCallback(2);//update total and rest amount" & vbTab & vbCrLf &
            "  //          }" & vbTab & vbCrLf &
            "}"
        ' Same Enter handling as cost1. cbVal records whether the grid has unsaved batch edits
        ' before callback 11.
        __ctrl.KeyUp = "function OnKeyUp(s, e) {" & vbCrLf &
            "  // alert(e.htmlEvent.keyCode);" & vbCrLf &
            "    if (e.htmlEvent.keyCode != 13) return;" & vbCrLf &
            "if(ASPxGridView1.batchEditApi.HasChanges())" & vbCrLf &
            "{" & vbCrLf &
            "//ASPxGridView1.UpdateEdit();" & vbCrLf &
            "hf_change.Set('cbVal', 1);" & vbCrLf &
            "}" & vbCrLf &
            "else" & vbCrLf &
            "{" & vbCrLf &
            "hf_change.Set('cbVal', 0);" & vbCrLf &
            "}" & vbCrLf &
            vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(11);//update total and rest amount" & vbCrLf &
            vbCrLf &
            vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlcost2() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        cost2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "cost2"
        ctrl.ClientInstanceName = "cost2"
        ' cost2 is set up like cost1: hidden spin buttons, zero increment, placeholder text, and
        ' the same LostFocus and KeyUp scripts.
        ctrl.SpinButtons.ClientVisible = False
        Dim bits(3) As Integer
        ctrl.Increment = New Decimal(bits)
        ctrl.NullText = "تكاليف صناعية غ.م"
        __BuildControl__control129(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               " & vbCrLf & "                                                                 "))
        Dim spinEdit As BootstrapSpinEdit = __BuildControlcost2()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control127(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control128()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control130(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "تكاليف صناعية غ.م"
        ctrl.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
        ctrl.FieldName = "cost2"
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
        ctrl.CaptionSettings.Position = CType(1, DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionPosition)
        ctrl.CaptionSettings.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
        __BuildControl__control127(ctrl.ContentCollection)
        __BuildControl__control130(ctrl.CaptionSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control134(ByVal __ctrl As SpinEditClientSideEvents)
        ' Same as cost1: leaving the field sends callback 2.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                   ASPxCallbackPanel1.PerformCallback(2);//update total and rest amount" & vbTab & vbCrLf &
            "  //          }" & vbTab & vbCrLf &
            "}"
        ' Same Enter handling as cost1 and cost2.
        __ctrl.KeyUp = "function OnKeyUp(s, e) {" & vbCrLf &
            "  // alert(e.htmlEvent.keyCode);" & vbCrLf &
            "    if (e.htmlEvent.keyCode != 13) return;" & vbCrLf &
            "if(ASPxGridView1.batchEditApi.HasChanges())" & vbCrLf &
            "{" & vbCrLf &
            "//ASPxGridView1.UpdateEdit();" & vbCrLf &
            "hf_change.Set('cbVal', 1);" & vbCrLf &
            "}" & vbCrLf &
            "else" & vbCrLf &
            "{" & vbCrLf &
            "hf_change.Set('cbVal', 0);" & vbCrLf &
            "}" & vbCrLf &
            vbCrLf &
            "ASPxCallbackPanel1.PerformCallback(11);//update total and rest amount" & vbCrLf &
            vbCrLf &
            vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlcost3() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        cost3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "cost3"
        ctrl.ClientInstanceName = "cost3"
        ctrl.SpinButtons.ClientVisible = False
        Dim bits(3) As Integer
        ctrl.Increment = New Decimal(bits)
        ' cost3 follows the same pattern as cost1 and cost2. Its layout item's FieldName matches
        ' the cost3 alias in SqlDataSource1.
        ctrl.NullText = "تكاليف أخرى"
        __BuildControl__control134(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             " & vbCrLf & "                                                                 "))
        Dim spinEdit As BootstrapSpinEdit = __BuildControlcost3()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control132(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control133()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control135(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control131() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "تكاليف أخرى"
        ctrl.FieldName = "cost3"
        ctrl.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
        ctrl.CaptionSettings.Position = CType(1, DevExpress.Web.Bootstrap.BootstrapLayoutItemCaptionPosition)
        ctrl.CaptionSettings.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
        __BuildControl__control132(ctrl.ContentCollection)
        __BuildControl__control135(ctrl.CaptionSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control120(ByVal __ctrl As BootstrapLayoutItemCollection)
        ' The three cost items are added in the order cost1, cost2, cost3, which is the order they
        ' appear inside the cost_t group.
        Dim item1 As BootstrapLayoutItem = __BuildControl__control121()
        __ctrl.Add(item1)
        Dim item2 As BootstrapLayoutItem = __BuildControl__control126()
        __ctrl.Add(item2)
        Dim item3 As BootstrapLayoutItem = __BuildControl__control131()
        __ctrl.Add(item3)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As BootstrapLayoutGroup
        Dim ctrl As New BootstrapLayoutGroup()
        ctrl.Caption = "تكاليف تشغيلية"
        ' cost_t is the group's Name, separate from its caption, for code that looks the group up
        ' by name.
        ctrl.Name = "cost_t"
        ' The cost group spans 8 columns, leaving 4 free on its row.
        ctrl.ColSpanMd = 8
        ctrl.SettingsItemCaptions.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
        ctrl.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
        ctrl.Decoration = CType(0, BootstrapLayoutGroupDecoration)
        ctrl.CssClasses.GroupContent = "p-0 m-0"
        ctrl.CssClasses.GroupHeader = "p-0 m-0"
        ctrl.CssClasses.Group = "p-0 m-0"
        ctrl.CssClasses.GroupContainer = "py-0 m-0"
        __BuildControl__control120(ctrl.Items)
        Return ctrl
    End Function

    ''' <summary>
    ''' Each of the first six items spans 4 of 12 columns. Reference, date and currency fill one
    ''' row, and product, unit and quantity fill the next.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As BootstrapLayoutItemCollection)
        Dim item1 As BootstrapLayoutItem = __BuildControl__control13()
        __ctrl.Add(item1)
        Dim item2 As BootstrapLayoutItem = __BuildControl__control19()
        __ctrl.Add(item2)
        Dim item3 As BootstrapLayoutItem = __BuildControl__control25()
        __ctrl.Add(item3)
        Dim item4 As BootstrapLayoutItem = __BuildControl__control31()
        __ctrl.Add(item4)
        Dim item5 As BootstrapLayoutItem = __BuildControl__control39()
        __ctrl.Add(item5)
        Dim item6 As BootstrapLayoutItem = __BuildControl__control45()
        __ctrl.Add(item6)
        Dim item7 As BootstrapLayoutItem = __BuildControl__control50()
        __ctrl.Add(item7)
        Dim item8 As BootstrapLayoutItem = __BuildControl__control54()
        __ctrl.Add(item8)
        Dim item9 As BootstrapLayoutItem = __BuildControl__control57()
        __ctrl.Add(item9)
        Dim group As BootstrapLayoutGroup = __BuildControl__control119()
        __ctrl.Add(group)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control136(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = CType(0, FormLayoutHorizontalAlign)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As BootstrapLayoutGroup
        Dim ctrl As New BootstrapLayoutGroup()
        ctrl.Caption = "تصميم المنتج"
        ctrl.Name = "form_title"
        ' ColSpanMd and ColSpanSm are both 12, so this group spans the full width on small and
        ' medium screens and its items divide that full 12-column width.
        ctrl.ColSpanMd = 12
        ctrl.ColSpanSm = 12
        ctrl.CssClasses.Group = "p-0 m-0"
        ctrl.CssClasses.GroupContainer = "p-0 m-0"
        ctrl.CssClasses.GroupContent = "p-0 m-0"
        ctrl.HorizontalAlign = CType(2, FormLayoutHorizontalAlign)
        ctrl.Decoration = CType(0, BootstrapLayoutGroupDecoration)
        __BuildControl__control12(ctrl.Items)
        __BuildControl__control136(ctrl.SettingsItemCaptions)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As BootstrapLayoutItemCollection)
        ' The hidden id item is added first and outside the form_title group, so it takes no space
        ' in that group's rows.
        Dim item As BootstrapLayoutItem = __BuildControl__control8()
        __ctrl.Add(item)
        Dim group As BootstrapLayoutGroup = __BuildControl__control11()
        __ctrl.Add(group)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control137(ByVal __ctrl As BootstrapLayoutGroupItemSettings)
        __ctrl.HorizontalAlign = CType(2, FormLayoutHorizontalAlign)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxFormLayout1() As BootstrapFormLayout
        Dim ctrl As New BootstrapFormLayout()
        ASPxFormLayout1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1"
        ' A 98 percent width leaves a small margin inside the panel's column.
        ctrl.Width = New Unit(98.0, UnitType.Percentage)
        ctrl.ClientInstanceName = "ASPxFormLayout1"
        ctrl.LayoutType = CType(0, DevExpress.Web.Bootstrap.FormLayoutType)
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("OnBootstrapLayoutItemDataBound", "ASPxFormLayout1_LayoutItemDataBound")
        __BuildControl__control6(ctrl.CssClasses)
        __BuildControl__control7(ctrl.Items)
        __BuildControl__control137(ctrl.SettingsItems)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControladd_cash_account() As usercontrols_add_cash_account_ascx
        Dim ctrl As New usercontrols_add_cash_account_ascx()
        add_cash_account = ctrl
        ' add_cash_account is built like header_bill. The four add controls follow the form layout
        ' in the same content control, so they render below it, inside the callback panel.
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_cash_account"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControladd_account() As usercontrols_add_account_ascx
        Dim ctrl As New usercontrols_add_account_ascx()
        add_account = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_account"
        ' AccountAdded raised by the child add_account control runs UserControlChild1_AccountAdded
        ' on this control.
        RemoveHandler ctrl.AccountAdded, AddressOf Me.UserControlChild1_AccountAdded
        AddHandler ctrl.AccountAdded, AddressOf Me.UserControlChild1_AccountAdded
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControladd_item() As usercontrols_add_item_ascx
        Dim ctrl As New usercontrols_add_item_ascx()
        add_item = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_item"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControladd_curr_price() As usercontrols_add_curr_price_ascx
        Dim ctrl As New usercontrols_add_curr_price_ascx()
        add_curr_price = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_curr_price"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        ' The content is added in the order h_comp_id, the fixed-top header block, the form
        ' layout, then the four add controls.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        Dim textBox As BootstrapTextBox = __BuildControlh_comp_id()
        parser.AddParsedSubObject(textBox)
        ' header_bill sits in a fixed-top card, so it stays on screen while the form scrolls.
        parser.AddParsedSubObject(New LiteralControl("    " & vbCrLf & "                " & vbTab & "<div class=""row fixed-top m-0 p-0 card"">" & vbCrLf &
            New String(ControlChars.Tab, 7) & "<div class=""col-12"">" & vbCrLf &
            New String(ControlChars.Tab, 8)))
        Dim headerBill As usercontrols_header_bill_d_ascx = __BuildControlheader_bill()
        parser.AddParsedSubObject(headerBill)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & New String(ControlChars.Tab, 7) & "</div>" & vbCrLf & vbCrLf &
            New String(ControlChars.Tab, 6) & "</div>" & vbCrLf & "    "))
        Dim formLayout As BootstrapFormLayout = __BuildControlASPxFormLayout1()
        parser.AddParsedSubObject(formLayout)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "     " & vbCrLf & "    "))
        Dim addCashAccount As usercontrols_add_cash_account_ascx = __BuildControladd_cash_account()
        parser.AddParsedSubObject(addCashAccount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf))
        Dim addAccount As usercontrols_add_account_ascx = __BuildControladd_account()
        parser.AddParsedSubObject(addAccount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf))
        Dim addItem As usercontrols_add_item_ascx = __BuildControladd_item()
        parser.AddParsedSubObject(addItem)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf))
        Dim addCurrPrice As usercontrols_add_curr_price_ascx = __BuildControladd_curr_price()
        parser.AddParsedSubObject(addCurrPrice)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control5()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
        Dim ctrl As New BootstrapCallbackPanel()
        ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        __BuildControl__control3(ctrl.ClientSideEvents)
        __BuildControl__control4(ctrl.ContentCollection)
        RemoveHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
        ' The server Callback handler gets the argument passed to PerformCallback, which the cost
        ' fields send as 2 or 11. Every callback re-renders all content of the panel.
        AddHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhf() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        ' ASPxHiddenField keeps key and value pairs that client script sets with Set. The pairs
        ' travel to the server with later requests and are read there from the same collection.
        hf = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf"
        ctrl.ClientInstanceName = "hf"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhf_tr_id() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        hf_tr_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ' Each hidden field has its own client name. Script therefore addresses hf, hf_tr_id,
        ' hf_b_tr_id, hf_opt, hf_change, hf_tr_type, hf_end_date, hf_item_price and hf_tax_id as
        ' separate globals with separate contents.
        ctrl.ID = "hf_tr_id"
        ctrl.ClientInstanceName = "hf_tr_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhf_b_tr_id() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        hf_b_tr_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_b_tr_id"
        ctrl.ClientInstanceName = "hf_b_tr_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhf_opt() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        hf_opt = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_opt"
        ctrl.ClientInstanceName = "hf_opt"
        Return ctrl
    End Function

    ''' <summary>
    ''' hf_change carries cbVal from the cost fields' Enter handler. For example, with a grid cell
    ''' edited but not saved, pressing Enter in cost2 sets cbVal to 1 just before callback 11 is
    ''' sent. With no pending edits it sets 0.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhf_change() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        hf_change = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_change"
        ctrl.ClientInstanceName = "hf_change"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhf_tr_type() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        hf_tr_type = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_tr_type"
        ctrl.ClientInstanceName = "hf_tr_type"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhf_end_date() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        hf_end_date = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_end_date"
        ctrl.ClientInstanceName = "hf_end_date"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhf_item_price() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        hf_item_price = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_item_price"
        ctrl.ClientInstanceName = "hf_item_price"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhf_tax_id() As ASPxHiddenField
        Dim ctrl As New ASPxHiddenField()
        hf_tax_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_tax_id"
        ctrl.ClientInstanceName = "hf_tax_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.DefaultValue = "0"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control140() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "session_id"
        ctrl.SessionField = "session_id"
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control141() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "round_"
        ctrl.SessionField = "round_"
        ' With round_ 2, a stored price of 2.345678 comes back as 2.35. With the default 5 it
        ' comes back as 2.34568. The same number of places applies to qty, price, item_price,
        ' item_total, t_val, d_val and u_cost2.
        ctrl.DefaultValue = "5"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    ''' <summary>
    ''' The parameters are added in the order user_id, session_id, round_. Their names match the @
    ''' placeholders in the select, so renaming one side without the other leaves a placeholder
    ''' without a value.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control138(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter1 As SessionParameter = __BuildControl__control139()
        __ctrl.Add(parameter1)
        Dim parameter2 As SessionParameter = __BuildControl__control140()
        __ctrl.Add(parameter2)
        Dim parameter3 As SessionParameter = __BuildControl__control141()
        __ctrl.Add(parameter3)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_gv() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_gv = ctrl
        ' The select uses scalar subselects for unit_id and barcode. PostgreSQL rejects the whole
        ' query if either returns more than one row, so unit_item must hold at most one row per
        ' item and unit. The comma join with currency acts as an inner join, so a row whose
        ' curr_id has no currency row is left out of the grid.
        ctrl.ID = "SqlDataSource_gv"
        ' Rows come only from items_temp for the current user_id and session_id, so each edit
        ' session sees just its own working rows, ordered by no_. Without these session values the
        ' query runs with user 0 and session_id -1. session_id has no Type, so it is passed as a
        ' string. Every amount is rounded to @round_ places, which is five when the session lacks
        ' round_. item_price is price times u_val, and item_total is qty times that. For example,
        ' qty 3, price 2.5 and u_val 12 give item_price 30 and item_total 90.
        ctrl.SelectCommand = "select a.no_ id,a.item_id,round(a.qty,@round_) qty" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & ",round(a.price,@round_) price," & vbCrLf &
            "round(a.price*a.u_val,@round_) item_price," & vbCrLf &
            "round(a.qty*a.price*a.u_val,@round_) item_total," & vbCrLf &
            "(select name from units where id=a.unit_id) unit_id," & vbCrLf &
            "(select barcode from unit_item  where item_id=a.item_id and unit_id=a.unit_id) barcode," & vbCrLf &
            "        a.u_val,a.tax_id,round(a.tax_type_id*a.t_val,@round_) t_val" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & ",a.remark," & vbCrLf &
            "        a.discount_id,round(a.d_val,@round_) d_val," & vbCrLf &
            "c.id curr_name,c.name curr,1 selected,a.e_date,COALESCE(a.e_date::text,'') item_date," & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & "round(a.u_cost2,@round_) u_cost2" & vbCrLf &
            "from items_temp a,currency c" & vbCrLf &
            "where  a.curr_id=c.id" & vbCrLf &
            "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
            " order by a.no_ "
        ' The ::text casts in this and the other selects are PostgreSQL syntax, so the configured
        ' provider must reach a database that accepts that dialect.
        __BuildControl__control138(ctrl.SelectParameters)
        ' Only the provider name is set on this data source. A select needs ConnectionString to
        ' hold a value, so it must be assigned before the grid binds.
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control143() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control142(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As SessionParameter = __BuildControl__control143()
        __ctrl.Add(parameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_items() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_items = ctrl
        ctrl.ID = "SqlDataSource_items"
        ' A null barcode becomes an empty string. Without ORDER BY, items come in whatever order
        ' the database returns.
        ctrl.SelectCommand = "select id,name,id item_id,COALESCE(barcode,'') barcode from items where comp_id=@comp_id and is_active=1 "
        __BuildControl__control142(ctrl.SelectParameters)
        ctrl.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), CultureInfo.CurrentCulture)
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control144(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As System.Web.UI.WebControls.Parameter = __BuildControl__control145()
        __ctrl.Add(parameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_units() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_units = ctrl
        ctrl.ID = "SqlDataSource_units"
        ' @item_id is a plain Parameter with no source. It stays 0 unless code sets it, so the
        ' unit list follows whatever item id is assigned before the select.
        ctrl.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf &
            "        where a.unit_id=b.id and  a.item_id=@item_id"
        __BuildControl__control144(ctrl.SelectParameters)
        ctrl.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), CultureInfo.CurrentCulture)
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control147() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.DefaultValue = "0"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "bill3_tr_id"
        ctrl.SessionField = "bill3_tr_id"
        ctrl.DefaultValue = "-1"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control149() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "tr_type"
        ctrl.SessionField = "tr_type"
        ctrl.DefaultValue = "1"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control146(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter1 As SessionParameter = __BuildControl__control147()
        __ctrl.Add(parameter1)
        Dim parameter2 As SessionParameter = __BuildControl__control148()
        __ctrl.Add(parameter2)
        Dim parameter3 As SessionParameter = __BuildControl__control149()
        __ctrl.Add(parameter3)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource1 = ctrl
        ' The comma joins with currency and companies act as inner joins. A bill whose curr_id has
        ' no currency row, or whose company is not @comp_id, therefore gives no row. As a worked
        ' case, a bill with item_id 42 returns cus_name '42', and one with a null item_id returns
        ' its param2 text unchanged.
        ctrl.ID = "SqlDataSource1"
        ' Loads the bills3 row whose id is @bill3_tr_id for the session company and tr_type.
        ' bill3_tr_id defaults to -1 and tr_type to 1 when the session lacks them. The aliases
        ' p_ref_no, date_, curr, cus_name, tr_unit, qty, remarks, p_id and cost1 to cost3 match
        ' the FieldName values of the form layout items. cus_name and b_id fall back to param2
        ' when the item id or customer lookup is null, and both come back as text.
        ctrl.SelectCommand = "select a.id id, COALESCE((select id::text from customers " & vbCrLf &
            "        where id=a.cus_id and comp_id=a.comp_id),a.param2)" & vbCrLf &
            "        b_id,a.date_ as date_,a.amount,a.d_amount,a.tax_amount,a.remarks,a.cash_id," & vbCrLf &
            "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
            "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf &
            "        a.br_id,a.cus_id,COALESCE(a.item_id::text,a.param2) cus_name,a.discount_id,a.qty" & vbCrLf &
            "        ,a.cost1,a.cost2,a.cost3,a.cost_t,(select name from units where id=a.unit_id) tr_unit,a.curr_price" & vbCrLf &
            "from bills3 a,currency c,companies d " & vbCrLf &
            "where  a.comp_id=d.id" & vbCrLf &
            "and a.curr_id=c.id" & vbCrLf &
            "and d.id=@comp_id and a.id=@bill3_tr_id and a.tr_type=@tr_type"
        ' Parameters are added as comp_id, bill3_tr_id and tr_type, all read from session and
        ' converted to Int32 before the select. The customer, fund_name and tr_unit subselects
        ' must each match at most one row, or PostgreSQL rejects the query.
        __BuildControl__control146(ctrl.SelectParameters)
        ctrl.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), CultureInfo.CurrentCulture)
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control151() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ' This default differs from the 0 used for the item_id parameters of SqlDataSource_units
        ' and SqlDataSource_end_date2.
        ctrl.DefaultValue = "-1"
        ctrl.Name = "item_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control150(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As System.Web.UI.WebControls.Parameter = __BuildControl__control151()
        __ctrl.Add(parameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_branches() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_branches = ctrl
        ctrl.ID = "SqlDataSource_branches"
        ' Lists only the units linked to @item_id in unit_item. The plain Parameter defaults to
        ' -1, and that value is used when nothing sets it.
        ctrl.SelectCommand = "select id as id,id as tr_unit,name from units a where exists(select * from unit_item where item_id=@item_id and unit_id=a.id) order by id"
        __BuildControl__control150(ctrl.SelectParameters)
        ctrl.ConnectionString = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), CultureInfo.CurrentCulture)
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control152(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter As System.Web.UI.WebControls.Parameter = __BuildControl__control153()
        __ctrl.Add(parameter)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_end_date2() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_end_date2 = ctrl
        ctrl.ID = "SqlDataSource_end_date2"
        ' Same join as SqlDataSource_units, except that the unit name is returned under item_date.
        ' With the item_id default of 0, it lists the units linked to item id 0 until code sets
        ' another value.
        ctrl.SelectCommand = "select b.id,b.name,b.name item_date from unit_item a,units b " & vbCrLf &
            "        where a.unit_id=b.id and  a.item_id=@item_id"
        __BuildControl__control152(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control155() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "bill_tr_id"
        ctrl.SessionField = "bill_tr_id"
        ctrl.DefaultValue = "-1"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control156() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_no"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control157() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "br_id"
        ctrl.SessionField = "br_id"
        ctrl.DefaultValue = "0"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control158() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.Name = "tr_type"
        ' This tr_type is a plain parameter and does not come from session, unlike the tr_type of
        ' SqlDataSource1. It stays 1 unless code assigns it.
        ctrl.DefaultValue = "1"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.DefaultValue = "0"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control160() As SessionParameter
        Dim ctrl As New SessionParameter()
        ctrl.Name = "session_id"
        ctrl.SessionField = "session_id"
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control161() As System.Web.UI.WebControls.Parameter
        Dim ctrl As New System.Web.UI.WebControls.Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_id"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    ''' <summary>
    ''' Parameters are added as bill_tr_id, item_no, br_id, tr_type, user_id, session_id and
    ''' item_id. item_no, tr_type and item_id are plain parameters whose defaults 0, 1 and 0 hold
    ''' unless code sets them. The other four come from session, with bill_tr_id and session_id
    ''' falling back to -1 and br_id and user_id to 0.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control154(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
        Dim parameter1 As SessionParameter = __BuildControl__control155()
        __ctrl.Add(parameter1)
        Dim parameter2 As System.Web.UI.WebControls.Parameter = __BuildControl__control156()
        __ctrl.Add(parameter2)
        Dim parameter3 As SessionParameter = __BuildControl__control157()
        __ctrl.Add(parameter3)
        Dim parameter4 As System.Web.UI.WebControls.Parameter = __BuildControl__control158()
        __ctrl.Add(parameter4)
        Dim parameter5 As SessionParameter = __BuildControl__control159()
        __ctrl.Add(parameter5)
        Dim parameter6 As SessionParameter = __BuildControl__control160()
        __ctrl.Add(parameter6)
        Dim parameter7 As System.Web.UI.WebControls.Parameter = __BuildControl__control161()
        __ctrl.Add(parameter7)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_end_date() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        SqlDataSource_end_date = ctrl
        ctrl.ID = "SqlDataSource_end_date"
        ' Arguments to get_item_qty_e_date are positional, so their order must follow the
        ' function's signature. The two false literals are fixed for every call. Rows are kept
        ' only where item_name equals @item_id, and a null item_date becomes ''.
        ctrl.SelectCommand = "select br_id,item_name,item_qty,COALESCE(item_date::text,'') item_date " & vbCrLf &
            "          from get_item_qty_e_date(@bill_tr_id,@item_no,@br_id,@tr_type,false,false,@user_id,@session_id) where item_name=@item_id "
        __BuildControl__control154(ctrl.SelectParameters)
        ' The grid's item_date editor reads this source. Its filter compares item_name with
        ' @item_id, so the rows listed follow whatever item id is set before the select.
        ctrl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_design_edit_ascx)
        ' Children render in the order they are added: the script bundle, then ScriptManager, then
        ' the panel and hidden fields.
        Dim placeHolder As System.Web.UI.WebControls.PlaceHolder = __BuildControl__control2()
        ' Casting this control to IParserAccessor lets AddParsedSubObject append children in
        ' markup order. Each call adds one child to this control's Controls collection.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(placeHolder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim scriptManager As ScriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        ' This literal opens three nested divs that stay open until the last literal closes them.
        ' Every control added in between, including the callback panel, hidden fields and data
        ' sources, sits inside the right-to-left column.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf &
            vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf &
            vbTab & vbTab & "id=""container"">" & vbCrLf & vbCrLf &
            vbTab & vbTab & "<div class=""col-12 w-100 m-0 p-0"" dir=""rtl"" >" & vbCrLf & "    "))
        Dim callbackPanel As BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        ' hf and the hidden fields after it are placed outside the callback panel, so a panel
        ' callback does not re-render them. This is why hf_change keeps its cbVal.
        Dim hiddenField1 As ASPxHiddenField = __BuildControlhf()
        parser.AddParsedSubObject(hiddenField1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "    "))
        Dim hiddenField2 As ASPxHiddenField = __BuildControlhf_tr_id()
        parser.AddParsedSubObject(hiddenField2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim hiddenField3 As ASPxHiddenField = __BuildControlhf_b_tr_id()
        parser.AddParsedSubObject(hiddenField3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim hiddenField4 As ASPxHiddenField = __BuildControlhf_opt()
        parser.AddParsedSubObject(hiddenField4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
        Dim hiddenField5 As ASPxHiddenField = __BuildControlhf_change()
        parser.AddParsedSubObject(hiddenField5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim hiddenField6 As ASPxHiddenField = __BuildControlhf_tr_type()
        parser.AddParsedSubObject(hiddenField6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim hiddenField7 As ASPxHiddenField = __BuildControlhf_end_date()
        parser.AddParsedSubObject(hiddenField7)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim hiddenField8 As ASPxHiddenField = __BuildControlhf_item_price()
        parser.AddParsedSubObject(hiddenField8)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim hiddenField9 As ASPxHiddenField = __BuildControlhf_tax_id()
        parser.AddParsedSubObject(hiddenField9)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbCrLf & vbCrLf & "            " & vbCrLf & "           " & vbCrLf & vbTab & vbTab & vbTab))
        ' The data sources are added at this control's top level, outside the callback panel.
        ' Controls inside the panel still find them by DataSourceID, because the lookup climbs
        ' through the enclosing naming containers up to this control.
        Dim dataSource1 As SqlDataSource = __BuildControlSqlDataSource_gv()
        parser.AddParsedSubObject(dataSource1)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim dataSource2 As SqlDataSource = __BuildControlSqlDataSource_items()
        parser.AddParsedSubObject(dataSource2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
        Dim dataSource3 As SqlDataSource = __BuildControlSqlDataSource_units()
        parser.AddParsedSubObject(dataSource3)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & "    "))
        Dim dataSource4 As SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(dataSource4)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      "))
        Dim dataSource5 As SqlDataSource = __BuildControlSqlDataSource_branches()
        parser.AddParsedSubObject(dataSource5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab))
        Dim dataSource6 As SqlDataSource = __BuildControlSqlDataSource_end_date2()
        parser.AddParsedSubObject(dataSource6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim dataSource7 As SqlDataSource = __BuildControlSqlDataSource_end_date()
        parser.AddParsedSubObject(dataSource7)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "     " & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization runs first, then the tree is built before Init. Every field below is
        ' therefore set before any event handler runs.
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
    End Sub

End Class
End Namespace
