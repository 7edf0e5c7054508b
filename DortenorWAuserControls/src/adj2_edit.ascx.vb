Imports DortenorWA.userControls
Imports System.Data.SqlClient
Imports DevExpress.Web
Imports System.Data
Imports DevExpress.Web.Bootstrap
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web.ASPxThemes
Imports DevExpress.XtraPrinting
Imports DevExpress.Web.Internal

Namespace Global.ASP
''' <summary>
''' Builds the edit form's full server control tree into an instance of userControls_adj2_edit. Each
''' __BuildControl method either creates one control or fills one settings object, then hands the
''' result to its parent. Named controls are also stored in the base-class fields of the same name,
''' and base-class handlers such as ASPxGridView1_BatchUpdate and ASPxCallbackPanel1_Callback are
''' attached here. The behaviour therefore lives in the base class, while this class assembles the
''' tree when FrameworkInitialize runs.
''' </summary>
Public Class usercontrols_adj2_edit_ascx : Inherits Global.userControls_adj2_edit

    ''' <summary>
    ''' Shared, so one value serves every instance in the application domain rather than one per
    ''' control.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' The constructor builds no child controls. The tree is created later, when
    ''' FrameworkInitialize runs, so the path set here is already in place by then.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' Relative paths inside this control resolve against this virtual path.
        MyBase.AppRelativeVirtualPath = "~/userControls/adj2_edit.ascx"
        ' The first instance constructed after the domain starts finds the flag False and sets it.
        ' Every later instance skips the block, because nothing shown here resets the flag.
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Typed access to the current request's profile. Me.Context has to be set, which holds while
    ''' the control is serving a request.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            ' CType throws InvalidCastException if the context profile is not a DefaultProfile.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Typed access to the HttpApplication serving this request, so members declared on the
    ''' application class can be reached without a cast at each use.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As global_asax
        Get
            ' The application instance must be of type global_asax, or the cast throws.
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Builds the first child of the tree: an empty placeholder whose whole output comes from
    ''' __Render__control2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As PlaceHolder
        Dim ctrl As PlaceHolder = New PlaceHolder()
        ' The bundle markup is written when the placeholder renders, not while the tree is being
        ' built.
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
        Return ctrl
    End Function

    ''' <summary>
    ''' Render delegate of that placeholder. The placeholder is added before the ScriptManager and
    ''' the callback panel, so the bundle's tags are written ahead of their output.
    ''' parameterContainer is not used.
    ''' </summary>
    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Dim writer As HtmlTextWriter = __w
        ' Scripts.Render takes a ParamArray of virtual paths, so the single bundle path goes in a
        ' one-element array.
        Dim bundles As String() = New String(0) {}
        bundles(0) = "~/bundles/js_bill_edit"
        ' Scripts.Render expands the bundle path into script tags. With bundling optimisations on,
        ' it emits one tag for the bundled URL; with them off, it emits one tag per file in the
        ' bundle.
        writer.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(bundles))))
    End Sub

    ''' <summary>
    ''' Builds the ScriptManager, which sits between the bundle placeholder and the callback panel
    ''' in the tree.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager2() As ScriptManager
        Dim ctrl As ScriptManager = New ScriptManager()
        ' Like every named builder here, this stores the new control in the base-class field of
        ' the same name before configuring it. Code in userControls_adj2_edit therefore works on
        ' the same instance that ends up in the tree.
        ScriptManager2 = ctrl
        ctrl.ID = "ScriptManager2"
        ' Page methods let client script call static server methods. A page may contain only one
        ' ScriptManager, so this control cannot sit on a page that already has one.
        ctrl.EnablePageMethods = True
        Return ctrl
    End Function

    ''' <summary>
    ''' Client events of the callback panel.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapCallbackPanelClientSideEvents)
        ' The value is the name of a global client function, not inline code. The panel calls
        ' EndCallback_panel after each of its callbacks, so renaming that function means changing
        ' this string as well.
        __ctrl.EndCallback = "EndCallback_panel"
    End Sub

    ''' <summary>
    ''' Builds the header child user control. __BuildControl__control5 places it in the fixed-top
    ''' card above the form layout.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlheader_bill() As usercontrols_header_bill_ascx
        Dim ctrl As usercontrols_header_bill_ascx = New usercontrols_header_bill_ascx()
        header_bill = ctrl
        ' InitializeAsUserControl ties the child to this page and runs its own initialisation, so
        ' its inner controls exist before it is added to the content control. It has to run before
        ' the child joins the tree.
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "header_bill"
        Return ctrl
    End Function

    ''' <summary>
    ''' CSS for the form layout. Only the outer control gets top padding (pt-5). Items, item
    ''' controls and captions all have padding and margin removed, which packs the editors tightly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapFormLayoutCssClasses)
        __ctrl.Control = "d-flex p-0 m-0 pt-5"
        __ctrl.ItemControl = "p-0 m-0"
        __ctrl.Item = "p-0 m-0"
        __ctrl.ItemCaption = "p-0 m-0"
    End Sub

    ''' <summary>
    ''' Spin settings for the reference number: the increment buttons are hidden, so the number is
    ''' changed by typing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As BootstrapSpinButtons)
        __ctrl.ShowIncrementButtons = False
    End Sub

    ''' <summary>
    ''' Makes the reference number required. Its validation settings name no group, so this rule
    ''' belongs to the default group and not to entryGroup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    ''' <summary>
    ''' Applies the required pattern to doc_ref_no and leaves ValidationGroup unset, unlike the
    ''' date, currency and account editors.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As BootstrapEditorValidationSettings)
        __BuildControl__control15(__ctrl.RequiredField)
    End Sub

    ''' <summary>
    ''' Builds the reference number editor. Its layout item binds it to p_ref_no, which
    ''' SqlDataSource1 fills from a.bill_no2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldoc_ref_no() As BootstrapSpinEdit
        Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
        doc_ref_no = ctrl
        ' The skin and theme are applied before any property below is set. The explicit settings
        ' that follow therefore override skin values, not the other way round.
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "doc_ref_no"
        ' ClientInstanceName becomes the global JavaScript variable for this editor, so any script
        ' on the page can call doc_ref_no.GetValue(). Each client name has to be unique on the
        ' page.
        ctrl.ClientInstanceName = "doc_ref_no"
        __BuildControl__control13(ctrl.SpinButtons)
        ' Required, but it has no validation group, so ValidateGroup('entryGroup') does not check
        ' the number.
        __BuildControl__control14(ctrl.ValidationSettings)
        Return ctrl
    End Function

    ''' <summary>
    ''' Wraps the editor in the ContentControl that a layout item holds. The literals around it
    ''' contain only line breaks and tabs and render as whitespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim docRefNo As BootstrapSpinEdit = __BuildControldoc_ref_no()
        parser.AddParsedSubObject(docRefNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the single content control to the layout item. Every header item below follows the same
    ''' chain: item, content collection, content control, editor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control12()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Layout item for the reference number. FieldName p_ref_no names the SqlDataSource1 column
    ''' that the form layout copies into the editor when it binds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.Caption = "الرقم"
        ctrl.FieldName = "p_ref_no"
        ' ColSpanMd 4 takes a third of Bootstrap's 12-column row from the md breakpoint up.
        ' Number, date and currency therefore fill the first row together (4+4+4=12).
        ctrl.ColSpanMd = 4
        __BuildControl__control11(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As DateEditClientSideEvents)
        ' A new date recalculates totals on the client; no callback is made.
        __ctrl.DateChanged = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "                 //  ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf & "update_gv_total();" & vbCrLf & "  //          }" & vbCrLf & vbTab & vbCrLf & "}"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    ''' <summary>
    ''' Validation for the header date. Joining entryGroup means client calls to
    ''' ASPxClientEdit.ValidateGroup('entryGroup') include this editor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control21(__ctrl.RequiredField)
    End Sub

    ''' <summary>
    ''' Builds the header date editor. Its layout item binds it to a.date_ of the bill row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldate_() As BootstrapDateEdit
        Dim ctrl As BootstrapDateEdit = New BootstrapDateEdit()
        date_ = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "date_"
        ' The client name date_ differs from e_date, the name of the grid's hidden date editor, so
        ' scripts can address the header date and the line date separately.
        ctrl.ClientInstanceName = "date_"
        ' Edit and display both use yyyy-MM-dd, so typed dates must follow that order.
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        __BuildControl__control19(ctrl.ClientSideEvents)
        __BuildControl__control20(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim dateEdit As BootstrapDateEdit = __BuildControldate_()
        parser.AddParsedSubObject(dateEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control18()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Layout item for the date. FieldName date_ matches the date_ column selected by
    ''' SqlDataSource1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.Caption = "التاريخ"
        ctrl.FieldName = "date_"
        ctrl.ColSpanMd = 4
        __BuildControl__control17(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control25(ByVal __ctrl As ComboBoxClientSideEvents)
        ' A currency change posts 14 to ASPxCallbackPanel1. The button first copies cbVal from
        ' hf_tr_type into cpVal of hf_bill_id, then refreshes the currency list panel with -1.
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & vbTab & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & " ASPxCallbackPanel1.PerformCallback(14);//update total" & vbTab & "and curr" & vbCrLf & vbCrLf & "      //      }" & vbCrLf & "}"
        __ctrl.ButtonClick = "function(s, e) {" & vbCrLf & "                                                //alert('click-'+tr_id.GetValue());" & vbCrLf & "hf_bill_id.Set('cpVal',hf_tr_type.Get('cbVal'));" & vbCrLf & vbCrLf & "ASPxCallbackPanel_curr_list.PerformCallback(-1);" & vbCrLf & "// pcMain_curr_list.Show();" & vbCrLf & "  " & vbCrLf & "}"
    End Sub

    ''' <summary>
    ''' Builds the exchange-rate button that sits inside the currency combo.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As BootstrapEditButton
        Dim ctrl As BootstrapEditButton = New BootstrapEditButton()
        ctrl.ToolTip = "سعر الصرف"
        ctrl.IconCssClass = "fa fa-dollar"
        ' Placed on the right of the combo's input. The account combo's statement button goes on
        ' the left.
        ctrl.Position = ButtonsPosition.Right
        ' Hidden when the page loads; it appears only if script calls SetButtonVisible.
        ctrl.ClientVisible = False
        ' RenderOption Warning gives the button Bootstrap's warning colour.
        ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Warning
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(ByVal __ctrl As BootstrapEditButtonCollection)
        Dim rateButton As BootstrapEditButton = __BuildControl__control27()
        __ctrl.Add(rateButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    ''' <summary>
    ''' Currency validation: required within entryGroup, so the client group check fails while no
    ''' currency is chosen.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control29(__ctrl.RequiredField)
    End Sub

    ''' <summary>
    ''' Builds the currency combo. Its items come from SqlDataSource_curr.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcurr() As BootstrapComboBox
        Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
        curr = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "curr"
        ' The Integer ValueType makes the combo convert item values and the bound value to Int32.
        ' A bound curr of 3 selects the item whose id is 3; a bound value that matches no id
        ' leaves the combo without a selected item.
        ctrl.ValueType = GetType(Integer)
        ' SqlDataSource_curr is added beside this combo in the same content control (see
        ' __BuildControl__control24), so the ID lookup finds it in the same naming container.
        ctrl.DataSourceID = "SqlDataSource_curr"
        ctrl.TextField = "name"
        ' ValueField curr names the alias of id in the currency query, and TextField name supplies
        ' the label shown in the list.
        ctrl.ValueField = "curr"
        ctrl.ClientInstanceName = "curr"
        __BuildControl__control25(ctrl.ClientSideEvents)
        __BuildControl__control26(ctrl.Buttons)
        __BuildControl__control28(ctrl.ValidationSettings)
        Return ctrl
    End Function

    ''' <summary>
    ''' Data source for the currency list: every row of the currency table, in id order, with no
    ''' company filter.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_curr() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_curr = ctrl
        ctrl.ID = "SqlDataSource_curr"
        ' id is repeated as curr_name and curr. The combo's value field is curr and its ValueType
        ' is Integer, so the bound bill column curr (c.id) must be an integer.
        ctrl.SelectCommand = "select id,name,id curr_name,id curr from currency order by id"
        ' The provider name is read from the configuration connection string named
        ' ConnectionString. Every data source in this control reads the same entry.
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts the currency combo and then its data source in one content control, so both render
    ''' inside the currency layout item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim currCombo As BootstrapComboBox = __BuildControlcurr()
        parser.AddParsedSubObject(currCombo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim currSource As SqlDataSource = __BuildControlSqlDataSource_curr()
        parser.AddParsedSubObject(currSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control24()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Currency layout item. FieldName curr is c.id in SqlDataSource1, which the Integer combo then
    ''' matches against its items.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.Caption = "العملة"
        ctrl.ColSpanMd = 4
        ctrl.FieldName = "curr"
        __BuildControl__control23(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As DataBoundLiteralControl
        ' Four static strings and three bound strings are written alternately: static 0, name,
        ' static 1, acc_no, static 2, gsm, static 3. The name therefore sits inside the h5,
        ' followed by the account number, two spaces and the phone number.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
        ' TemplateControl = Me makes the Eval calls in __DataBind__control34 resolve through this
        ' user control.
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<h5 class=""mt-0"">")
        ctrl.SetStaticString(1, " </h5>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
        ctrl.SetStaticString(2, "  ")
        ctrl.SetStaticString(3, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
        ' The handler runs when this literal data-binds. That happens once for each list item the
        ' template is instantiated for.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control34
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the three bound slots of the account item template from the current list item's data:
    ''' slot 0 name, slot 1 acc_no, slot 2 gsm. These match the gaps between the four static
    ''' strings.
    ''' </summary>
    Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The cast requires the binding container to be a ListEditItemTemplateContainer; in any
        ' other container it throws InvalidCastException.
        Dim Container As ListEditItemTemplateContainer = CType(target.BindingContainer, ListEditItemTemplateContainer)
        ' Values are converted with the current culture, so numeric account numbers are formatted
        ' by the server's culture settings.
        target.SetDataBoundString(0, Convert.ToString(MyBase.Eval("name"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(MyBase.Eval("acc_no"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(MyBase.Eval("gsm"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Template build method. It is called with the item container each time the combo instantiates
    ''' its item template, and adds a new literal to that container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control34()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' Clear button of the account combo. DisplayMode Never hides it, so the selection cannot be
    ''' cleared with that button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As BootstrapClearButton)
        __ctrl.DisplayMode = ClearButtonDisplayMode.Never
    End Sub

    ''' <summary>
    ''' First multi-column field, the account number. The order of fields in this collection is what
    ''' the indexes in TextFormatString refer to.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As BootstrapListBoxField
        Dim ctrl As BootstrapListBoxField = New BootstrapListBoxField()
        ctrl.FieldName = "acc_no"
        ctrl.SettingsMultiColumn.Caption = "رقم الحساب"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As BootstrapListBoxField
        Dim ctrl As BootstrapListBoxField = New BootstrapListBoxField()
        ctrl.FieldName = "name"
        ctrl.SettingsMultiColumn.Caption = "الإسم"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As BootstrapListBoxField
        Dim ctrl As BootstrapListBoxField = New BootstrapListBoxField()
        ctrl.FieldName = "gsm"
        ctrl.SettingsMultiColumn.Caption = "التلفون"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control36(ByVal __ctrl As BootstrapListBoxFieldCollection)
        Dim accNoField As BootstrapListBoxField = __BuildControl__control37()
        __ctrl.Add(accNoField)
        Dim nameField As BootstrapListBoxField = __BuildControl__control38()
        __ctrl.Add(nameField)
        Dim gsmField As BootstrapListBoxField = __BuildControl__control39()
        __ctrl.Add(gsmField)
    End Sub

    ''' <summary>
    ''' Marks the account as required.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    ''' <summary>
    ''' Account validation joins entryGroup, like the date and currency editors.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control40(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control41(__ctrl.RequiredField)
    End Sub

    ''' <summary>
    ''' Builds the statement button of the account combo. ClientVisible False renders it hidden
    ''' until the SelectedIndexChanged script shows it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As BootstrapEditButton
        Dim ctrl As BootstrapEditButton = New BootstrapEditButton()
        ctrl.ToolTip = "كشف الحساب"
        ctrl.IconCssClass = "fa fa-file-text"
        ' Left-hand position, opposite the currency combo's rate button on the right.
        ctrl.Position = ButtonsPosition.Left
        ctrl.ClientVisible = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As BootstrapEditButtonCollection)
        Dim statementButton As BootstrapEditButton = __BuildControl__control43()
        __ctrl.Add(statementButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As ComboBoxClientSideEvents)
        ' Button 0, the statement button, is shown only while an account is selected and is hidden
        ' again when the selection is cleared.
        __ctrl.SelectedIndexChanged = "function(s,e){" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "if(s.GetSelectedIndex()!=-1) {" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "s.SetButtonVisible(0,true);" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "else{" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "s.SetButtonVisible(0,false);" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}"
        ' The report opens in a new tab only when the value is numeric. The id and the displayed
        ' name are passed in the query string.
        __ctrl.ButtonClick = "function(s,e){" & vbCrLf & vbCrLf & "                 " & vbCrLf & " if(isNumeric(cus_name.GetValue())==false) return;" & vbCrLf & "                          window.open('report_customer_details.aspx?id='+cus_name.GetValue()" & vbCrLf & "                          +'&name='+encodeURIComponent(cus_name.GetText())" & vbCrLf & "                          , '_blank');" & vbCrLf & "                          }"
    End Sub

    ''' <summary>
    ''' Builds the account combo. It lists the session company's customers from
    ''' SqlDataSource_accounts, using the multi-column template defined above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcus_name() As BootstrapComboBox
        Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
        cus_name = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ' Each list row is rendered by __BuildControl__control33, which writes the name, account
        ' number and phone.
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
        ctrl.ID = "cus_name"
        ctrl.ClientInstanceName = "cus_name"
        ' SqlDataSource_accounts is the sibling added after this combo in the same content
        ' control. The cost_id combo names the same source.
        ctrl.DataSourceID = "SqlDataSource_accounts"
        ctrl.TextField = "name"
        ' The value is the customer id under the alias cus_name. The bill's cus_name is cus_id
        ' cast to text, or param2 when cus_id is null. This combo sets no ValueType, unlike curr
        ' and br_name, so a bill with cus_id 42 is matched as the text 42 against the item values.
        ctrl.ValueField = "cus_name"
        ' DropDownList lets the user choose only items from the list. The fee account combo, by
        ' contrast, accepts typed text.
        ctrl.DropDownStyle = DropDownStyle.DropDownList
        ' The fields are added in the order acc_no, name, gsm, so {1} shows the name as the
        ' combo's text. Reordering the fields changes which column is displayed.
        ctrl.TextFormatString = "{1}"
        ' Callback mode loads list items on demand through callbacks, instead of sending the whole
        ' customer list with the page.
        ctrl.EnableCallbackMode = True
        __BuildControl__control35(ctrl.ClearButton)
        __BuildControl__control36(ctrl.Fields)
        __BuildControl__control40(ctrl.ValidationSettings)
        ' Adds the statement button as the combo's only button, which is why the client script
        ' addresses it as button 0.
        __BuildControl__control42(ctrl.Buttons)
        __BuildControl__control44(ctrl.ClientSideEvents)
        ' Removing the handler before adding it keeps exactly one subscription, even if this
        ' method runs more than once for the same control.
        RemoveHandler ctrl.ButtonClick, AddressOf MyBase.cus_name_ButtonClick
        AddHandler ctrl.ButtonClick, AddressOf MyBase.cus_name_ButtonClick
        Return ctrl
    End Function

    ''' <summary>
    ''' Company parameter for the account list.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "comp_id"
        ' The comp_id default of "0" is used whenever the session has no comp_id.
        ctrl.DefaultValue = "0"
        ctrl.SessionField = "comp_id"
        ' DbType Int32 converts the session value to an integer before the select runs. A session
        ' value that cannot be converted makes the select fail with a conversion error.
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control45(ByVal __ctrl As ParameterCollection)
        Dim compIdParam As SessionParameter = __BuildControl__control46()
        __ctrl.Add(compIdParam)
    End Sub

    ''' <summary>
    ''' Customers data source, shared by the account combo and the fee account combo.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_accounts() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_accounts = ctrl
        ctrl.ID = "SqlDataSource_accounts"
        ' Every customer of the session company is listed, and id is repeated under the alias
        ' cus_name, which both account combos use as their value. With no comp_id in session,
        ' company 0 is queried.
        ctrl.SelectCommand = "select id,name,id cus_name,acc_no,gsm" & vbCrLf & "from customers " & vbCrLf & "where comp_id=@comp_id" & vbCrLf
        ' Adds the single comp_id session parameter used by the WHERE clause.
        __BuildControl__control45(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts the account combo and SqlDataSource_accounts in one content control. cost_id, placed
    ''' elsewhere in the layout, also names this source by ID.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim accountCombo As BootstrapComboBox = __BuildControlcus_name()
        parser.AddParsedSubObject(accountCombo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim accountsSource As SqlDataSource = __BuildControlSqlDataSource_accounts()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control32()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Layout item for the account.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ' The name l_cus_name lets code find this item in the form layout by name, regardless of
        ' its position.
        ctrl.Name = "l_cus_name"
        ctrl.Caption = "الحساب"
        ctrl.ColSpanMd = 4
        ' FieldName cus_name binds the COALESCE(a.cus_id::text,a.param2) column of SqlDataSource1.
        ctrl.FieldName = "cus_name"
        __BuildControl__control31(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(ByVal __ctrl As ComboBoxClientSideEvents)
        ' A warehouse change posts 7 to ASPxCallbackPanel1. The whole panel content is
        ' re-rendered.
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "ASPxCallbackPanel1.PerformCallback(7);//update items_balance" & vbTab & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    ''' <summary>
    ''' Builds the warehouse combo over SqlDataSource_branches.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbr_name() As BootstrapComboBox
        Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
        br_name = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "br_name"
        ' Integer ValueType, so the bound br_id and the item values are compared as Int32.
        ctrl.ValueType = GetType(Integer)
        ctrl.DataSourceID = "SqlDataSource_branches"
        ctrl.TextField = "name"
        ' ValueField br_id is the alias of branches.id, matching the bill's a.br_id bound through
        ' the layout item.
        ctrl.ValueField = "br_id"
        ctrl.ClientInstanceName = "br_name"
        __BuildControl__control50(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    ''' <summary>
    ''' Company parameter for the branches query.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control51(ByVal __ctrl As ParameterCollection)
        Dim compIdParam As SessionParameter = __BuildControl__control52()
        __ctrl.Add(compIdParam)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_branches() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_branches = ctrl
        ctrl.ID = "SqlDataSource_branches"
        ' Only active branches of the session company are offered. A bill whose br_id points to an
        ' inactive branch will find no matching item in the combo.
        ctrl.SelectCommand = "select id,name ,id br_id from branches where comp_id=@comp_id and is_active=1"
        ' Adds the single comp_id session parameter.
        __BuildControl__control51(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Puts the warehouse combo and its data source in one content control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim branchCombo As BootstrapComboBox = __BuildControlbr_name()
        parser.AddParsedSubObject(branchCombo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim branchesSource As SqlDataSource = __BuildControlSqlDataSource_branches()
        parser.AddParsedSubObject(branchesSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control49()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Warehouse layout item. FieldName br_id binds a.br_id of the bill.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.Caption = "المخزن"
        ctrl.FieldName = "br_id"
        ctrl.ColSpanMd = 4
        ' The caption is shown explicitly, unlike the grid, discount and hidden id items, which
        ' turn it off.
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
        __BuildControl__control48(ctrl.ContentCollection)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the remarks text box. Its layout item binds it to a.remarks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlremarks() As BootstrapTextBox
        Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
        remarks = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "remarks"
        ctrl.ClientInstanceName = "remarks"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control56(ByVal __ctrl As BootstrapSpinButtons)
        ' Turns on increment buttons for the amount editor. The editor itself is not visible, so
        ' the buttons are not shown either.
        __ctrl.ShowIncrementButtons = True
    End Sub

    ''' <summary>
    ''' Builds the amount editor, which shares the remarks layout item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlamount() As BootstrapSpinEdit
        Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
        amount = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "amount"
        ' A Decimal built from four zero Int32 parts is 0 with scale 0, so the editor starts at
        ' zero.
        ctrl.Number = New Decimal(New Integer() {0, 0, 0, 0})
        ctrl.ClientInstanceName = "amount"
        ' Visible False means the amount editor is not rendered at all, so no client object named
        ' amount exists on the page.
        ctrl.Visible = False
        __BuildControl__control56(ctrl.SpinButtons)
        Return ctrl
    End Function

    ''' <summary>
    ''' Content of the remarks item: the remarks box, followed by the amount editor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim remarksBox As BootstrapTextBox = __BuildControlremarks()
        parser.AddParsedSubObject(remarksBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim amountEdit As BootstrapSpinEdit = __BuildControlamount()
        parser.AddParsedSubObject(amountEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control54(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control55()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Layout item for the remarks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.Caption = "ملاحظات"
        ' Account and warehouse take 4 + 4 of the second row, and this span of 8 would exceed its
        ' 12 columns. Under Bootstrap's grid the remarks item therefore wraps onto a row of its
        ' own.
        ctrl.ColSpanMd = 8
        ctrl.FieldName = "remarks"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
        __BuildControl__control54(ctrl.ContentCollection)
        Return ctrl
    End Function

    ''' <summary>
    ''' Hidden field with the client name h_item_id. Script stores key/value pairs in it with Set
    ''' and reads them with Get, and the pairs travel to the server with postbacks and callbacks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlh_item_id() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        h_item_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "h_item_id"
        ctrl.ClientInstanceName = "h_item_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_tax() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_tax = ctrl
        ctrl.ID = "SqlDataSource_tax"
        ' Only active taxes are listed. A line whose tax_id refers to an inactive tax has no
        ' matching entry in the tax combo.
        ctrl.SelectCommand = "select id,name,id tax_id from tax where is_active=1 order by id"
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Hint control with the client name ASPxHint1, placed just before the grid in the same content
    ''' control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxHint1() As ASPxHint
        Dim ctrl As ASPxHint = New ASPxHint()
        ASPxHint1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxHint1"
        ctrl.ClientInstanceName = "ASPxHint1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        ' Each string names a global script function. Every one must be defined before the grid
        ' initialises on the client, or the matching event throws.
        __ctrl.Init = "OnInit"
        ' Batch editing hooks. OnBatchEditStartEditing and OnBatchEditEndEditing run as a cell
        ' editor opens and closes, around the shared column editors named remark, barcode,
        ' item_id, unit_id, item_price, qty and item_total.
        __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
        __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
        ' BatchEditRowDeleting runs on the client before a row is marked deleted.
        ' FocusedCellChanging runs as focus moves between cells.
        __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
        __ctrl.FocusedCellChanging = "FocusedCellChanging"
        ' BatchEditChangesSaving runs on the client just before the batch is sent. BatchUpdate is
        ' then raised on the server with the collected changes.
        __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
        ' onRowClick and EndCallback_gv are also plain global names. EndCallback_gv runs after
        ' each grid callback, such as paging or a custom callback.
        __ctrl.RowClick = "onRowClick"
        __ctrl.EndCallback = "EndCallback_gv"
        ' index is set to the row's visible index before get_qty_price runs, because that function
        ' works on whichever row index names. Other custom buttons are ignored.
        __ctrl.CustomButtonClick = "function(s, e) {  " & vbCrLf & "            //alert(e.buttonID);" & vbCrLf & "        if(e.buttonID == 'item_help'){  " & vbCrLf & "          //  alert('get_qty_price');" & vbCrLf & "            index = e.visibleIndex;" & vbCrLf & "                              get_qty_price();" & vbCrLf & "                         }  " & vbCrLf & "    }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(ByVal __ctrl As BootstrapGridViewBatchEditSettings)
        ' Leaving the page with unsaved batch edits gives no warning.
        __ctrl.ShowConfirmOnLosingChanges = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control61(ByVal __ctrl As BootstrapGridViewEditingSettings)
        ' In batch mode, edits stay on the client until they are saved together through
        ' BatchUpdate. New rows appear at the bottom.
        __ctrl.Mode = GridViewEditingMode.Batch
        __ctrl.NewItemRowPosition = GridViewNewItemRowPosition.Bottom
        __BuildControl__control62(__ctrl.BatchEditSettings)
    End Sub

    ''' <summary>
    ''' Grid display settings.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As BootstrapGridViewSettings)
        ' The footer has to be shown for the footer templates to appear: the add button in the
        ' command column, the refresh button under barcode, and labelSum under the total.
        __ctrl.ShowFooter = True
        ' Hiding the status bar removes the area where batch mode places its own save and cancel
        ' links. Sending the changes to BatchUpdate is therefore left to client script.
        __ctrl.ShowStatusBar = GridViewStatusBarMode.Hidden
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(ByVal __ctrl As BootstrapGridViewPagerSettings)
        ' The pager is shown. With five rows per page, a bill with 12 lines spans three pages of
        ' 5, 5 and 2 rows.
        __ctrl.Mode = GridViewPagerMode.ShowPager
        ' Five lines are shown per page.
        __ctrl.PageSize = 5
    End Sub

    ''' <summary>
    ''' Behaviour settings.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
        ' The user is asked to confirm before a row is deleted.
        __ctrl.ConfirmDelete = True
        ' AllowFocusedRow lets one row hold focus and be highlighted; clicking a row moves the
        ' focus to it.
        __ctrl.AllowFocusedRow = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control70(ByVal __ctrl As ButtonClientSideEvents)
        ' AutoPostBack is off, so this only adds a row on the client through new_row.
        __ctrl.Click = "function(s,e) { " & vbCrLf & "                                                    " & vbCrLf & "    new_row();" & vbCrLf & "                                                    " & vbCrLf & "                                                    }"
    End Sub

    ''' <summary>
    ''' Builds the add-line button shown in the command column's footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As BootstrapButton
        Dim ctrl As BootstrapButton = New BootstrapButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnAdd"
        ' Empty text, so only the fa-plus icon shows.
        ctrl.Text = ""
        ctrl.CssClasses.Icon = "fa fa-plus"
        ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Secondary
        ctrl.ClientInstanceName = "btnAdd"
        ctrl.AutoPostBack = False
        __BuildControl__control70(ctrl.ClientSideEvents)
        ' btnAdd_Load from the base class runs on the button's Load. Removing the handler first
        ' keeps a single subscription.
        RemoveHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
        AddHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer template of the command column. Each time it is instantiated, it adds a new add-line
    ''' button, surrounded by whitespace literals, to the footer cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control68(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim addButton As BootstrapButton = __BuildControl__control69()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    ''' <summary>
    ''' Builds the per-row help button. Its ID item_help is the value the grid's CustomButtonClick
    ''' script compares e.buttonID with, so the two must change together.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlitem_help() As BootstrapGridViewCommandColumnCustomButton
        Dim ctrl As BootstrapGridViewCommandColumnCustomButton = New BootstrapGridViewCommandColumnCustomButton()
        item_help = ctrl
        ctrl.ID = "item_help"
        ' A single space as the text keeps the button from being empty, while the fa-question icon
        ' carries the meaning.
        ctrl.Text = " "
        ctrl.IconCssClass = "fa fa-question"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(ByVal __ctrl As BootstrapGridViewCommandColumnCustomButtonCollection)
        Dim helpButton As BootstrapGridViewCommandColumnCustomButton = __BuildControlitem_help()
        __ctrl.Add(helpButton)
    End Sub

    ''' <summary>
    ''' Leftmost command column: one custom help button per row, and the add button in its footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As BootstrapGridViewCommandColumn
        Dim ctrl As BootstrapGridViewCommandColumn = New BootstrapGridViewCommandColumn()
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control68))
        ctrl.VisibleIndex = 0
        ' No new-row button in the header; new rows come from btnAdd calling new_row.
        ctrl.ShowNewButtonInHeader = False
        ' 20 pixels wide, room for one icon. The myClass cell class is shared with the delete
        ' column.
        ctrl.Width = New Unit(20.0R, UnitType.Pixel)
        ctrl.CssClasses.Cell = "myClass"
        __BuildControl__control71(ctrl.CustomButtons)
        Return ctrl
    End Function

    ''' <summary>
    ''' Keeps the id column out of the edit form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control73(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    ''' <summary>
    ''' Column for the key field id, which is a.no_ in SqlDataSource_gv.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As BootstrapGridViewTextColumn
        Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        ctrl.FieldName = "id"
        ' Read-only and hidden, so users can neither see nor edit the key, while KeyFieldName
        ' still identifies rows by it.
        ctrl.ReadOnly = True
        ctrl.VisibleIndex = 1
        ctrl.Visible = False
        __BuildControl__control73(ctrl.SettingsEditForm)
        Return ctrl
    End Function

    ''' <summary>
    ''' LostFocus of the shared remark editor calls the global OnLostFocus.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As TextBoxClientSideEvents)
        __ctrl.LostFocus = "OnLostFocus"
    End Sub

    ''' <summary>
    ''' In batch mode one editor per column is moved from cell to cell. The client name remark
    ''' therefore refers to that single editor, whichever row is being edited.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control75(ByVal __ctrl As BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "remark"
        __BuildControl__control76(__ctrl.ClientSideEvents)
    End Sub

    ''' <summary>
    ''' Line remark column, shown at position 8, just before the delete column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As BootstrapGridViewTextColumn
        Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        ctrl.Caption = "ملاحظات"
        ctrl.FieldName = "remark"
        ctrl.VisibleIndex = 8
        __BuildControl__control75(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control80(ByVal __ctrl As ButtonClientSideEvents)
        ' Refreshes the grid from the client with no postback.
        __ctrl.Click = "function(s,e) { " & vbCrLf & "                                                    " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "refresh_gv();" & vbCrLf & "                                                    " & vbCrLf & "                                                    }"
    End Sub

    ''' <summary>
    ''' Builds the refresh button placed in the barcode column's footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As BootstrapButton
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
        __BuildControl__control80(ctrl.ClientSideEvents)
        ' btnRefresh_Load from the base class is attached to the button's Load, with a single
        ' subscription.
        RemoveHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
        AddHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer template of the barcode column. It adds a new refresh button each time the template
    ''' is instantiated.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control78(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim refreshButton As BootstrapButton = __BuildControl__control79()
        parser.AddParsedSubObject(refreshButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    ''' <summary>
    ''' The barcode editor's LostFocus calls OnLost, which is a different global function from the
    ''' remark editor's OnLostFocus.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control82(ByVal __ctrl As TextBoxClientSideEvents)
        __ctrl.LostFocus = "OnLost"
    End Sub

    ''' <summary>
    ''' Client name barcode for the shared barcode editor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "barcode"
        __BuildControl__control82(__ctrl.ClientSideEvents)
    End Sub

    ''' <summary>
    ''' Barcode column. SqlDataSource_gv fills it from items.barcode through a subquery on item_id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As BootstrapGridViewTextColumn
        Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control78))
        ctrl.Caption = "الباركود"
        ' VisibleIndex 1 places barcode directly after the command column.
        ctrl.VisibleIndex = 1
        ctrl.FieldName = "barcode"
        __BuildControl__control81(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As DataBoundLiteralControl
        ' Two static strings wrap one bound value, the item name inside the h6.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<h6 class=""m-0"">")
        ctrl.SetStaticString(1, " </h6>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control86
        Return ctrl
    End Function

    ''' <summary>
    ''' DataBinding handler of the item combo's template; it fills its one bound slot with the item
    ''' name.
    ''' </summary>
    Public Sub __DataBind__control86(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As ListEditItemTemplateContainer = CType(target.BindingContainer, ListEditItemTemplateContainer)
        ' The name is HTML-encoded before it goes inside the h6, so characters such as < or & in
        ' an item name display as text.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(MyBase.Eval("name"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Template build method for the item combo. It adds a new literal to each list item container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control85(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control86()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control87(ByVal __ctrl As ComboBoxClientSideEvents)
        ' When a listed item is chosen, the value goes to CountriesCombo_SelectedIndexChanged.
        ' When the index is -1, the typed value itself is sent as the callback parameter.
        ' ASPxCallbackPanel1_Callback therefore receives free text as well as numeric codes such
        ' as 7 and 14, and it must tell them apart.
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "        if(s.GetSelectedIndex()!=-1) {" & vbCrLf & "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf & "        }" & vbCrLf & "else if(s.GetSelectedIndex()==-1) { " & vbCrLf & vbTab & "//add item" & vbCrLf & "//acc_name_add.SetValue(s.GetValue());" & vbCrLf & "//pcMain_add_item.Show();" & vbCrLf & "//add_item_screen(s.GetValue(),hf_comp_id.Get('cpVal'));" & vbCrLf & vbTab & vbTab & vbTab & "ASPxCallbackPanel1.PerformCallback(s.GetValue());//add  item" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbTab & "}" & vbCrLf & "                     }"
        ' Only Enter (key code 13) is handled here, and only when a value exists and the first
        ' list entry is selected. Other selections are left to SelectedIndexChanged, so a single
        ' pick is not handled twice.
        __ctrl.KeyUp = "function(s, e) {" & vbCrLf & "        if (e.htmlEvent.keyCode != 13) return;" & vbCrLf & "        if (s.GetValue()==null) return;" & vbCrLf & "       // alert('up');" & vbCrLf & "         if(s.GetSelectedIndex()==0) {" & vbCrLf & "       // alert('first_up');" & vbCrLf & "          CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf & "        " & vbCrLf & "        }" & vbCrLf & "       // OnLostFocus_item2();" & vbCrLf & "        return;" & vbCrLf & "                            }"
    End Sub

    ''' <summary>
    ''' Requires an item on each line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control88(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    ''' <summary>
    ''' Editor settings of the item column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control84(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control85))
        ' DropDown accepts text that is not in the list. That is what lets GetSelectedIndex()
        ' return -1 and reach the add-item branch of the SelectedIndexChanged script.
        __ctrl.DropDownStyle = DropDownStyle.DropDown
        ' SqlDataSource_items is a direct child of this user control, outside the grid. The editor
        ' refers to it only by ID.
        __ctrl.DataSourceID = "SqlDataSource_items"
        __ctrl.TextField = "name"
        ' ValueField item_id is the alias of items.id, the same value that SqlDataSource_gv
        ' returns as a.item_id.
        __ctrl.ValueField = "item_id"
        ' Client name item_id. This editor's KeyUp and SelectedIndexChanged scripts, and any other
        ' script on the page, use this name.
        __ctrl.ClientInstanceName = "item_id"
        ' A zero delay filters on every keystroke. In callback mode, items are fetched 20 at a
        ' time instead of all being sent with the page.
        __ctrl.IncrementalFilteringDelay = 0
        __ctrl.CallbackPageSize = 20
        __ctrl.EnableCallbackMode = True
        __BuildControl__control87(__ctrl.ClientSideEvents)
        __BuildControl__control88(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control89(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
        ' Filtering matches the displayed name containing the typed text, not the stored item id.
        __ctrl.FilterMode = ColumnFilterMode.DisplayText
        __ctrl.AutoFilterCondition = AutoFilterCondition.Contains
    End Sub

    ''' <summary>
    ''' Item column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As BootstrapGridViewComboBoxColumn
        Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        ctrl.FieldName = "item_id"
        ctrl.Caption = "إسم الصنف"
        ' VisibleIndex 2, right after barcode.
        ctrl.VisibleIndex = 2
        __BuildControl__control84(ctrl.PropertiesComboBox)
        __BuildControl__control89(ctrl.Settings)
        Return ctrl
    End Function

    ''' <summary>
    ''' Delete command column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As BootstrapGridViewCommandColumn
        Dim ctrl As BootstrapGridViewCommandColumn = New BootstrapGridViewCommandColumn()
        ctrl.ShowDeleteButton = True
        ctrl.Width = New Unit(30.0R, UnitType.Pixel)
        ctrl.CssClasses.Cell = "myClass"
        ' Image mode draws the delete command as an icon. With ConfirmDelete, the user is asked
        ' before the row is removed.
        ctrl.ButtonRenderMode = GridCommandButtonRenderMode.Image
        ' VisibleIndex 9 makes this the last visible column.
        ctrl.VisibleIndex = 9
        ' The name command lets code find this column by name instead of by index.
        ctrl.Name = "command"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control93(ByVal __ctrl As ComboBoxClientSideEvents)
        ' Both the lost-focus and the change handler set unit_focus=true before calling
        ' update_qty_price. The flag has to be set first for that call to see it.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                    //alert(br_name.GetValue());" & vbCrLf & "                    unit_focus=true; update_qty_price();" & vbCrLf & "                     }"
        __ctrl.SelectedIndexChanged = "function(s,e){unit_focus=true; update_qty_price();}"
    End Sub

    ''' <summary>
    ''' Requires a unit on each line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control94(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    ''' <summary>
    ''' Editor settings of the unit column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control92(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.TextField = "name"
        ' ValueField unit_id holds the unit name (see SqlDataSource_units). This matches
        ' SqlDataSource_gv, whose unit_id column is also the unit name.
        __ctrl.ValueField = "unit_id"
        __ctrl.ClientInstanceName = "unit_id"
        ' SqlDataSource_units filters on its item_id parameter, so the units offered depend on the
        ' value code gives that parameter before the list is read.
        __ctrl.DataSourceID = "SqlDataSource_units"
        __BuildControl__control93(__ctrl.ClientSideEvents)
        __BuildControl__control94(__ctrl.ValidationSettings)
    End Sub

    ''' <summary>
    ''' Unit column at position 3.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As BootstrapGridViewComboBoxColumn
        Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "الوحدة"
        ctrl.VisibleIndex = 3
        ctrl.FieldName = "unit_id"
        __BuildControl__control92(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control97(ByVal __ctrl As SpinEditClientSideEvents)
        ' Leaving the unit cost editor recomputes the line through update_total.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                      update_total();" & vbCrLf & "                     }"
    End Sub

    ''' <summary>
    ''' Requires a unit cost on each line.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control98(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    ''' <summary>
    ''' Editor settings of the unit cost column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control96(ByVal __ctrl As BootstrapSpinEditProperties)
        ' Client name item_price for the shared unit cost editor.
        __ctrl.ClientInstanceName = "item_price"
        __BuildControl__control97(__ctrl.ClientSideEvents)
        __BuildControl__control98(__ctrl.ValidationSettings)
    End Sub

    ''' <summary>
    ''' Unit cost column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As BootstrapGridViewSpinEditColumn
        Dim ctrl As BootstrapGridViewSpinEditColumn = New BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "تكلفة الوحدة"
        ctrl.VisibleIndex = 5
        ' In SqlDataSource_gv, item_price is round(a.price*a.u_val). For price 2.5 and u_val 12 it
        ' shows 30.
        ctrl.FieldName = "item_price"
        __BuildControl__control96(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    ''' <summary>
    ''' Editor settings of the tax combo.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control100(ByVal __ctrl As BootstrapComboBoxProperties)
        ' SqlDataSource_tax sits beside the grid in the same content control.
        __ctrl.DataSourceID = "SqlDataSource_tax"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "tax_id"
        ' Callback mode loads the tax list on demand.
        __ctrl.EnableCallbackMode = True
        __ctrl.ClientInstanceName = "tax_id"
    End Sub

    ''' <summary>
    ''' Tax column at position 6.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control99() As BootstrapGridViewComboBoxColumn
        Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "الضريبة"
        ctrl.VisibleIndex = 6
        ctrl.FieldName = "tax_id"
        __BuildControl__control100(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control102(ByVal __ctrl As BootstrapDateEditProperties)
        ' Client name e_date for the hidden end-date editor.
        __ctrl.ClientInstanceName = "e_date"
        ' Same yyyy-MM-dd pattern as the header date, which keeps grid dates consistent with it.
        __ctrl.DisplayFormatString = "yyyy-MM-dd"
        __ctrl.EditFormat = EditFormat.Date
        __ctrl.EditFormatString = "yyyy-MM-dd"
    End Sub

    ''' <summary>
    ''' Hidden end-date column bound to a.e_date.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As BootstrapGridViewDateColumn
        Dim ctrl As BootstrapGridViewDateColumn = New BootstrapGridViewDateColumn()
        ctrl.Caption = "تاريخ الإنتهاء"
        ctrl.FieldName = "e_date"
        ctrl.VisibleIndex = 4
        ' Sets the edit format directly on PropertiesDateEdit. __BuildControl__control102 then
        ' applies the same pattern, together with the display format.
        ctrl.PropertiesDateEdit.EditFormatString = "yyyy-MM-dd"
        ' Hidden from the grid; the date still comes in with each row of the data source.
        ctrl.Visible = False
        __BuildControl__control102(ctrl.PropertiesDateEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control105(ByVal __ctrl As ComboBoxClientSideEvents)
        ' The body only holds commented lines, so leaving this combo runs nothing.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                    //alert(br_name.GetValue());" & vbCrLf & "                   //no need ..it will be called many times" & vbCrLf & "                   // end_date_focus=true; update_qty_price();" & vbCrLf & "                     }"
    End Sub

    ''' <summary>
    ''' Editor settings of the item-date combo.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control104(ByVal __ctrl As BootstrapComboBoxProperties)
        ' Its list comes from SqlDataSource_end_date, which returns rows for one item only, as
        ' chosen by that source's item_id parameter.
        __ctrl.DataSourceID = "SqlDataSource_end_date"
        __ctrl.TextField = "item_date"
        __ctrl.ValueField = "item_date"
        ' Client name item_date.
        __ctrl.ClientInstanceName = "item_date"
        __BuildControl__control105(__ctrl.ClientSideEvents)
    End Sub

    ''' <summary>
    ''' Hidden item-date column bound to item_date, which is the text form of a.e_date in
    ''' SqlDataSource_gv.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As BootstrapGridViewComboBoxColumn
        Dim ctrl As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "تاريخ الإنتهاء"
        ctrl.Visible = False
        ctrl.VisibleIndex = 4
        ctrl.FieldName = "item_date"
        __BuildControl__control104(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the info button inside the quantity editor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As BootstrapEditButton
        Dim ctrl As BootstrapEditButton = New BootstrapEditButton()
        ctrl.ToolTip = "المتوفرة"
        ctrl.Text = ""
        ' d-flex flex-row lays out the button's content in a row.
        ctrl.ButtonCssClass = "d-flex flex-row"
        ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Warning
        ' The icon classes also remove padding and margin around the icon.
        ctrl.IconCssClass = "fa fa-info p-0 m-0"
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the info button as the quantity editor's only button.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control108(ByVal __ctrl As BootstrapEditButtonCollection)
        Dim availableButton As BootstrapEditButton = __BuildControl__control109()
        __ctrl.Add(availableButton)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(ByVal __ctrl As SpinEditClientSideEvents)
        ' Leaving the quantity editor recomputes the line. The info button asks for available
        ' quantity and price through get_qty_price.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                      update_total();" & vbCrLf & "                     }"
        __ctrl.ButtonClick = "function(s, e) {" & vbCrLf & "                    get_qty_price();" & vbCrLf & "                     }"
    End Sub

    ''' <summary>
    ''' Requires a quantity.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control111(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    ''' <summary>
    ''' Editor settings of the quantity column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control107(ByVal __ctrl As BootstrapSpinEditProperties)
        ' The general format "g" shows the quantity without fixed decimals; 2.500 displays as 2.5.
        __ctrl.DisplayFormatString = "g"
        ' Client name qty for the shared quantity editor.
        __ctrl.ClientInstanceName = "qty"
        ' A fixed width of 100 pixels leaves room for the info button beside the number.
        __ctrl.Width = New Unit(100.0R, UnitType.Pixel)
        __BuildControl__control108(__ctrl.Buttons)
        __BuildControl__control110(__ctrl.ClientSideEvents)
        __BuildControl__control111(__ctrl.ValidationSettings)
    End Sub

    ''' <summary>
    ''' Quantity column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As BootstrapGridViewSpinEditColumn
        Dim ctrl As BootstrapGridViewSpinEditColumn = New BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "الكمية"
        ctrl.FieldName = "qty"
        ctrl.VisibleIndex = 4
        __BuildControl__control107(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control113(ByVal __ctrl As BootstrapTextBoxProperties)
        __ctrl.DisplayFormatString = "d"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As BootstrapGridViewTextColumn
        Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        ' Hidden tax column. The "d" format shows it as an integer only where the value's type
        ' supports that format.
        ctrl.Caption = "t_amount"
        ctrl.FieldName = "t_val"
        ctrl.Visible = False
        ctrl.VisibleIndex = 12
        __BuildControl__control113(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control115(ByVal __ctrl As BootstrapTextBoxProperties)
        __ctrl.DisplayFormatString = "d"
    End Sub

    ''' <summary>
    ''' Hidden discount column bound to d_val, which is round(a.d_val) in SqlDataSource_gv.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As BootstrapGridViewTextColumn
        Dim ctrl As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        ctrl.Caption = "d_amount"
        ctrl.FieldName = "d_val"
        ' Hidden, but the C3_Sum summary item still sums its values.
        ctrl.Visible = False
        ctrl.VisibleIndex = 11
        __BuildControl__control115(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the label that shows the total in the grid footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As ASPxLabel
        Dim ctrl As ASPxLabel = New ASPxLabel()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "labelSum"
        ' Client name labelSum, so script can change the footer total without a callback.
        ctrl.ClientInstanceName = "labelSum"
        ctrl.CssClass = "text-right fw-bold"
        ' The label's text is set in __DataBinding__control118 when the footer template binds.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control118
        Return ctrl
    End Function

    ''' <summary>
    ''' DataBinding handler of labelSum.
    ''' </summary>
    Public Sub __DataBinding__control118(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As ASPxLabel = CType(sender, ASPxLabel)
        ' The binding container has to be a GridViewFooterCellTemplateContainer; in any other
        ' container the cast throws InvalidCastException.
        Dim Container As GridViewFooterCellTemplateContainer = CType(target.BindingContainer, GridViewFooterCellTemplateContainer)
        ' The footer label shows the value returned by the base GetTotalSummaryValue, formatted
        ' with the current culture.
        target.Text = Convert.ToString(CObj(MyBase.GetTotalSummaryValue()), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Footer template of the total column: labelSum inside a right-aligned div.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control117(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""text-right"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim sumLabel As ASPxLabel = __BuildControl__control118()
        parser.AddParsedSubObject(sumLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control120(ByVal __ctrl As SpinEditClientSideEvents)
        ' A hand-edited line total also passes through update_total when focus leaves.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                      update_total();" & vbCrLf & "                     }"
    End Sub

    ''' <summary>
    ''' Editor settings of the line total column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control119(ByVal __ctrl As BootstrapSpinEditProperties)
        ' Client name item_total for the shared total editor.
        __ctrl.ClientInstanceName = "item_total"
        ' General format, as in the quantity column, so no fixed decimals are shown.
        __ctrl.DisplayFormatString = "g"
        __BuildControl__control120(__ctrl.ClientSideEvents)
    End Sub

    ''' <summary>
    ''' Line total column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As BootstrapGridViewSpinEditColumn
        Dim ctrl As BootstrapGridViewSpinEditColumn = New BootstrapGridViewSpinEditColumn()
        ' Its footer holds labelSum, so the bill total sits under the line totals.
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control117))
        ctrl.Caption = "المجموع"
        ctrl.FieldName = "item_total"
        ' Position 7, after tax.
        ctrl.VisibleIndex = 7
        __BuildControl__control119(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    ''' <summary>
    ''' Display order follows VisibleIndex, not the order columns are added. barcode shares 1 with
    ''' the hidden id, and qty shares 4 with the two hidden date columns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(ByVal __ctrl As BootstrapGridViewColumnCollection)
        ' Visible columns appear in VisibleIndex order, whatever the order of the Add calls below:
        ' command 0, barcode 1, item 2, unit 3, qty 4, unit cost 5, tax 6, total 7, remark 8,
        ' delete 9. The delete column is added sixth but is shown last.
        Dim commandColumn As BootstrapGridViewCommandColumn = __BuildControl__control67()
        __ctrl.Add(commandColumn)
        Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control72()
        __ctrl.Add(idColumn)
        Dim remarkColumn As BootstrapGridViewTextColumn = __BuildControl__control74()
        __ctrl.Add(remarkColumn)
        Dim barcodeColumn As BootstrapGridViewTextColumn = __BuildControl__control77()
        __ctrl.Add(barcodeColumn)
        Dim itemColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control83()
        __ctrl.Add(itemColumn)
        Dim deleteColumn As BootstrapGridViewCommandColumn = __BuildControl__control90()
        __ctrl.Add(deleteColumn)
        Dim unitColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control91()
        __ctrl.Add(unitColumn)
        Dim priceColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control95()
        __ctrl.Add(priceColumn)
        Dim taxColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control99()
        __ctrl.Add(taxColumn)
        Dim endDateColumn As BootstrapGridViewDateColumn = __BuildControl__control101()
        __ctrl.Add(endDateColumn)
        Dim itemDateColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control103()
        __ctrl.Add(itemDateColumn)
        Dim qtyColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control106()
        __ctrl.Add(qtyColumn)
        Dim taxValColumn As BootstrapGridViewTextColumn = __BuildControl__control112()
        __ctrl.Add(taxValColumn)
        Dim discountValColumn As BootstrapGridViewTextColumn = __BuildControl__control114()
        __ctrl.Add(discountValColumn)
        Dim totalColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control116()
        __ctrl.Add(totalColumn)
    End Sub

    ''' <summary>
    ''' Sum of the line totals.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As ASPxSummaryItem
        Dim ctrl As ASPxSummaryItem = New ASPxSummaryItem()
        ' Sums item_total. Two lines, each 3 × 2.5 × u_val 12 = 90, give a C1_Sum of 180.
        ctrl.FieldName = "item_total"
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ' Tags C1_Sum to C4_Sum identify the four totals for code that looks them up by tag.
        ' Changing a tag breaks that lookup.
        ctrl.Tag = "C1_Sum"
        Return ctrl
    End Function

    ''' <summary>
    ''' Sum of the tax amounts.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As ASPxSummaryItem
        Dim ctrl As ASPxSummaryItem = New ASPxSummaryItem()
        ' Each t_val is tax_type_id times a.t_val, rounded. A line whose tax_id matches no tax row
        ' gets a null t_val, and a tax_type_id of 0 makes that line's tax 0.
        ctrl.FieldName = "t_val"
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ctrl.Tag = "C2_Sum"
        Return ctrl
    End Function

    ''' <summary>
    ''' Sum of d_val, the rounded line discount.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As ASPxSummaryItem
        Dim ctrl As ASPxSummaryItem = New ASPxSummaryItem()
        ctrl.FieldName = "d_val"
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ctrl.Tag = "C3_Sum"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control125() As ASPxSummaryItem
        Dim ctrl As ASPxSummaryItem = New ASPxSummaryItem()
        ' u_cost2 has no column in the grid, but it is still summed, because a summary needs only
        ' the field in the data source.
        ctrl.FieldName = "u_cost2"
        ctrl.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ctrl.Tag = "C4_Sum"
        Return ctrl
    End Function

    ''' <summary>
    ''' The four summary items occupy indexes 0 to 3 of TotalSummary in this order: item_total,
    ''' t_val, d_val, u_cost2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control121(ByVal __ctrl As ASPxSummaryItemCollection)
        Dim totalSum As ASPxSummaryItem = __BuildControl__control122()
        __ctrl.Add(totalSum)
        Dim taxSum As ASPxSummaryItem = __BuildControl__control123()
        __ctrl.Add(taxSum)
        Dim discountSum As ASPxSummaryItem = __BuildControl__control124()
        __ctrl.Add(discountSum)
        Dim cost2Sum As ASPxSummaryItem = __BuildControl__control125()
        __ctrl.Add(cost2Sum)
    End Sub

    ''' <summary>
    ''' Builds the line grid over SqlDataSource_gv.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        Dim ctrl As BootstrapGridView = New BootstrapGridView()
        ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ' No columns are generated from the query. Only the columns in __BuildControl__control66
        ' appear, even though the query also returns fields such as u_val and u_cost2.
        ctrl.AutoGenerateColumns = False
        ctrl.ClientInstanceName = "ASPxGridView1"
        ' Shows the title panel above the rows; the next class removes its top body padding.
        ctrl.Settings.ShowTitlePanel = True
        ctrl.CssClasses.PanelBodyTop = "p-0 m-0"
        ' With the rows cache off, rows are read again from SqlDataSource_gv on each callback
        ' instead of being kept in page state. Each callback therefore runs the items_temp query.
        ctrl.EnableRowsCache = False
        ' SqlDataSource_gv is a direct child of this user control, outside the callback panel.
        ctrl.DataSourceID = "SqlDataSource_gv"
        ' The key is id, which the query fills from a.no_. Row deletion and batch updates identify
        ' lines by that number.
        ctrl.KeyFieldName = "id"
        ' Client events, editing, display, pager, behaviour, columns and summaries are all
        ' configured before any server handler is attached.
        __BuildControl__control60(ctrl.ClientSideEvents)
        __BuildControl__control61(ctrl.SettingsEditing)
        __BuildControl__control63(ctrl.Settings)
        __BuildControl__control64(ctrl.SettingsPager)
        __BuildControl__control65(ctrl.SettingsBehavior)
        __BuildControl__control66(ctrl.Columns)
        __BuildControl__control121(ctrl.TotalSummary)
        ' Every grid event handler is removed before it is added, so each one is subscribed once
        ' even if this builder runs again.
        RemoveHandler ctrl.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
        ' RowDeleted runs on the server after a row has been deleted.
        AddHandler ctrl.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
        RemoveHandler ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
        ' BatchUpdate receives the inserted, updated and deleted rows of one batch save together.
        AddHandler ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
        RemoveHandler ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        ' CustomCallback handles PerformCallback calls on the grid from client script, together
        ' with their parameter.
        AddHandler ctrl.CustomCallback, AddressOf MyBase.ASPxGridView1_CustomCallback
        RemoveHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        ' InitNewRow lets the base class give a new row its starting values.
        AddHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        RemoveHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
        ' RowValidating checks a row's values on the server before they are accepted.
        AddHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
        RemoveHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        ' RowDeleting runs before a row is deleted, and its event arguments can cancel the
        ' deletion.
        AddHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        RemoveHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        ' CustomColumnDisplayText lets the base class change the text shown in a cell without
        ' changing the stored value.
        AddHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler ctrl.HtmlRowPrepared, AddressOf MyBase.ASPxGridView1_HtmlRowPrepared
        ' HtmlRowPrepared runs as the HTML of each row is prepared.
        AddHandler ctrl.HtmlRowPrepared, AddressOf MyBase.ASPxGridView1_HtmlRowPrepared
        RemoveHandler ctrl.DataBound, AddressOf MyBase.ASPxGridView1_DataBound
        ' DataBound runs once the grid has bound to its rows.
        AddHandler ctrl.DataBound, AddressOf MyBase.ASPxGridView1_DataBound
        Return ctrl
    End Function

    ''' <summary>
    ''' Content of the grid's layout item, in order: the hidden field h_item_id, the tax data
    ''' source, the hint and the grid.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim itemIdField As ASPxHiddenField = __BuildControlh_item_id()
        parser.AddParsedSubObject(itemIdField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        ' The tax source sits here beside the grid, because the grid's tax column editor names it
        ' by ID.
        Dim taxSource As SqlDataSource = __BuildControlSqlDataSource_tax()
        parser.AddParsedSubObject(taxSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim hint As ASPxHint = __BuildControlASPxHint1()
        parser.AddParsedSubObject(hint)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        ' The grid is the last control in this content control.
        Dim grid As BootstrapGridView = __BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control58(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control59()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Full-width layout item for the grid.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.ColSpanMd = 12
        ctrl.Caption = ""
        ' The caption is hidden, so the grid fills the whole item.
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        __BuildControl__control58(ctrl.ContentCollection)
        Return ctrl
    End Function

    ''' <summary>
    ''' Not required, so an empty discount passes the required check.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control132(ByVal __ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control131(ByVal __ctrl As BootstrapEditorValidationSettings)
        ' The discount is optional, but custom validation still runs within entryGroup. Errors
        ' show as an icon with a tooltip.
        __ctrl.EnableCustomValidation = True
        __ctrl.CausesValidation = True
        __ctrl.ValidationGroup = "entryGroup"
        __ctrl.ErrorDisplayMode = ErrorDisplayMode.ImageWithTooltip
        __BuildControl__control132(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control133(ByVal __ctrl As SpinEditClientSideEvents)
        ' After update_gv_total recalculates, changed_ is reset. update_unchange runs on focus,
        ' and onValidation handles the custom validation enabled above.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "               //    ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf & "update_gv_total();" & vbCrLf & "changed_=false;" & vbCrLf & "  //          }" & vbTab & vbCrLf & "}"
        __ctrl.GotFocus = "update_unchange"
        __ctrl.Validation = "onValidation"
    End Sub

    ''' <summary>
    ''' Builds the bill discount editor. Its layout item binds it to a.d_val.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldiscount() As BootstrapSpinEdit
        Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
        discount = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "discount"
        ctrl.ClientInstanceName = "discount"
        ' NullText appears in the empty editor in place of the caption, which the layout item
        ' hides.
        ctrl.NullText = "الخصم"
        __BuildControl__control131(ctrl.ValidationSettings)
        __BuildControl__control133(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    ''' <summary>
    ''' Wraps the discount editor for its layout item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim discountEdit As BootstrapSpinEdit = __BuildControldiscount()
        parser.AddParsedSubObject(discountEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control129(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control130()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Caption alignment left unset for the discount item; the caption itself is hidden.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control134(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
    End Sub

    ''' <summary>
    ''' Layout item for the discount amount.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.Caption = "مبلغ الخصم"
        ctrl.FieldName = "d_val"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        ' BeginRow starts a new row in the discount group, so the discount amount and the discount
        ' type share the first row.
        ctrl.BeginRow = True
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        __BuildControl__control129(ctrl.ContentCollection)
        __BuildControl__control134(ctrl.CaptionSettings)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control138(ByVal __ctrl As ListEditClientSideEvents)
        ' Changing the discount type recalculates through discount_bill.
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & vbTab & "discount_bill();" & vbCrLf & "}"
    End Sub

    ''' <summary>
    ''' Builds the radio list of discount types; choosing a type runs discount_bill on the client.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldiscount_type() As BootstrapRadioButtonList
        Dim ctrl As BootstrapRadioButtonList = New BootstrapRadioButtonList()
        discount_type = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "discount_type"
        ctrl.ClientInstanceName = "discount_type"
        ' The options are laid out side by side.
        ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
        ' SqlDataSource_discount_type is the sibling added right after this list.
        ctrl.DataSourceID = "SqlDataSource_discount_type"
        ctrl.TextField = "name"
        ' ValueField discount_id is the alias of discount_type.id, matching a.discount_id bound
        ' through the layout item.
        ctrl.ValueField = "discount_id"
        ' Fixed width of 200 pixels.
        ctrl.Width = New Unit(200.0R, UnitType.Pixel)
        __BuildControl__control138(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_discount_type() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_discount_type = ctrl
        ctrl.ID = "SqlDataSource_discount_type"
        ' Sorted by id descending, so the type with the highest id appears first in the horizontal
        ' list.
        ctrl.SelectCommand = "select id,name,id discount_id from discount_type order by id desc"
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' Content of the discount type item: an empty div with class qty, then the radio list, then
    ''' its data source.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""qty"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim discountTypeList As BootstrapRadioButtonList = __BuildControldiscount_type()
        parser.AddParsedSubObject(discountTypeList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim discountTypeSource As SqlDataSource = __BuildControlSqlDataSource_discount_type()
        parser.AddParsedSubObject(discountTypeSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control136(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control137()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Layout item for the discount type.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control135() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ' FieldName discount_id binds a.discount_id of the bill.
        ctrl.FieldName = "discount_id"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        ' No caption; the option texts serve as the labels.
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        __BuildControl__control136(ctrl.ContentCollection)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control142(ByVal __ctrl As SpinEditClientSideEvents)
        ' Same focus pattern as the discount editor: totals are recomputed on leave, then changed_
        ' is reset.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "               //    ASPxCallbackPanel1.PerformCallback(2);//update total" & vbCrLf & vbTab & "update_gv_total();" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbCrLf & "changed_=false;" & vbCrLf & "  //          }" & vbTab & vbCrLf & "}"
        __ctrl.GotFocus = "update_unchange"
    End Sub

    ''' <summary>
    ''' Builds the other-charges editor, bound through its layout item to a.cost2. Unlike the
    ''' discount editor, it has no validation settings and no Validation handler.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcost2() As BootstrapSpinEdit
        Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
        cost2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "cost2"
        ctrl.ClientInstanceName = "cost2"
        ' NullText stands in for the hidden caption.
        ctrl.NullText = "رسوم أخرى"
        __BuildControl__control142(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control141() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim cost2Edit As BootstrapSpinEdit = __BuildControlcost2()
        parser.AddParsedSubObject(cost2Edit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control140(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control141()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control143(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
    End Sub

    ''' <summary>
    ''' Layout item for other charges.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.Caption = "رسوم أخرى"
        ' FieldName cost2 binds a.cost2.
        ctrl.FieldName = "cost2"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        ' BeginRow puts the charges editor and the fee account combo on the group's second row.
        ctrl.BeginRow = True
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        __BuildControl__control140(ctrl.ContentCollection)
        __BuildControl__control143(ctrl.CaptionSettings)
        Return ctrl
    End Function

    ''' <summary>
    ''' Item template literal for the fee account combo. It has the same layout as the account
    ''' combo's: four static strings around name, acc_no and gsm.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<h5 class=""mt-0"">")
        ctrl.SetStaticString(1, " </h5>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
        ctrl.SetStaticString(2, "  ")
        ctrl.SetStaticString(3, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab)
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control148
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills name, acc_no and gsm, in that order, for one list item of the fee account combo.
    ''' </summary>
    Public Sub __DataBind__control148(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The binding container must be a ListEditItemTemplateContainer, or the cast throws
        ' InvalidCastException.
        Dim Container As ListEditItemTemplateContainer = CType(target.BindingContainer, ListEditItemTemplateContainer)
        target.SetDataBoundString(0, Convert.ToString(MyBase.Eval("name"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(MyBase.Eval("acc_no"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(MyBase.Eval("gsm"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Template build method for cost_id items. It adds a new literal to each list item container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control147(ByVal __ctrl As Control)
        Dim literal As DataBoundLiteralControl = __BuildControl__control148()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control149(ByVal __ctrl As BootstrapClearButton)
        ' The fee account combo has no clear button either.
        __ctrl.DisplayMode = ClearButtonDisplayMode.Never
    End Sub

    ''' <summary>
    ''' Fields of the fee account list, in the same order as the account combo's: acc_no, name, gsm.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control151() As BootstrapListBoxField
        Dim ctrl As BootstrapListBoxField = New BootstrapListBoxField()
        ctrl.FieldName = "acc_no"
        ctrl.SettingsMultiColumn.Caption = "رقم الحساب"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As BootstrapListBoxField
        Dim ctrl As BootstrapListBoxField = New BootstrapListBoxField()
        ctrl.FieldName = "name"
        ctrl.SettingsMultiColumn.Caption = "الإسم"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As BootstrapListBoxField
        Dim ctrl As BootstrapListBoxField = New BootstrapListBoxField()
        ctrl.FieldName = "gsm"
        ctrl.SettingsMultiColumn.Caption = "التلفون"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control150(ByVal __ctrl As BootstrapListBoxFieldCollection)
        Dim accNoField As BootstrapListBoxField = __BuildControl__control151()
        __ctrl.Add(accNoField)
        Dim nameField As BootstrapListBoxField = __BuildControl__control152()
        __ctrl.Add(nameField)
        Dim gsmField As BootstrapListBoxField = __BuildControl__control153()
        __ctrl.Add(gsmField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control155(ByVal __ctrl As RequiredFieldValidationPattern)
        ' The fee account is optional, unlike the main account.
        __ctrl.IsRequired = False
    End Sub

    ''' <summary>
    ''' Fee account validation: a member of entryGroup, but not required.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control154(ByVal __ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        __BuildControl__control155(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control156(ByVal __ctrl As ComboBoxClientSideEvents)
        ' Shows button 0 only while an account is selected. The combo defines no buttons of its
        ' own, so this call has no visible button to toggle.
        __ctrl.SelectedIndexChanged = "function(s,e){" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "if(s.GetSelectedIndex()!=-1) {" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "s.SetButtonVisible(0,true);" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "else{" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "s.SetButtonVisible(0,false);" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "}"
    End Sub

    ''' <summary>
    ''' Builds the fee account combo.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcost_id() As BootstrapComboBox
        Dim ctrl As BootstrapComboBox = New BootstrapComboBox()
        cost_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ' List rows are rendered by __BuildControl__control147.
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control147))
        ctrl.ID = "cost_id"
        ctrl.ClientInstanceName = "cost_id"
        ' NullText stands in for the hidden caption.
        ctrl.NullText = "حساب الرسوم"
        ' Shares SqlDataSource_accounts and its value alias cus_name with the account combo.
        ' Changing that query affects both combos.
        ctrl.DataSourceID = "SqlDataSource_accounts"
        ctrl.TextField = "name"
        ctrl.ValueField = "cus_name"
        ' DropDown allows free text, unlike the account combo's DropDownList, so cost_id may hold
        ' a value that is not in the list.
        ctrl.DropDownStyle = DropDownStyle.DropDown
        ' Same rule as the account combo: {1} is the second field added, name.
        ctrl.TextFormatString = "{1}"
        ' Callback mode loads customers on demand.
        ctrl.EnableCallbackMode = True
        __BuildControl__control149(ctrl.ClearButton)
        __BuildControl__control150(ctrl.Fields)
        __BuildControl__control154(ctrl.ValidationSettings)
        __BuildControl__control156(ctrl.ClientSideEvents)
        ' cost_id shares cus_name_ButtonClick with cus_name, so that handler must use the sender
        ' to tell which combo raised it.
        RemoveHandler ctrl.ButtonClick, AddressOf MyBase.cus_name_ButtonClick
        AddHandler ctrl.ButtonClick, AddressOf MyBase.cus_name_ButtonClick
        ' cusName_CustomFiltering handles list filtering on the server for this combo. The account
        ' combo does not attach it.
        RemoveHandler ctrl.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
        AddHandler ctrl.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
        Return ctrl
    End Function

    ''' <summary>
    ''' Wraps the fee account combo for its layout item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control146() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim costAccountCombo As BootstrapComboBox = __BuildControlcost_id()
        parser.AddParsedSubObject(costAccountCombo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control145(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control146()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Layout item for the fee account.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control144() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ' FieldName cost_id binds a.cost_id.
        ctrl.FieldName = "cost_id"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        ctrl.Caption = ""
        __BuildControl__control145(ctrl.ContentCollection)
        Return ctrl
    End Function

    ''' <summary>
    ''' Items of the discount group, in order: discount amount, discount type, other charges, fee
    ''' account.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control127(ByVal __ctrl As BootstrapLayoutItemCollection)
        Dim discountValItem As BootstrapLayoutItem = __BuildControl__control128()
        __ctrl.Add(discountValItem)
        Dim discountTypeItem As BootstrapLayoutItem = __BuildControl__control135()
        __ctrl.Add(discountTypeItem)
        Dim cost2Item As BootstrapLayoutItem = __BuildControl__control139()
        __ctrl.Add(cost2Item)
        Dim costAccountItem As BootstrapLayoutItem = __BuildControl__control144()
        __ctrl.Add(costAccountItem)
    End Sub

    ''' <summary>
    ''' Group that holds the discount and the extra charges.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As BootstrapLayoutGroup
        Dim ctrl As BootstrapLayoutGroup = New BootstrapLayoutGroup()
        ctrl.Caption = "الخصم والرسوم"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        ' The name discount_group lets code find this group in the layout by name.
        ctrl.Name = "discount_group"
        ' ColSpanMd 6 makes the group half the width of the form from the md breakpoint up.
        ctrl.ColSpanMd = 6
        ' Every part of the group has padding and margin removed, except that the container keeps
        ' horizontal padding, because it uses only py-0.
        ctrl.CssClasses.GroupContent = "p-0 m-0"
        ctrl.CssClasses.GroupHeader = "p-0 m-0"
        ctrl.CssClasses.Group = "p-0 m-0"
        ctrl.CssClasses.GroupContainer = "py-0 m-0"
        __BuildControl__control127(ctrl.Items)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden bill id box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltr_id() As BootstrapTextBox
        Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
        tr_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tr_id"
        ' ClientVisible False still renders the box hidden, so script can read tr_id.
        ctrl.ClientVisible = False
        ' Client name tr_id, which script can read with tr_id.GetValue().
        ctrl.ClientInstanceName = "tr_id"
        Return ctrl
    End Function

    ''' <summary>
    ''' Wraps tr_id for its layout item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim trIdBox As BootstrapTextBox = __BuildControltr_id()
        parser.AddParsedSubObject(trIdBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control158(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control159()
        __ctrl.Add(content)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control157() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ctrl.Caption = ""
        ' p_id carries a.id into the hidden tr_id box, so the bill id is available to client
        ' script.
        ctrl.FieldName = "p_id"
        ctrl.ColSpanMd = 12
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        __BuildControl__control158(ctrl.ContentCollection)
        Return ctrl
    End Function

    ''' <summary>
    ''' Items of the title group, in render order. The spans 4, 4 and 4 fill the first row; account
    ''' and warehouse take 8 columns of the next.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As BootstrapLayoutItemCollection)
        Dim numberItem As BootstrapLayoutItem = __BuildControl__control10()
        __ctrl.Add(numberItem)
        Dim dateItem As BootstrapLayoutItem = __BuildControl__control16()
        __ctrl.Add(dateItem)
        Dim currItem As BootstrapLayoutItem = __BuildControl__control22()
        __ctrl.Add(currItem)
        Dim accountItem As BootstrapLayoutItem = __BuildControl__control30()
        __ctrl.Add(accountItem)
        Dim storeItem As BootstrapLayoutItem = __BuildControl__control47()
        __ctrl.Add(storeItem)
        Dim remarksItem As BootstrapLayoutItem = __BuildControl__control53()
        __ctrl.Add(remarksItem)
        ' The grid item takes a full row of 12 columns.
        Dim gridItem As BootstrapLayoutItem = __BuildControl__control57()
        __ctrl.Add(gridItem)
        ' The discount group follows the grid at half width.
        Dim discountGroup As BootstrapLayoutGroup = __BuildControl__control126()
        __ctrl.Add(discountGroup)
        ' The hidden bill id item comes last.
        Dim trIdItem As BootstrapLayoutItem = __BuildControl__control157()
        __ctrl.Add(trIdItem)
    End Sub

    ''' <summary>
    ''' Top group of the form; it holds every visible item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As BootstrapLayoutGroup
        Dim ctrl As BootstrapLayoutGroup = New BootstrapLayoutGroup()
        ctrl.Caption = "صرف مخزني"
        ctrl.ColSpanMd = 12
        ctrl.CssClasses.Group = "p-0 m-0"
        ctrl.CssClasses.GroupContainer = "p-0 m-0"
        ctrl.CssClasses.GroupContent = "p-0 m-0"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
        ' Default decoration for the group frame.
        ctrl.Decoration = BootstrapLayoutGroupDecoration.Default
        ' The name form_title lets code find this group by name.
        ctrl.Name = "form_title"
        __BuildControl__control9(ctrl.Items)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the spin editor inside the hidden id item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxFormLayout1_E1() As BootstrapSpinEdit
        Dim ctrl As BootstrapSpinEdit = New BootstrapSpinEdit()
        ASPxFormLayout1_E1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1_E1"
        ' Starts at decimal zero; four zero Int32 parts give 0.
        ctrl.Number = New Decimal(New Integer() {0, 0, 0, 0})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control162() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim idEdit As BootstrapSpinEdit = __BuildControlASPxFormLayout1_E1()
        parser.AddParsedSubObject(idEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control161(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control162()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Layout item for the bill id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control160() As BootstrapLayoutItem
        Dim ctrl As BootstrapLayoutItem = New BootstrapLayoutItem()
        ' FieldName id binds a.id from SqlDataSource1.
        ctrl.FieldName = "id"
        ' Visible False keeps this id item out of the output entirely.
        ctrl.Visible = False
        __BuildControl__control161(ctrl.ContentCollection)
        Return ctrl
    End Function

    ''' <summary>
    ''' The form's top level holds two entries: the title group and the hidden id item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As BootstrapLayoutItemCollection)
        Dim titleGroup As BootstrapLayoutGroup = __BuildControl__control8()
        __ctrl.Add(titleGroup)
        Dim idItem As BootstrapLayoutItem = __BuildControl__control160()
        __ctrl.Add(idItem)
    End Sub

    ''' <summary>
    ''' Caption alignment is left at the default for all items.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control163(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
    End Sub

    ''' <summary>
    ''' Items are centred by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control164(ByVal __ctrl As BootstrapLayoutGroupItemSettings)
        __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
    End Sub

    ''' <summary>
    ''' Builds the form layout that binds the bill header.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxFormLayout1() As BootstrapFormLayout
        Dim ctrl As BootstrapFormLayout = New BootstrapFormLayout()
        ASPxFormLayout1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1"
        ' No colon after the captions.
        ctrl.ShowItemCaptionColon = False
        ctrl.ClientInstanceName = "ASPxFormLayout1"
        ' Each layout item binds by FieldName to a column of SqlDataSource1, such as p_ref_no,
        ' date_, curr, cus_name, br_id, remarks, d_val, discount_id, cost2, cost_id, p_id and id.
        ' A name missing from the query leaves its editor unbound.
        ctrl.DataSourceID = "SqlDataSource1"
        ' CSS, items, caption settings and item settings are all set before the handler is
        ' attached.
        __BuildControl__control6(ctrl.CssClasses)
        __BuildControl__control7(ctrl.Items)
        __BuildControl__control163(ctrl.SettingsItemCaptions)
        __BuildControl__control164(ctrl.SettingsItems)
        ' ASPxFormLayout1_LayoutItemDataBound runs for each item after it binds, so the base class
        ' can adjust an editor once its value is set.
        RemoveHandler ctrl.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
        AddHandler ctrl.LayoutItemDataBound, AddressOf MyBase.ASPxFormLayout1_LayoutItemDataBound
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidden company id box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlh_comp_id() As BootstrapTextBox
        Dim ctrl As BootstrapTextBox = New BootstrapTextBox()
        h_comp_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "h_comp_id"
        ' Rendered but hidden, so script can still read the company id from h_comp_id.
        ctrl.ClientVisible = False
        ctrl.ClientInstanceName = "h_comp_id"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the add-cash-account child control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControladd_cash_account() As usercontrols_add_cash_account_ascx
        Dim ctrl As usercontrols_add_cash_account_ascx = New usercontrols_add_cash_account_ascx()
        add_cash_account = ctrl
        ' InitializeAsUserControl prepares the child for this page before it is added.
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_cash_account"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the add-account child control; its AccountAdded event is routed to the base class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControladd_account() As usercontrols_add_account_ascx
        Dim ctrl As usercontrols_add_account_ascx = New usercontrols_add_account_ascx()
        add_account = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_account"
        RemoveHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
        ' AccountAdded from the add-account control goes to UserControlChild1_AccountAdded, with a
        ' single subscription kept by removing first.
        AddHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the add-item child control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControladd_item() As usercontrols_add_item_ascx
        Dim ctrl As usercontrols_add_item_ascx = New usercontrols_add_item_ascx()
        add_item = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_item"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the add-currency-price child control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControladd_curr_price() As usercontrols_add_curr_price_ascx
        Dim ctrl As usercontrols_add_curr_price_ascx = New usercontrols_add_curr_price_ascx()
        add_curr_price = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_curr_price"
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the bill-level currency price child control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControladd_curr_price_bill() As usercontrols_add_curr_price_bill_ascx
        Dim ctrl As usercontrols_add_curr_price_bill_ascx = New usercontrols_add_curr_price_bill_ascx()
        add_curr_price_bill = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_curr_price_bill"
        Return ctrl
    End Function

    ''' <summary>
    ''' Content of the callback panel, in order: header card, form layout, hidden company box, then
    ''' the five child dialogs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As ContentControl
        Dim ctrl As ContentControl = New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        ' The header control is placed in a fixed-top card above the form layout.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""row fixed-top m-0 p-0 card"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-12"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
        Dim headerBill As usercontrols_header_bill_ascx = __BuildControlheader_bill()
        parser.AddParsedSubObject(headerBill)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & vbTab))
        ' The form layout follows the header card.
        Dim formLayout As BootstrapFormLayout = __BuildControlASPxFormLayout1()
        parser.AddParsedSubObject(formLayout)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        ' h_comp_id sits inside the panel, so a panel callback re-renders it together with the
        ' form.
        Dim compIdBox As BootstrapTextBox = __BuildControlh_comp_id()
        parser.AddParsedSubObject(compIdBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        ' The child dialogs come after the form, so their output follows the form inside the
        ' panel.
        Dim cashAccountControl As usercontrols_add_cash_account_ascx = __BuildControladd_cash_account()
        parser.AddParsedSubObject(cashAccountControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim accountControl As usercontrols_add_account_ascx = __BuildControladd_account()
        parser.AddParsedSubObject(accountControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim itemControl As usercontrols_add_item_ascx = __BuildControladd_item()
        parser.AddParsedSubObject(itemControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim currPriceControl As usercontrols_add_curr_price_ascx = __BuildControladd_curr_price()
        parser.AddParsedSubObject(currPriceControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim currPriceBillControl As usercontrols_add_curr_price_bill_ascx = __BuildControladd_curr_price_bill()
        parser.AddParsedSubObject(currPriceBillControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbCrLf & vbTab & vbTab))
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the panel's single content control.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As ContentControlCollection)
        Dim content As ContentControl = __BuildControl__control5()
        __ctrl.Add(content)
    End Sub

    ''' <summary>
    ''' Builds the callback panel that wraps the whole visible form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
        Dim ctrl As BootstrapCallbackPanel = New BootstrapCallbackPanel()
        ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ' The ID and the client name are both ASPxCallbackPanel1, the name client scripts use for
        ' PerformCallback(7), PerformCallback(14) and typed item text.
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        __BuildControl__control3(ctrl.ClientSideEvents)
        ' Everything built here is re-rendered when ASPxCallbackPanel1 completes a callback. This
        ' includes the form, header and add dialogs. EndCallback_panel runs afterwards on the
        ' client.
        __BuildControl__control4(ctrl.ContentCollection)
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        ' The callback parameter sent from client script, such as 7, 14 or typed item text,
        ' arrives here as the callback argument.
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

    ''' <summary>
    ''' First of nine hidden fields. Each one uses the same name for its ID and its client object,
    ''' so script and server code refer to it by one name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf"
        ctrl.ClientInstanceName = "hf"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_tr_id() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf_tr_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_tr_id"
        ctrl.ClientInstanceName = "hf_tr_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_b_tr_id() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf_b_tr_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_b_tr_id"
        ctrl.ClientInstanceName = "hf_b_tr_id"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_opt() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf_opt = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_opt"
        ctrl.ClientInstanceName = "hf_opt"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_change() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf_change = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_change"
        ctrl.ClientInstanceName = "hf_change"
        Return ctrl
    End Function

    ''' <summary>
    ''' hf_tr_type is the field whose cbVal entry the currency combo's button script copies. A value
    ''' has to be stored under that key before the button is clicked.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_tr_type() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf_tr_type = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_tr_type"
        ctrl.ClientInstanceName = "hf_tr_type"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_end_date() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf_end_date = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_end_date"
        ctrl.ClientInstanceName = "hf_end_date"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_item_price() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf_item_price = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_item_price"
        ctrl.ClientInstanceName = "hf_item_price"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhf_tax_id() As ASPxHiddenField
        Dim ctrl As ASPxHiddenField = New ASPxHiddenField()
        hf_tax_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "hf_tax_id"
        ctrl.ClientInstanceName = "hf_tax_id"
        Return ctrl
    End Function

    ''' <summary>
    ''' user_id parameter for the grid query.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control166() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.DefaultValue = "0"
        ' Int32, so the session value is converted to an integer; 0 is used when the session has
        ' none.
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    ''' <summary>
    ''' session_id parameter for the grid query.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control167() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "session_id"
        ctrl.SessionField = "session_id"
        ' With no Type or DbType set, session_id is passed as a string. This must still compare
        ' correctly with items_temp.session_id.
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control168() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "round_"
        ctrl.SessionField = "round_"
        ' Default precision is 5 decimal places. It is typed Int32 because round's second argument
        ' must be an integer.
        ctrl.DefaultValue = "5"
        ctrl.Type = TypeCode.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control165(ByVal __ctrl As ParameterCollection)
        Dim userIdParam As SessionParameter = __BuildControl__control166()
        __ctrl.Add(userIdParam)
        Dim sessionIdParam As SessionParameter = __BuildControl__control167()
        __ctrl.Add(sessionIdParam)
        Dim roundParam As SessionParameter = __BuildControl__control168()
        __ctrl.Add(roundParam)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_gv() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_gv = ctrl
        ' Every number is rounded to @round_ places. With round_ 2, qty 3, price 2.5 and u_val 12
        ' give an item_price of 30 and an item_total of 90. unit_id and barcode come from
        ' subqueries. In this query curr holds the currency name and curr_name its id, the reverse
        ' of SqlDataSource1.
        ctrl.ID = "SqlDataSource_gv"
        ' Lines come from items_temp and are filtered by user_id and session_id, so each user
        ' session edits its own set of draft lines. With neither value in session, the defaults 0
        ' and -1 are used, and only rows stored under exactly those values are returned.
        ctrl.SelectCommand = "select a.no_ id,a.item_id,round(a.qty,@round_) qty" & vbCrLf & vbTab & vbTab & vbTab & ",round(a.price,@round_) price," & vbCrLf & "round(a.price*a.u_val,@round_) item_price," & vbCrLf & "round(a.qty*a.price*a.u_val,@round_) item_total," & vbCrLf & "(select name from units where id=a.unit_id) unit_id," & vbCrLf & "(select barcode from items where id=a.item_id) barcode," & vbCrLf & "        a.u_val,a.tax_id,round((select tax_type_id from tax where id=a.tax_id)*a.t_val,@round_) t_val,a.remark," & vbCrLf & "        a.discount_id,round(a.d_val,@round_) d_val," & vbCrLf & "c.id curr_name,c.name curr,1 selected,round(a.u_cost2,@round_) u_cost2 ,a.e_date,COALESCE(a.e_date::text,'') item_date" & vbCrLf & "from items_temp a,currency c" & vbCrLf & "where  a.curr_id=c.id" & vbCrLf & "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf & " order by a.no_ "
        ' The parameters are added after the command; they are evaluated only when the select
        ' runs.
        __BuildControl__control165(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' comp_id for the items query.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control170() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control169(ByVal __ctrl As ParameterCollection)
        Dim compIdParam As SessionParameter = __BuildControl__control170()
        __ctrl.Add(compIdParam)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_items() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_items = ctrl
        ctrl.ID = "SqlDataSource_items"
        ' Only active items of the session company are listed, sorted by name. A null barcode
        ' becomes '' so that barcode lookups never get null.
        ctrl.SelectCommand = "select id,name,id item_id,COALESCE(barcode,'') barcode from items where comp_id=@comp_id and is_active=1 order by name "
        ' Adds the single comp_id parameter.
        __BuildControl__control169(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control172() As Parameter
        Dim ctrl As Parameter = New Parameter()
        ' This is a plain Parameter, not bound to session or a control. It stays 0, listing units
        ' of item 0, until code sets it before the select runs.
        ctrl.DefaultValue = "0"
        ' Named item_id, to match @item_id in the units query.
        ctrl.Name = "item_id"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control171(ByVal __ctrl As ParameterCollection)
        Dim itemIdParam As Parameter = __BuildControl__control172()
        __ctrl.Add(itemIdParam)
    End Sub

    ''' <summary>
    ''' Builds the unit list used by the grid's unit editor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_units() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_units = ctrl
        ctrl.ID = "SqlDataSource_units"
        ' Lists only the units linked to one item through unit_item. Both text and value are the
        ' unit name, which matches what SqlDataSource_gv puts in unit_id.
        ctrl.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf & "        where a.unit_id=b.id and  a.item_id=@item_id"
        ' Adds the single item_id parameter.
        __BuildControl__control171(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' comp_id for the bill query.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control174() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "comp_id"
        ctrl.SessionField = "comp_id"
        ctrl.DefaultValue = "0"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "adj2_tr_id"
        ctrl.SessionField = "adj2_tr_id"
        ' With no adj2_tr_id in session, the bill query looks up id -1.
        ctrl.DefaultValue = "-1"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control176() As Parameter
        Dim ctrl As Parameter = New Parameter()
        ' Compared with the first three characters of a.tr_type as text. A tr_type of 1 gives '1'
        ' and matches the default; 15 gives '15' and 123 gives '123', so neither matches.
        ctrl.Name = "tr_type"
        ' No DbType is set, so the value is sent as a string. That matches the text comparison
        ' with substring(a.tr_type::text,1,3) in the query.
        ctrl.DefaultValue = "1"
        Return ctrl
    End Function

    ''' <summary>
    ''' Parameters of SqlDataSource1: comp_id and adj2_tr_id come from session, and tr_type from its
    ''' default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control173(ByVal __ctrl As ParameterCollection)
        Dim compIdParam As SessionParameter = __BuildControl__control174()
        __ctrl.Add(compIdParam)
        Dim trIdParam As SessionParameter = __BuildControl__control175()
        __ctrl.Add(trIdParam)
        Dim trTypeParam As Parameter = __BuildControl__control176()
        __ctrl.Add(trTypeParam)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource1 = ctrl
        ' The columns feed the form's FieldNames. p_ref_no and bill_no2 both come from a.bill_no2;
        ' curr and p_id are c.id and a.id; b_id is the customer id as text when that customer
        ' belongs to the bill's company, otherwise param2.
        ctrl.ID = "SqlDataSource1"
        ' Selects the bill being edited. Rows are limited to the session company and to a.id =
        ' @adj2_tr_id. When adj2_tr_id is missing from session, the default -1 is used, and the
        ' form binds to whatever row has that id, usually none.
        ctrl.SelectCommand = "select a.id id, COALESCE((select id::text from customers " & vbCrLf & "        where id=a.cus_id and comp_id=a.comp_id),a.param2)" & vbCrLf & "        b_id,a.date_,a.due_date,a.amount,a.d_amount,a.d_val" & vbCrLf & "        ,a.tax_amount,a.remarks,a.cash_id," & vbCrLf & "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf & "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf & "        a.br_id,a.cus_id,COALESCE(a.cus_id::text,a.param2) cus_name,a.discount_id,a.cost2,a.cost_id,a.curr_price" & vbCrLf & "from bills a,currency c,companies d " & vbCrLf & "where  a.comp_id=d.id" & vbCrLf & "and a.curr_id=c.id" & vbCrLf & "and d.id=@comp_id and a.id=@adj2_tr_id and substring(a.tr_type::text,1,3)=@tr_type"
        __BuildControl__control173(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' item_id for SqlDataSource_end_date2; it stays 0 until code sets it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control178() As Parameter
        Dim ctrl As Parameter = New Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_id"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control177(ByVal __ctrl As ParameterCollection)
        Dim itemIdParam As Parameter = __BuildControl__control178()
        __ctrl.Add(itemIdParam)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_end_date2() As SqlDataSource
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_end_date2 = ctrl
        ctrl.ID = "SqlDataSource_end_date2"
        ' Returns the item's units with the name repeated under the alias item_date. The alias is
        ' the only link to any control that binds item_date, so it must stay if such a binding
        ' uses this source.
        ctrl.SelectCommand = "select b.id,b.name,b.name item_date from unit_item a,units b " & vbCrLf & "        where a.unit_id=b.id and  a.item_id=@item_id"
        ' Adds the single item_id parameter.
        __BuildControl__control177(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    ''' <summary>
    ''' bill_tr_id, the first argument of get_item_qty_e_date.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control180() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "bill_tr_id"
        ctrl.SessionField = "bill_tr_id"
        ' With no bill_tr_id in session, the quantity function receives -1.
        ctrl.DefaultValue = "-1"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    ''' <summary>
    ''' item_no, a plain parameter that stays 0 until code sets it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control181() As Parameter
        Dim ctrl As Parameter = New Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_no"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    ''' <summary>
    ''' br_id from session, or 0 when the session has none.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control182() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "br_id"
        ctrl.SessionField = "br_id"
        ctrl.DefaultValue = "0"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control183() As Parameter
        Dim ctrl As Parameter = New Parameter()
        ctrl.Name = "tr_type"
        ctrl.DefaultValue = "1"
        ' Unlike the tr_type parameter of SqlDataSource1, this one is typed Int32, because the
        ' function takes it as a number rather than comparing text.
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    ''' <summary>
    ''' user_id from session, or 0 when absent.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control184() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "user_id"
        ctrl.SessionField = "user_id"
        ctrl.DefaultValue = "0"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    ''' <summary>
    ''' session_id from session.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control185() As SessionParameter
        Dim ctrl As SessionParameter = New SessionParameter()
        ctrl.Name = "session_id"
        ctrl.SessionField = "session_id"
        ctrl.DefaultValue = "-1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control186() As Parameter
        Dim ctrl As Parameter = New Parameter()
        ctrl.DefaultValue = "0"
        ctrl.Name = "item_id"
        ctrl.DbType = DbType.Int32
        Return ctrl
    End Function

    ''' <summary>
    ''' Seven parameters, one for each name in the select: six function arguments plus the item
    ''' filter. The two false flags are literals in the query and take no parameter.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control179(ByVal __ctrl As ParameterCollection)
        Dim billTrIdParam As SessionParameter = __BuildControl__control180()
        __ctrl.Add(billTrIdParam)
        Dim itemNoParam As Parameter = __BuildControl__control181()
        __ctrl.Add(itemNoParam)
        Dim brIdParam As SessionParameter = __BuildControl__control182()
        __ctrl.Add(brIdParam)
        Dim trTypeParam As Parameter = __BuildControl__control183()
        __ctrl.Add(trTypeParam)
        Dim userIdParam As SessionParameter = __BuildControl__control184()
        __ctrl.Add(userIdParam)
        Dim sessionIdParam As SessionParameter = __BuildControl__control185()
        __ctrl.Add(sessionIdParam)
        Dim itemIdParam As Parameter = __BuildControl__control186()
        __ctrl.Add(itemIdParam)
    End Sub

    ''' <summary>
    ''' br_id here comes from session, not from the warehouse combo on the form. Changing the combo
    ''' does not change this query unless code copies the value into session.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_end_date() As SqlDataSource
        ' Builds the source for the item-date combo.
        Dim ctrl As SqlDataSource = New SqlDataSource()
        SqlDataSource_end_date = ctrl
        ctrl.ID = "SqlDataSource_end_date"
        ' get_item_qty_e_date receives bill_tr_id, item_no, br_id, tr_type, two fixed false flags,
        ' user_id and session_id in that order. Its rows are then cut to item_name = @item_id. A
        ' null item_date is turned into '' so that the combo's value and text are always strings.
        ctrl.SelectCommand = "select br_id,item_name,item_qty,COALESCE(item_date::text,'') item_date " & vbCrLf & "          from get_item_qty_e_date(@bill_tr_id,@item_no,@br_id,@tr_type,false,false,@user_id,@session_id) where item_name=@item_id "
        ' Adds the seven parameters.
        __BuildControl__control179(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_adj2_edit_ascx)
        ' Children are added in render order: script bundle, ScriptManager, callback panel, hidden
        ' fields, then the data sources. The hidden fields lie outside the panel, so panel
        ' callbacks do not re-render them.
        Dim bundlesHolder As PlaceHolder = __BuildControl__control2()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(bundlesHolder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim scriptManagerCtrl As ScriptManager = __BuildControlScriptManager2()
        parser.AddParsedSubObject(scriptManagerCtrl)
        ' This literal opens three nested divs: the container, a row with id container, and a
        ' right-to-left column. The last literal closes them.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf & vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf & vbTab & vbTab & "id=""container"">" & vbCrLf & vbCrLf & vbTab & vbTab & "<div class=""col w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim callbackPanel As BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        ' The hidden fields follow the panel.
        Dim hiddenField As ASPxHiddenField = __BuildControlhf()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim trIdField As ASPxHiddenField = __BuildControlhf_tr_id()
        parser.AddParsedSubObject(trIdField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim billTrIdField As ASPxHiddenField = __BuildControlhf_b_tr_id()
        parser.AddParsedSubObject(billTrIdField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim optField As ASPxHiddenField = __BuildControlhf_opt()
        parser.AddParsedSubObject(optField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim changeField As ASPxHiddenField = __BuildControlhf_change()
        parser.AddParsedSubObject(changeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim trTypeField As ASPxHiddenField = __BuildControlhf_tr_type()
        parser.AddParsedSubObject(trTypeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim endDateField As ASPxHiddenField = __BuildControlhf_end_date()
        parser.AddParsedSubObject(endDateField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim itemPriceField As ASPxHiddenField = __BuildControlhf_item_price()
        parser.AddParsedSubObject(itemPriceField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Dim taxIdField As ASPxHiddenField = __BuildControlhf_tax_id()
        parser.AddParsedSubObject(taxIdField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab))
        ' The data sources come last, after the hidden fields.
        Dim gridSource As SqlDataSource = __BuildControlSqlDataSource_gv()
        parser.AddParsedSubObject(gridSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim itemsSource As SqlDataSource = __BuildControlSqlDataSource_items()
        parser.AddParsedSubObject(itemsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim unitsSource As SqlDataSource = __BuildControlSqlDataSource_units()
        parser.AddParsedSubObject(unitsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab))
        Dim billSource As SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(billSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim endDate2Source As SqlDataSource = __BuildControlSqlDataSource_end_date2()
        parser.AddParsedSubObject(endDate2Source)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab))
        Dim endDateSource As SqlDataSource = __BuildControlSqlDataSource_end_date()
        parser.AddParsedSubObject(endDateSource)
        ' Closes the three divs opened before the panel.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbTab & "</div>" & vbCrLf & "</div>" & vbCrLf & "</div>" & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base class initialises first; only then is the control tree built into this
        ' instance.
        MyBase.FrameworkInitialize()
        ' Builds the tree into Me, the instance being initialised.
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
