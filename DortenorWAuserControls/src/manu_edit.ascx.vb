Imports DortenorWA.userControls
Imports System.Web.UI
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP

    ''' <summary>
    ''' Builds the control tree of an order edit user control in code. FrameworkInitialize points
    ''' the control at the cached string resource and then runs __BuildControlTree. That method
    ''' calls one builder per control, depth first, and each builder creates a control, stores it in
    ''' the member of that name, applies its settings and wires its server handlers.
    ''' ASPxCallbackPanel1 holds the header user control, a form layout of header editors, a
    ''' batch-edit grid of temporary lines and four add-dialog user controls. Hidden fields, a
    ''' quantity popup and the SQL data sources sit outside the panel, and editors reach those
    ''' sources only through DataSourceID strings.
    ''' </summary>
    Public Class usercontrols_manu_edit_ascx
        Inherits Global.userControls_manu_edit

        ''' <summary>
        ''' Shared by all instances of the type in the application domain, not kept per request. It
        ''' turns True only after the resource has been stored and is never reset afterwards, so
        ''' later constructors skip the read and go straight to the cached object.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the object returned by ReadStringResource. FrameworkInitialize hands it to
        ''' SetStringResourcePointer at offset 0, and CreateResourceBasedLiteralControl then cuts
        ''' the popup's static markup out of it by offset and length. Those offsets only make sense
        ''' against this exact resource.
        ''' </summary>
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Relative and ~ paths inside this control resolve against this path.
            Me.AppRelativeVirtualPath = "~/userControls/manu_edit.ascx"
            ' The resource is read only once per type and kept in shared fields. Every later
            ' instance of this control, in any request, reuses that cached object instead of
            ' reading it again.
            If Not usercontrols_manu_edit_ascx.__initialized Then
                ' The flag is raised only after ReadStringResource has returned and the result is
                ' stored. If the read throws, __initialized stays False and the next constructed
                ' instance tries the read again instead of working with an empty cache.
                usercontrols_manu_edit_ascx.__stringResource = Me.ReadStringResource()
                usercontrols_manu_edit_ascx.__initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                ' Returns Nothing when the context has no profile, and throws InvalidCastException
                ' if the profile is of another type.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Casts the running application object to global_asax. The cast throws
        ''' InvalidCastException when the application instance has any other type, and yields
        ''' Nothing when Context has no application instance, so callers must handle both before
        ''' using members of global_asax.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        ''' <summary>
        ''' Returns an empty placeholder whose output comes from __Render__control2 through the
        ''' render delegate rather than from child controls. __BuildControlTree adds it first, so
        ''' the script bundle markup precedes everything else this control renders, including the
        ''' callback panel and the popup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As WebControls.PlaceHolder
            Dim ctrl As New WebControls.PlaceHolder()
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return ctrl
        End Function

        ''' <summary>
        ''' HttpUtility.HtmlEncode on an object returns the markup of an IHtmlString unencoded, and
        ''' Scripts.Render returns one, so the bundle's script tags reach the page as tags rather
        ''' than as escaped text. Whether one combined tag or one tag per file comes out depends on
        ''' the bundling optimization settings of the application.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            ' The client functions named by string throughout this control (EndCallback_panel,
            ' refresh_order_det, update_total and others) are looked up as page globals when their
            ' events fire. They must exist on the page by then.
            __w.Write(System.Web.HttpUtility.HtmlEncode(System.Web.Optimization.Scripts.Render("~/bundles/js_bill_edit")))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' ASP.NET allows only one ScriptManager per page, so a page hosting this control
            ' cannot add another one. EnablePageMethods exposes the page's static web methods to
            ' client script.
            Dim ctrl As New ScriptManager()
            ' Each builder assigns its new control to the member of the same name before
            ' configuring it. That assignment is what lets code-behind reach controls such as
            ' ScriptManager1, ASPxGridView1 or cost_t by name once the tree has been built.
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            ctrl.EnablePageMethods = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapCallbackPanelClientSideEvents)
            ' Only EndCallback is bound on the panel, and only by function name, so the client
            ' looks up a global EndCallback_panel each time a panel callback finishes. No client
            ' handler is set here for the start of a panel callback or for a callback error.
            __ctrl.EndCallback = "EndCallback_panel"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlh_comp_id() As BootstrapTextBox
            Dim ctrl As New BootstrapTextBox()
            Me.h_comp_id = ctrl
            ' The page's skin and style-sheet theme are applied before any property below is set,
            ' so the explicit values that follow take precedence over what a theme supplies. Most
            ' control builders in this class repeat this pair as their first step, before their
            ' own settings.
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "h_comp_id"
            ' The box is hidden but still rendered under the client name h_comp_id. It lies inside
            ' ASPxCallbackPanel1, so each panel callback renders it again together with the rest
            ' of the panel content, unlike the hidden fields built at the end of the tree.
            ctrl.ClientVisible = False
            ctrl.ClientInstanceName = "h_comp_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlheader_bill() As usercontrols_header_bill_m_ascx
            Dim ctrl As New usercontrols_header_bill_m_ascx()
            Me.header_bill = ctrl
            ' Ties the child user control to the page before it is added to the tree.
            ctrl.InitializeAsUserControl(Me.Page)
            ' The ID sets the naming-container prefix of the header user control. Client IDs of
            ' everything inside it are derived from this value, so renaming it changes those IDs
            ' and any client code that looks them up by full ID.
            ctrl.ID = "header_bill"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapFormLayoutCssClasses)
            ' pt-5 pushes the form below the header row, which is fixed-top and so takes no space
            ' in the flow.
            __ctrl.Control = "p-0 m-0 pt-5"
            ' The remaining parts of the layout drop all padding and margin, so the spacing
            ' between header editors comes only from the Bootstrap column widths that each item
            ' sets through ColSpanMd and from the editors' own styles.
            __ctrl.ItemControl = "p-0 m-0"
            __ctrl.Item = "p-0 m-0"
            __ctrl.ItemCaption = "p-0 m-0"
            __ctrl.ItemHelpText = "p-0 m-0"
        End Sub

        ''' <summary>
        ''' Editor for the record id inside the first layout item, which is not rendered. Because
        ''' its item is invisible the editor is not rendered either, and it has no
        ''' ClientInstanceName, so only server code can read or set its number.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1_E1() As BootstrapSpinEdit
            Dim ctrl As New BootstrapSpinEdit()
            Me.ASPxFormLayout1_E1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxFormLayout1_E1"
            ' Starts at 0, a Decimal built from four zero parts.
            ctrl.Number = New Decimal(New Integer(3) {})
            Return ctrl
        End Function

        ''' <summary>
        ''' Content containers in this control follow one pattern: whitespace literals around one or
        ''' more controls, added through IParserAccessor in the order they will render. The
        ''' container becomes the layout item's only content once the next method adds it to the
        ''' item's ContentCollection.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim idEdit As BootstrapSpinEdit = Me.__BuildControlASPxFormLayout1_E1()
            parser.AddParsedSubObject(idEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control10()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ' Not rendered; the item only holds the id field in the layout.
            ctrl.FieldName = "id"
            ctrl.Visible = False
            Me.__BuildControl__control9(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As BootstrapEditorValidationSettings)
            ' No ValidationGroup is set, so this required check belongs to the default group and
            ' not to entryGroup.
            Me.__BuildControl__control18(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        ''' <summary>
        ''' Shows the record's reference number as a spin edit without step buttons that fills its
        ''' column. Its layout item's FieldName p_ref_no is the alias SqlDataSource1 gives to
        ''' bill_no2, so renaming either side breaks that match.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldoc_ref_no() As BootstrapSpinEdit
            Dim ctrl As New BootstrapSpinEdit()
            Me.doc_ref_no = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "doc_ref_no"
            ctrl.ClientInstanceName = "doc_ref_no"
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            Me.__BuildControl__control16(ctrl.SpinButtons)
            Me.__BuildControl__control17(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim refNoEdit As BootstrapSpinEdit = Me.__BuildControldoc_ref_no()
            parser.AddParsedSubObject(refNoEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control15()
            __ctrl.Add(content)
        End Sub

        ''' <summary>
        ''' ColSpanMd 4 gives the item one third of a 12-column row at medium widths and up, so it
        ''' shares the first row with the date and store items. The caption is rendered as text
        ''' above or beside the editor according to the layout's caption settings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = "رقم الإنتاج"
            ctrl.FieldName = "p_ref_no"
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control14(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As DateEditClientSideEvents)
            ' A date change sends callback 2, the same argument the discount and cost editors use.
            __ctrl.DateChanged = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf & "  //          }" & vbCrLf & vbTab & vbCrLf & "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control24(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        ''' <summary>
        ''' Edit and display formats are the same four-digit year, month and day order with dashes,
        ''' so the text keeps its shape when the editor takes focus, and a value typed in that order
        ''' parses as shown.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldate_() As BootstrapDateEdit
            Dim ctrl As New BootstrapDateEdit()
            Me.date_ = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "date_"
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.ClientInstanceName = "date_"
            ctrl.EditFormatString = "yyyy-MM-dd"
            ctrl.DisplayFormatString = "yyyy-MM-dd"
            Me.__BuildControl__control22(CType(ctrl, ASPxDateEdit).ClientSideEvents)
            Me.__BuildControl__control23(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim dateEdit As BootstrapDateEdit = Me.__BuildControldate_()
            parser.AddParsedSubObject(dateEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control21()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = "التاريخ"
            ' date_ is at once the editor's ID, its client name and the item's FieldName, and
            ' SqlDataSource1 returns a column under that same name, so all four have to be renamed
            ' together.
            ctrl.FieldName = "date_"
            ctrl.CaptionSettings.HorizontalAlign = FormLayoutHorizontalAlign.Left
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control20(ctrl.ContentCollection)
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills from SqlDataSource_branches_, with a trailing underscore, which lists branches.
        ''' SqlDataSource_branches without the underscore is a different source that tr_unit reads.
        ''' ValueField br_id is that query's second copy of the branch id. With no validation
        ''' settings, the store may be left empty.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbr_name() As BootstrapComboBox
            Dim ctrl As New BootstrapComboBox()
            Me.br_name = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "br_name"
            ctrl.ClientInstanceName = "br_name"
            ctrl.DataSourceID = "SqlDataSource_branches_"
            ctrl.TextField = "name"
            ctrl.ValueField = "br_id"
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As WebControls.SessionParameter
            Dim param As New WebControls.SessionParameter()
            ' If the session holds no comp_id, queries using this parameter run for company 0.
            param.DefaultValue = "0"
            param.Name = "comp_id"
            param.SessionField = "comp_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As WebControls.ParameterCollection)
            Dim param As WebControls.SessionParameter = Me.__BuildControl__control29()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_branches_() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_branches_ = ctrl
            ctrl.ID = "SqlDataSource_branches_"
            ' Lists only active branches of the session company with id 0 or above, exposing id
            ' again as br_id for the store combo.
            ctrl.SelectCommand = "select id,name ,id br_id from branches where comp_id=@comp_id" & vbCrLf & "                                            and is_active=1 and id>=0"
            Me.__BuildControl__control28(ctrl.SelectParameters)
            ' Every data source here reads the same "ConnectionString" entry and provider name.
            ' Changing that entry moves every query on this control.
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        ''' <summary>
        ''' The branch combo and its data source are siblings in one container. DataSourceID is
        ''' looked up by ID through the naming containers around the combo, so a source placed next
        ''' to it is found first, before any control of the same ID further up.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim branchCombo As BootstrapComboBox = Me.__BuildControlbr_name()
            parser.AddParsedSubObject(branchCombo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim branchSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_branches_()
            parser.AddParsedSubObject(branchSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control27()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = "مخزن الإنتاج التام"
            ' FieldName br_id3 names the a.br_id3 column that SqlDataSource1 returns, while the
            ' combo inside takes its values from branch ids. Horizontal caption position puts the
            ' caption on the same line as the combo instead of above it.
            ctrl.FieldName = "br_id3"
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
            ctrl.CaptionSettings.Position = BootstrapLayoutItemCaptionPosition.Horizontal
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control26(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control34(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As ComboBoxClientSideEvents)
            ' Choosing a product calls OnLocationChanged_m on the client.
            __ctrl.SelectedIndexChanged = "OnLocationChanged_m"
        End Sub

        ''' <summary>
        ''' Picks an item from SqlDataSource_accounts, loading the list by callback on demand rather
        ''' than all at once. Its value is the item id in the query's cus_name column, and
        ''' SqlDataSource1 returns cus_name as a.item_id cast to text or, when that is null, as
        ''' param2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcus_name() As BootstrapComboBox
            Dim ctrl As New BootstrapComboBox()
            Me.cus_name = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "cus_name"
            ctrl.ClientInstanceName = "cus_name"
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.DataSourceID = "SqlDataSource_accounts"
            ctrl.TextField = "name"
            ctrl.ValueField = "cus_name"
            ctrl.EnableCallbackMode = True
            Me.__BuildControl__control33(ctrl.ValidationSettings)
            Me.__BuildControl__control35(CType(ctrl, ASPxComboBox).ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As WebControls.SessionParameter
            Dim param As New WebControls.SessionParameter()
            param.Name = "comp_id"
            param.DefaultValue = "0"
            param.SessionField = "comp_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As WebControls.ParameterCollection)
            Dim param As WebControls.SessionParameter = Me.__BuildControl__control37()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_accounts() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_accounts = ctrl
            ctrl.ID = "SqlDataSource_accounts"
            ' Lists only active items of the session company, ordered by name. id is exposed again
            ' as cus_name to match the product combo's ValueField.
            ctrl.SelectCommand = "select id,name,id cus_name" & vbCrLf & "from items " & vbCrLf & "where comp_id=@comp_id and is_active=1 order by name" & vbCrLf
            Me.__BuildControl__control36(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            " & vbCrLf & "                                        " & vbCrLf & "                                        "))
            Dim productCombo As BootstrapComboBox = Me.__BuildControlcus_name()
            parser.AddParsedSubObject(productCombo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        " & vbCrLf & "                                        " & vbCrLf))
            Dim productSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_accounts()
            parser.AddParsedSubObject(productSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control32()
            __ctrl.Add(content)
        End Sub

        ''' <summary>
        ''' Of all items and groups in this layout, only this item and the groups form_title and
        ''' cost_t carry a Name, which is the key that lookups by name in the form layout use. The
        ''' other items can be reached only by position or FieldName.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Name = "l_cus_name"
            ctrl.Caption = "المنتج"
            ctrl.ColSpanMd = 4
            ctrl.FieldName = "cus_name"
            Me.__BuildControl__control31(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As ComboBoxClientSideEvents)
            ' Changing the unit runs the same refresh_order_det as changing the quantity.
            __ctrl.SelectedIndexChanged = "refresh_order_det"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control43(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control43(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        ''' <summary>
        ''' Unit choice for the header line. ValueField tr_unit is the unit id from
        ''' SqlDataSource_branches, whereas SqlDataSource1 returns its tr_unit column as the unit
        ''' name. In callback mode items arrive ten per request, and typed text matches the start of
        ''' each item's text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltr_unit() As BootstrapComboBox
            Dim ctrl As New BootstrapComboBox()
            Me.tr_unit = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tr_unit"
            ctrl.ClientInstanceName = "tr_unit"
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.DataSourceID = "SqlDataSource_branches"
            ctrl.TextField = "name"
            ctrl.ValueField = "tr_unit"
            ctrl.EnableCallbackMode = True
            ctrl.CallbackPageSize = 10
            ctrl.IncrementalFilteringMode = IncrementalFilteringMode.StartsWith
            Me.__BuildControl__control41(CType(ctrl, ASPxComboBox).ClientSideEvents)
            Me.__BuildControl__control42(ctrl.ValidationSettings)
            ' Calling RemoveHandler before AddHandler keeps exactly one subscription even if this
            ' builder runs again on the same control. Removing a handler that is not attached does
            ' nothing.
            RemoveHandler ctrl.ItemRequestedByValue, AddressOf Me.tr_unit_ItemRequestedByValue
            AddHandler ctrl.ItemRequestedByValue, AddressOf Me.tr_unit_ItemRequestedByValue
            RemoveHandler ctrl.ItemsRequestedByFilterCondition, AddressOf Me.tr_unit_ItemsRequestedByFilterCondition
            AddHandler ctrl.ItemsRequestedByFilterCondition, AddressOf Me.tr_unit_ItemsRequestedByFilterCondition
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         "))
            Dim unitCombo As BootstrapComboBox = Me.__BuildControltr_unit()
            parser.AddParsedSubObject(unitCombo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control40()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = "الوحدة"
            ctrl.FieldName = "tr_unit"
            ctrl.ColSpanMd = 4
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
            Me.__BuildControl__control39(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As SpinEditClientSideEvents)
            __ctrl.NumberChanged = "refresh_order_det"
            ' Focusing the quantity sets changed_ after 50 ms and calls refresh_order_det after 3
            ' s even when nothing was typed. Each focus queues one more call.
            __ctrl.GotFocus = "function (s, e) {" & vbCrLf & " window.setTimeout(function () {changed_=true; }, 50);" & vbCrLf & " window.setTimeout(function () {refresh_order_det(s,e); }, 3000);" & vbCrLf & vbCrLf & vbCrLf & "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control49(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        ''' <summary>
        ''' Header quantity, required in entryGroup, with no step buttons. NumberChanged and
        ''' GotFocus both end in refresh_order_det, so typing a new number after focusing can run it
        ''' once at once and once more when the pending three-second focus timer fires.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltr_qty() As BootstrapSpinEdit
            Dim ctrl As New BootstrapSpinEdit()
            Me.tr_qty = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tr_qty"
            ctrl.ClientInstanceName = "tr_qty"
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.SpinButtons.ShowIncrementButtons = False
            ctrl.Increment = New Decimal(New Integer(3) {})
            Me.__BuildControl__control47(CType(ctrl, ASPxSpinEdit).ClientSideEvents)
            Me.__BuildControl__control48(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         "))
            Dim qtyEdit As BootstrapSpinEdit = Me.__BuildControltr_qty()
            parser.AddParsedSubObject(qtyEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control46()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = "الكمية"
            ctrl.FieldName = "qty"
            ctrl.ColSpanMd = 4
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
            Me.__BuildControl__control45(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As ComboBoxClientSideEvents)
            ' Choosing a design calls refresh_def_qty on the client.
            __ctrl.SelectedIndexChanged = "refresh_def_qty"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control55(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlorder_id() As BootstrapComboBox
            Dim ctrl As New BootstrapComboBox()
            Me.order_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "order_id"
            ' ValueType Integer makes the selected value come back as an Integer, matching the
            ' bills3 id used as ValueField.
            ctrl.ValueType = GetType(Integer)
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.DataSourceID = "SqlDataSource_design"
            ctrl.TextField = "order_id"
            ctrl.ValueField = "id"
            ctrl.ClientInstanceName = "order_id"
            ctrl.EnableCallbackMode = True
            ctrl.CallbackPageSize = 10
            ctrl.IncrementalFilteringMode = IncrementalFilteringMode.StartsWith
            Me.__BuildControl__control53(CType(ctrl, ASPxComboBox).ClientSideEvents)
            Me.__BuildControl__control54(ctrl.ValidationSettings)
            ' order_id shares tr_unit's item-request handlers. Any change to
            ' tr_unit_ItemRequestedByValue or tr_unit_ItemsRequestedByFilterCondition also changes
            ' how this combo loads its items from SqlDataSource_design.
            RemoveHandler ctrl.ItemRequestedByValue, AddressOf Me.tr_unit_ItemRequestedByValue
            AddHandler ctrl.ItemRequestedByValue, AddressOf Me.tr_unit_ItemRequestedByValue
            RemoveHandler ctrl.ItemsRequestedByFilterCondition, AddressOf Me.tr_unit_ItemsRequestedByFilterCondition
            AddHandler ctrl.ItemsRequestedByFilterCondition, AddressOf Me.tr_unit_ItemsRequestedByFilterCondition
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim orderCombo As BootstrapComboBox = Me.__BuildControlorder_id()
            parser.AddParsedSubObject(orderCombo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     " & vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control51(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control52()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = "رقم التصميم"
            ctrl.ColSpanMd = 4
            ctrl.FieldName = "order_id"
            Me.__BuildControl__control51(ctrl.ContentCollection)
            Return ctrl
        End Function

        ''' <summary>
        ''' Free-text remarks with no validation and no client events. It shares one layout item
        ''' with the amount spin edit, so the remarks box is the only thing that actually renders in
        ''' that item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlremarks() As BootstrapTextBox
            Dim ctrl As New BootstrapTextBox()
            Me.remarks = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "remarks"
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.ClientInstanceName = "remarks"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = True
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlamount() As BootstrapSpinEdit
            Dim ctrl As New BootstrapSpinEdit()
            Me.amount = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "amount"
            ctrl.Number = New Decimal(New Integer(3) {})
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ctrl.ClientInstanceName = "amount"
            ' Visible False means amount is not rendered at all, so no client object named amount
            ' exists. This differs from the ClientVisible False used on tr_id, tr_status and
            ' qty_rest.
            ctrl.Visible = False
            Me.__BuildControl__control59(ctrl.SpinButtons)
            Return ctrl
        End Function

        ''' <summary>
        ''' Remarks and amount are built into one container. Because amount is not rendered, only
        ''' the remarks box and the surrounding whitespace literals reach the page from this item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim remarksBox As BootstrapTextBox = Me.__BuildControlremarks()
            parser.AddParsedSubObject(remarksBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim amountEdit As BootstrapSpinEdit = Me.__BuildControlamount()
            parser.AddParsedSubObject(amountEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control58()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = "ملاحظات"
            ctrl.FieldName = "remarks"
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
            ctrl.ColSpanMd = 8
            Me.__BuildControl__control57(ctrl.ContentCollection)
            Return ctrl
        End Function

        ''' <summary>
        ''' Rendered hidden under the client name tr_id. Its layout item's FieldName p_id is the
        ''' alias SqlDataSource1 gives to a.id, and the item has an empty caption, so it takes one
        ''' blank third of its row on the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltr_id() As BootstrapTextBox
            Dim ctrl As New BootstrapTextBox()
            Me.tr_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tr_id"
            ctrl.ClientVisible = False
            ctrl.ClientInstanceName = "tr_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                      " & vbCrLf & "                                        "))
            Dim idBox As BootstrapTextBox = Me.__BuildControltr_id()
            parser.AddParsedSubObject(idBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         " & vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control62()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = ""
            ctrl.FieldName = "p_id"
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control61(ctrl.ContentCollection)
            Return ctrl
        End Function

        ''' <summary>
        ''' Rendered hidden under the client name tr_status. Its layout item's FieldName status
        ''' matches the a.status column that SqlDataSource1 returns, and like tr_id it sits in an
        ''' item with an empty caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltr_status() As BootstrapTextBox
            Dim ctrl As New BootstrapTextBox()
            Me.tr_status = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "tr_status"
            ctrl.ClientVisible = False
            ctrl.ClientInstanceName = "tr_status"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                      " & vbCrLf & "                                        "))
            Dim statusBox As BootstrapTextBox = Me.__BuildControltr_status()
            parser.AddParsedSubObject(statusBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         " & vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control65()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = ""
            ctrl.FieldName = "status"
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control64(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlqty_rest() As BootstrapTextBox
            Dim ctrl As New BootstrapTextBox()
            Me.qty_rest = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "qty_rest"
            ' ClientVisible False still renders the editor, only hidden. qty_rest stays readable
            ' from client script, and the popup's OK button compares against its text.
            ctrl.ClientVisible = False
            ctrl.ClientInstanceName = "qty_rest"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                      " & vbCrLf & "                                        "))
            Dim restBox As BootstrapTextBox = Me.__BuildControlqty_rest()
            parser.AddParsedSubObject(restBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         " & vbCrLf & "                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control67(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control68()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = ""
            ctrl.FieldName = "qty_rest"
            ctrl.ColSpanMd = 4
            Me.__BuildControl__control67(ctrl.ContentCollection)
            Return ctrl
        End Function

        ''' <summary>
        ''' Stores client key-value pairs under the name h_item_id. Unlike hf and the other hidden
        ''' fields built at the end of the tree, it lies inside ASPxCallbackPanel1, so each panel
        ''' callback renders it again along with the grid next to it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlh_item_id() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.h_item_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "h_item_id"
            ctrl.ClientInstanceName = "h_item_id"
            Return ctrl
        End Function

        ''' <summary>
        ''' Placed beside the grid inside the same content container. The grid's tax column names it
        ''' through its DataSourceID, so this ID and that string must be renamed together.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_tax() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_tax = ctrl
            ctrl.ID = "SqlDataSource_tax"
            ' Taxes are not filtered by company; every active tax is listed, in id order.
            ctrl.SelectCommand = "select id,name,id tax_id from tax where is_active=1 order by id"
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        ''' <summary>
        ''' A hint control with only its IDs set here. No target or content is configured in this
        ''' builder, so nothing about what it shows comes from this class.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxHint1() As ASPxHint
            Dim ctrl As New ASPxHint()
            Me.ASPxHint1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxHint1"
            ctrl.ClientInstanceName = "ASPxHint1"
            Return ctrl
        End Function

        ''' <summary>
        ''' The grid calls these page-global functions by name during batch editing: when a cell
        ''' edit starts and ends, when a row is deleted, when the focused cell changes and when
        ''' changes are saved, plus EndCallback_gv after grid callbacks. Each name must resolve to a
        ''' function on the page when its event fires.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As BootstrapGridViewClientSideEvents)
            __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
            __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
            __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
            __ctrl.FocusedCellChanging = "FocusedCellChanging"
            __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
            __ctrl.EndCallback = "EndCallback_gv"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control74(ByVal __ctrl As BootstrapGridViewBatchEditSettings)
            ' With this prompt off, leaving the page drops unsaved batch edits without asking. The
            ' only shown check for pending edits is cost_t's Enter handler, which records
            ' batchEditApi.HasChanges() in hf_change.
            __ctrl.ShowConfirmOnLosingChanges = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(ByVal __ctrl As BootstrapGridViewEditingSettings)
            ' Batch mode keeps edits on the client until they are saved together rather than one
            ' row at a time. New rows are placed at the bottom, after the existing lines, which
            ' are ordered by no_.
            __ctrl.Mode = GridViewEditingMode.Batch
            __ctrl.NewItemRowPosition = GridViewNewItemRowPosition.Bottom
            Me.__BuildControl__control74(__ctrl.BatchEditSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control75(ByVal __ctrl As BootstrapGridViewSettings)
            ' ShowFooter must stay on, because the total column's footer template, and with it
            ' labelSum, exists only while the footer is shown. The status bar is hidden, so no
            ' save or cancel links appear there.
            __ctrl.ShowFooter = True
            __ctrl.ShowStatusBar = GridViewStatusBarMode.Hidden
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal __ctrl As BootstrapGridViewPagerSettings)
            ' ShowAllRecords puts every line on one page, so PageSize 5 has no effect while this
            ' mode is set.
            __ctrl.Mode = GridViewPagerMode.ShowAllRecords
            __ctrl.PageSize = 5
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control77(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
            ' ConfirmDelete makes the grid ask before removing a row. AllowFocusedRow lets one row
            ' hold focus, so the focused row index is tracked and available to client and server
            ' code.
            __ctrl.ConfirmDelete = True
            __ctrl.AllowFocusedRow = True
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As BootstrapGridViewCommandColumn
            Dim column As New BootstrapGridViewCommandColumn()
            column.VisibleIndex = 0
            column.ShowNewButtonInHeader = False
            column.CssClasses.Cell = "myClass"
            column.Width = New WebControls.Unit(20.0R, WebControls.UnitType.Pixel)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As BootstrapGridViewTextColumn
            Dim column As New BootstrapGridViewTextColumn()
            ' Maps to id, the no_ alias that is also the grid's KeyFieldName. It is read-only, so
            ' batch edits cannot change a row's key, and hidden, so users never see the number.
            column.FieldName = "id"
            column.ReadOnly = True
            column.VisibleIndex = 1
            column.Visible = False
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control83(ByVal __ctrl As TextBoxClientSideEvents)
            __ctrl.LostFocus = "OnLostFocus"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control82(ByVal __ctrl As BootstrapTextBoxProperties)
            ' Inside batch editing the remark editor is reachable from client script as remark,
            ' and leaving it calls the page-global OnLostFocus.
            __ctrl.ClientInstanceName = "remark"
            Me.__BuildControl__control83(CType(__ctrl, TextBoxProperties).ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As BootstrapGridViewTextColumn
            Dim column As New BootstrapGridViewTextColumn()
            column.Caption = "ملاحظات"
            column.FieldName = "remark"
            column.VisibleIndex = 8
            Me.__BuildControl__control82(column.PropertiesTextEdit)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control86(ByVal __ctrl As TextBoxClientSideEvents)
            __ctrl.LostFocus = "OnLost"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control85(ByVal __ctrl As BootstrapTextBoxProperties)
            ' The barcode cell editor is reachable as barcode. Leaving it calls OnLost, a
            ' different function from the OnLostFocus that the remark cell uses, so changing one
            ' does not affect the other.
            __ctrl.ClientInstanceName = "barcode"
            Me.__BuildControl__control86(CType(__ctrl, TextBoxProperties).ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84() As BootstrapGridViewTextColumn
            Dim column As New BootstrapGridViewTextColumn()
            column.Caption = "الباركود"
            ' VisibleIndex 1 puts barcode first among the visible data columns even though it is
            ' added to the collection after remark, which shows at 8.
            column.VisibleIndex = 1
            column.FieldName = "barcode"
            Me.__BuildControl__control85(column.PropertiesTextEdit)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control89(ByVal __ctrl As ComboBoxClientSideEvents)
            ' SelectedIndexChanged reacts to any real selection (index not -1). TextChanged, and
            ' Enter in KeyUp, react only when the typed text resolved to the first list item
            ' (index 0). KeyUp ignores every other key and an empty value. All three paths pass
            ' the item id to CountriesCombo_SelectedIndexChanged.
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & "        if(s.GetSelectedIndex()!=-1) {" & vbCrLf & "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf & "        }" & vbCrLf & "                     }"
            __ctrl.TextChanged = "function(s, e) {" & vbCrLf & "       // alert(s.GetValue()+':'+s.GetSelectedIndex());" & vbCrLf & "        if(s.GetSelectedIndex()==0) {" & vbCrLf & "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf & "        }" & vbCrLf & "                     }"
            __ctrl.KeyUp = "function(s, e) {" & vbCrLf & "        if (e.htmlEvent.keyCode != 13) return;" & vbCrLf & "        if (s.GetValue()==null) return;" & vbCrLf & "       // alert('up');" & vbCrLf & "         if(s.GetSelectedIndex()==0) {" & vbCrLf & "       // alert('first_up');" & vbCrLf & "          CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf & "        " & vbCrLf & "        }" & vbCrLf & "       // OnLostFocus_item2();" & vbCrLf & "        return;" & vbCrLf & "                            }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control88(ByVal __ctrl As BootstrapComboBoxProperties)
            ' DropDownList style accepts only values that are in the list. Items arrive 20 at a
            ' time by callback, and filtering starts with no typing delay.
            __ctrl.DropDownStyle = DropDownStyle.DropDownList
            __ctrl.DataSourceID = "SqlDataSource_items"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "item_id"
            __ctrl.ClientInstanceName = "item_id"
            __ctrl.IncrementalFilteringDelay = 0
            __ctrl.CallbackPageSize = 20
            __ctrl.EnableCallbackMode = True
            Me.__BuildControl__control89(CType(__ctrl, ComboBoxProperties).ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As BootstrapGridViewDataColumnSettings)
            ' These settings govern grid filtering on this column: the filter matches the shown
            ' item name containing the typed text, not the id.
            __ctrl.FilterMode = ColumnFilterMode.DisplayText
            __ctrl.AutoFilterCondition = AutoFilterCondition.Contains
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As BootstrapGridViewComboBoxColumn
            Dim column As New BootstrapGridViewComboBoxColumn()
            ' The item column edits item_id, which SqlDataSource_gv returns straight from
            ' items_temp, and shows the name from SqlDataSource_items, whose item_id is the same
            ' items id. Filtering on the column uses that shown name.
            column.FieldName = "item_id"
            column.Caption = "إسم الصنف"
            column.VisibleIndex = 2
            Me.__BuildControl__control88(column.PropertiesComboBox)
            Me.__BuildControl__control90(CType(column, BootstrapGridViewDataColumn).Settings)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control93(ByVal __ctrl As ComboBoxClientSideEvents)
            ' unit_focus is already true when update_qty_price runs, because the assignment comes
            ' first in the handler. Both are page globals, looked up each time the unit editor
            ' loses focus.
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                    //alert(br_name.GetValue());" & vbCrLf & "                    unit_focus=true; update_qty_price();" & vbCrLf & "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.TextField = "name"
            ' EnableCallbackMode is not set for units, unlike the item and tax columns, so the
            ' unit list is sent whole with the editor rather than page by page.
            __ctrl.ValueField = "unit_id"
            __ctrl.ClientInstanceName = "unit_id"
            __ctrl.DataSourceID = "SqlDataSource_units"
            Me.__BuildControl__control93(CType(__ctrl, ComboBoxProperties).ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As BootstrapGridViewComboBoxColumn
            Dim column As New BootstrapGridViewComboBoxColumn()
            column.Caption = "الوحدة"
            column.VisibleIndex = 3
            column.FieldName = "unit_id"
            Me.__BuildControl__control92(column.PropertiesComboBox)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control96(ByVal __ctrl As SpinEditClientSideEvents)
            ' The price, quantity and total cells all call update_total when they lose focus, so
            ' editing any of the three recomputes through the same client function.
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                      update_total();" & vbCrLf & "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control95(ByVal __ctrl As BootstrapSpinEditProperties)
            __ctrl.ClientInstanceName = "item_price"
            Me.__BuildControl__control96(CType(__ctrl, SpinEditProperties).ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As BootstrapGridViewSpinEditColumn
            Dim column As New BootstrapGridViewSpinEditColumn()
            column.Caption = "سعر الوحدة"
            column.VisibleIndex = 5
            ' item_price from SqlDataSource_gv is price times u_val, so this column shows the
            ' price per chosen unit rather than the base price stored in items_temp.price.
            column.FieldName = "item_price"
            Me.__BuildControl__control95(column.PropertiesSpinEdit)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control98(ByVal __ctrl As BootstrapComboBoxProperties)
            ' Tax choices load from SqlDataSource_tax by callback. ValueField tax_id is tax.id,
            ' the same kind of value as the items_temp.tax_id each line carries.
            __ctrl.DataSourceID = "SqlDataSource_tax"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "tax_id"
            __ctrl.EnableCallbackMode = True
            __ctrl.ClientInstanceName = "tax_id"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As BootstrapGridViewComboBoxColumn
            Dim column As New BootstrapGridViewComboBoxColumn()
            column.Caption = "الضريبة"
            column.VisibleIndex = 6
            column.FieldName = "tax_id"
            Me.__BuildControl__control98(column.PropertiesComboBox)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As BootstrapEditButton
            Dim button As New BootstrapEditButton()
            ' An icon-only button placed inside the quantity editor. Its text is empty and its
            ' tooltip gives the meaning. A click on it reaches the quantity editor's ButtonClick
            ' handler, not a handler of the button.
            button.ToolTip = "المتوفرة"
            button.Text = ""
            button.ButtonCssClass = "d-flex flex-row"
            button.SettingsBootstrap.RenderOption = BootstrapRenderOption.Warning
            button.IconCssClass = "fa fa-info p-0 m-0"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control101(ByVal __ctrl As BootstrapEditButtonCollection)
            Dim button As BootstrapEditButton = Me.__BuildControl__control102()
            __ctrl.Add(button)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control103(ByVal __ctrl As SpinEditClientSideEvents)
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                      update_total();" & vbCrLf & "                     }"
            ' The info button inside the quantity editor calls get_qty_price. Leaving the editor
            ' recalculates through update_total.
            __ctrl.ButtonClick = "function(s, e) {" & vbCrLf & "                    get_qty_price();" & vbCrLf & "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control100(ByVal __ctrl As BootstrapSpinEditProperties)
            ' "g" is the general numeric format, so no fixed count of decimals is forced on the
            ' quantity.
            __ctrl.DisplayFormatString = "g"
            ' Client script reaches the quantity cell editor as qty, the same string as the grid
            ' field name.
            __ctrl.ClientInstanceName = "qty"
            Me.__BuildControl__control101(__ctrl.Buttons)
            Me.__BuildControl__control103(CType(__ctrl, SpinEditProperties).ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As BootstrapGridViewSpinEditColumn
            Dim column As New BootstrapGridViewSpinEditColumn()
            column.Caption = "الكمية"
            column.FieldName = "qty"
            column.VisibleIndex = 4
            Me.__BuildControl__control100(column.PropertiesSpinEdit)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control105(ByVal __ctrl As BootstrapTextBoxProperties)
            __ctrl.DisplayFormatString = "d"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As BootstrapGridViewTextColumn
            Dim column As New BootstrapGridViewTextColumn()
            ' t_val and d_val stay as hidden columns so the total summaries C2_Sum and C3_Sum have
            ' fields to add up.
            column.Caption = "t_amount"
            column.FieldName = "t_val"
            column.Visible = False
            column.VisibleIndex = 12
            Me.__BuildControl__control105(column.PropertiesTextEdit)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control107(ByVal __ctrl As BootstrapTextBoxProperties)
            __ctrl.DisplayFormatString = "d"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As BootstrapGridViewTextColumn
            Dim column As New BootstrapGridViewTextColumn()
            ' Hidden discount amount column kept for C3_Sum. d_val comes straight from items_temp,
            ' unlike t_val, which the query scales by the tax's tax_type_id before it reaches its
            ' column.
            column.Caption = "d_amount"
            column.FieldName = "d_val"
            column.Visible = False
            column.VisibleIndex = 11
            Me.__BuildControl__control107(column.PropertiesTextEdit)
            Return column
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As ASPxLabel
            Dim label As New ASPxLabel()
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me.Page)
            label.ApplyStyleSheetThemeInternal()
            label.ID = "labelSum"
            label.ClientInstanceName = "labelSum"
            ' Only AddHandler is used here, with no RemoveHandler first, because each template
            ' instance creates a brand new label that has no earlier subscription. The label's
            ' text is set only in that handler, so nothing shows until the footer is data-bound.
            AddHandler label.DataBinding, AddressOf Me.__DataBinding__control110
            Return label
        End Function

        Public Sub __DataBinding__control110(ByVal sender As Object, ByVal e As EventArgs)
            ' Runs when the footer label binds. The cast throws if the label is ever bound outside
            ' a grid footer cell. The text is GetTotalSummaryValue() formatted with the current
            ' culture.
            Dim label As ASPxLabel = CType(sender, ASPxLabel)
            Dim container As GridViewFooterCellTemplateContainer = CType(label.BindingContainer, GridViewFooterCellTemplateContainer)
            label.Text = System.Convert.ToString(Me.GetTotalSummaryValue(), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Template body for the total column's footer. It is called with the footer cell's
        ''' container each time the template is instantiated, and fills that container with
        ''' whitespace around one labelSum label.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control109(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim sumLabel As ASPxLabel = Me.__BuildControl__control110()
            parser.AddParsedSubObject(sumLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control112(ByVal __ctrl As SpinEditClientSideEvents)
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "                      update_total();" & vbCrLf & "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control111(ByVal __ctrl As BootstrapSpinEditProperties)
            ' The total cell's client name is item_total and it uses the general format, like qty.
            ' Its value comes from the query as qty times price times u_val, and leaving it calls
            ' update_total.
            __ctrl.ClientInstanceName = "item_total"
            __ctrl.DisplayFormatString = "g"
            Me.__BuildControl__control112(CType(__ctrl, SpinEditProperties).ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As BootstrapGridViewSpinEditColumn
            Dim column As New BootstrapGridViewSpinEditColumn()
            ' The footer template builds a fresh labelSum each time a footer is created. labelSum
            ' is the client name of that one label.
            column.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control109))
            column.Caption = "المجموع"
            column.FieldName = "item_total"
            column.VisibleIndex = 7
            Me.__BuildControl__control111(column.PropertiesSpinEdit)
            Return column
        End Function

        ''' <summary>
        ''' Columns are added in this order but shown by VisibleIndex: barcode 1, item 2, unit 3,
        ''' qty 4, price 5, tax 6, total 7, remark 8. The hidden id also has index 1, and d_val and
        ''' t_val have 11 and 12.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control78(ByVal __ctrl As BootstrapGridViewColumnCollection)
            Dim commandColumn As BootstrapGridViewCommandColumn = Me.__BuildControl__control79()
            __ctrl.Add(commandColumn)
            Dim idColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control80()
            __ctrl.Add(idColumn)
            Dim remarkColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control81()
            __ctrl.Add(remarkColumn)
            Dim barcodeColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control84()
            __ctrl.Add(barcodeColumn)
            Dim itemColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control87()
            __ctrl.Add(itemColumn)
            Dim unitColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control91()
            __ctrl.Add(unitColumn)
            Dim priceColumn As BootstrapGridViewSpinEditColumn = Me.__BuildControl__control94()
            __ctrl.Add(priceColumn)
            Dim taxColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control97()
            __ctrl.Add(taxColumn)
            Dim qtyColumn As BootstrapGridViewSpinEditColumn = Me.__BuildControl__control99()
            __ctrl.Add(qtyColumn)
            Dim taxValueColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control104()
            __ctrl.Add(taxValueColumn)
            Dim discountValueColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control106()
            __ctrl.Add(discountValueColumn)
            ' The total column is added last but shows at VisibleIndex 7, before remark at 8,
            ' because visible order follows VisibleIndex, not collection order.
            Dim totalColumn As BootstrapGridViewSpinEditColumn = Me.__BuildControl__control108()
            __ctrl.Add(totalColumn)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As ASPxSummaryItem
            Dim summary As New ASPxSummaryItem()
            summary.FieldName = "item_total"
            summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' The tags name the three sums for lookup. C1_Sum adds item_total over all lines, so
            ' lines of 90 and 10 give 100.
            summary.Tag = "C1_Sum"
            Return summary
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As ASPxSummaryItem
            Dim summary As New ASPxSummaryItem()
            ' C2_Sum adds t_val as already multiplied by the tax's tax_type_id in
            ' SqlDataSource_gv. For example, two lines with t_val 5 and 3 give a summary of 8.
            summary.FieldName = "t_val"
            summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
            summary.Tag = "C2_Sum"
            Return summary
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As ASPxSummaryItem
            Dim summary As New ASPxSummaryItem()
            summary.FieldName = "d_val"
            ' C3_Sum adds d_val as stored in items_temp, with no scaling, so lines with d_val 2
            ' and 4 give 6.
            summary.SummaryType = DevExpress.Data.SummaryItemType.Sum
            summary.Tag = "C3_Sum"
            Return summary
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control113(ByVal __ctrl As ASPxSummaryItemCollection)
            ' Summaries are added in tag order C1, C2, C3. Lookups by tag do not depend on that
            ' order, but any code that reads them by index does.
            Dim totalSummary As ASPxSummaryItem = Me.__BuildControl__control114()
            __ctrl.Add(totalSummary)
            Dim taxSummary As ASPxSummaryItem = Me.__BuildControl__control115()
            __ctrl.Add(taxSummary)
            Dim discountSummary As ASPxSummaryItem = Me.__BuildControl__control116()
            __ctrl.Add(discountSummary)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As BootstrapGridView
            Dim ctrl As New BootstrapGridView()
            Me.ASPxGridView1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxGridView1"
            ' With column generation off, only the twelve columns added by
            ' __BuildControl__control78 exist. Fields of SqlDataSource_gv such as price, u_val,
            ' curr and cost2 reach the grid rows but have no column.
            ctrl.AutoGenerateColumns = False
            ctrl.ClientInstanceName = "ASPxGridView1"
            ' With the rows cache off, the grid reads SqlDataSource_gv again on each callback
            ' instead of reusing cached rows. Lines that other callbacks changed in items_temp
            ' therefore show up.
            ctrl.EnableRowsCache = False
            ctrl.DataSourceID = "SqlDataSource_gv"
            ' id here is the no_ alias from SqlDataSource_gv, not a table id.
            ctrl.KeyFieldName = "id"
            ctrl.Width = New WebControls.Unit(100.0R, WebControls.UnitType.Percentage)
            ' SqlDataSource_gv has only a select command. These three flags keep the grid from
            ' inserting, updating or deleting through it.
            ctrl.SettingsDataSecurity.AllowEdit = False
            ctrl.SettingsDataSecurity.AllowInsert = False
            ctrl.SettingsDataSecurity.AllowDelete = False
            Me.__BuildControl__control72(ctrl.ClientSideEvents)
            Me.__BuildControl__control73(ctrl.SettingsEditing)
            Me.__BuildControl__control75(ctrl.Settings)
            Me.__BuildControl__control76(ctrl.SettingsPager)
            Me.__BuildControl__control77(ctrl.SettingsBehavior)
            Me.__BuildControl__control78(ctrl.Columns)
            Me.__BuildControl__control113(CType(ctrl, ASPxGridView).TotalSummary)
            RemoveHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
            ' CustomColumnDisplayText lets server code replace the text a cell shows without
            ' changing its value. CustomCallback runs for PerformCallback calls made on the grid
            ' itself, separately from the panel's Callback and its argument codes.
            AddHandler ctrl.CustomColumnDisplayText, AddressOf Me.ASPxGridView1_CustomColumnDisplayText
            RemoveHandler ctrl.CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
            AddHandler ctrl.CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As ContentControl
            ' h_item_id, the tax source and the hint are built before the grid in the same
            ' container, which is the only content of the grid's layout item. Moving them changes
            ' only where they appear in the markup.
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
            Dim itemIdField As ASPxHiddenField = Me.__BuildControlh_item_id()
            parser.AddParsedSubObject(itemIdField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                " & vbCrLf & "                                                "))
            Dim taxSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_tax()
            parser.AddParsedSubObject(taxSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                     "))
            Dim hint As ASPxHint = Me.__BuildControlASPxHint1()
            parser.AddParsedSubObject(hint)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim grid As BootstrapGridView = Me.__BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                                            "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control71()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control69() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ' A full-width item with no caption, so the grid spans its row alone and no caption
            ' space is reserved above it.
            ctrl.ColSpanMd = 12
            ctrl.Caption = ""
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            Me.__BuildControl__control70(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control122(ByVal __ctrl As SpinEditClientSideEvents)
            ' Fires callback 2 on every blur of the discount editor, whether or not its value
            ' changed. The group validation lines are commented out inside the script, so no
            ' entryGroup check runs before the callback.
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf & "  //          }" & vbTab & vbCrLf & "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldiscount() As BootstrapSpinEdit
            Dim ctrl As New BootstrapSpinEdit()
            Me.discount = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "discount"
            ' SpinButtons.ClientVisible False keeps the buttons out of view on the client, and the
            ' zero Increment means a step would not change the value anyway. No ClientInstanceName
            ' is set, so client script cannot reach this editor by name.
            ctrl.SpinButtons.ClientVisible = False
            ctrl.Increment = New Decimal(New Integer(3) {})
            ctrl.NullText = "الخصم"
            Me.__BuildControl__control122(CType(ctrl, ASPxSpinEdit).ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               " & vbCrLf & "                                                                 "))
            Dim discountEdit As BootstrapSpinEdit = Me.__BuildControldiscount()
            parser.AddParsedSubObject(discountEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control120(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control121()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control123(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ' The caption is set, but ShowCaption is False, so it is not displayed. The NullText
            ' inside the editor is the only visible label while the editor is empty.
            ctrl.Caption = "مبلغ الخصم"
            ctrl.FieldName = "d_amount"
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            Me.__BuildControl__control120(ctrl.ContentCollection)
            Me.__BuildControl__control123(ctrl.CaptionSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control127(ByVal __ctrl As ListEditClientSideEvents)
            ' Selecting a discount type sends callback 2, the same argument the date, discount and
            ' cost editors send, so the server cannot tell from the argument alone which of them
            ' started it.
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf & vbTab & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf & "      //      }" & vbCrLf & "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldiscount_type() As BootstrapRadioButtonList
            Dim ctrl As New BootstrapRadioButtonList()
            Me.discount_type = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "discount_type"
            ctrl.RepeatDirection = WebControls.RepeatDirection.Horizontal
            ctrl.DataSourceID = "SqlDataSource_discount_type"
            ctrl.TextField = "name"
            ctrl.ValueField = "discount_id"
            ' Items come from SqlDataSource_discount_type and are laid out side by side in a fixed
            ' 200-pixel width. ValueField discount_id is discount_type.id under its alias.
            ctrl.Width = New WebControls.Unit(200.0R, WebControls.UnitType.Pixel)
            Me.__BuildControl__control127(CType(ctrl, ASPxCheckListBase).ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_discount_type() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_discount_type = ctrl
            ctrl.ID = "SqlDataSource_discount_type"
            ' Discount types are listed newest id first.
            ctrl.SelectCommand = "select id,name,id discount_id from discount_type order by id desc"
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control126() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            ' The leading literal holds an empty div with class qty ahead of the list. It has no
            ' content of its own.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   <div class=""qty"">" & vbCrLf & " </div>                                                     " & vbCrLf & "                                                        "))
            Dim discountTypeList As BootstrapRadioButtonList = Me.__BuildControldiscount_type()
            parser.AddParsedSubObject(discountTypeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            Dim discountTypeSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_discount_type()
            parser.AddParsedSubObject(discountTypeSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control125(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control126()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control124() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ' FieldName discount_id matches the a.discount_id column of SqlDataSource1, and the
            ' sibling item's d_amount matches a.d_amount.
            ctrl.FieldName = "discount_id"
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            Me.__BuildControl__control125(ctrl.ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control118(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim amountItem As BootstrapLayoutItem = Me.__BuildControl__control119()
            __ctrl.Add(amountItem)
            Dim typeItem As BootstrapLayoutItem = Me.__BuildControl__control124()
            __ctrl.Add(typeItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As BootstrapLayoutGroup
            Dim group As New BootstrapLayoutGroup()
            group.Caption = "الخصم"
            group.ColSpanMd = 12
            ' The group is hidden on the server, so the discount editor, the discount_type list
            ' and their client handlers are not rendered. The callbacks with argument 2 from them
            ' cannot happen while this stays False.
            group.Visible = False
            group.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
            Me.__BuildControl__control118(group.Items)
            Return group
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control133(ByVal __ctrl As SpinEditClientSideEvents)
            ' cost_t sends callback 2 whenever it loses focus. Unlike the discount editors it is
            ' rendered, since its group stays visible.
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf & "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf & "                   ASPxCallbackPanel1.PerformCallback(2);//update total and rest amount" & vbTab & vbCrLf & "  //          }" & vbTab & vbCrLf & "}"
            ' Acts only on Enter (key code 13). It writes 1 or 0 into hf_change under 'cbVal',
            ' depending on whether the grid still holds unsaved batch edits, and only then starts
            ' callback 11, so the flag is in place when the callback begins.
            __ctrl.KeyUp = "function OnKeyUp(s, e) {" & vbCrLf & "  // alert(e.htmlEvent.keyCode);" & vbCrLf & "    if (e.htmlEvent.keyCode != 13) return;" & vbCrLf & "if(ASPxGridView1.batchEditApi.HasChanges())" & vbCrLf & "{" & vbCrLf & "//ASPxGridView1.UpdateEdit();" & vbCrLf & "hf_change.Set('cbVal', 1);" & vbCrLf & "}" & vbCrLf & "else" & vbCrLf & "{" & vbCrLf & "hf_change.Set('cbVal', 0);" & vbCrLf & "}" & vbCrLf & vbCrLf & "ASPxCallbackPanel1.PerformCallback(11);//update total and rest amount" & vbCrLf & vbCrLf & vbCrLf & "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlcost_t() As BootstrapSpinEdit
            Dim ctrl As New BootstrapSpinEdit()
            Me.cost_t = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "cost_t"
            ctrl.ClientInstanceName = "cost_t"
            ctrl.NullText = "تكاليف تشغيلية"
            ctrl.SpinButtons.ClientVisible = False
            ctrl.Increment = New Decimal(New Integer(3) {})
            ' ReadOnly stops typing but not focus, so the LostFocus and Enter handlers still run
            ' and can still send callbacks 2 and 11.
            ctrl.ReadOnly = True
            Me.__BuildControl__control133(CType(ctrl, ASPxSpinEdit).ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               " & vbCrLf & "                                                                 "))
            Dim costEdit As BootstrapSpinEdit = Me.__BuildControlcost_t()
            parser.AddParsedSubObject(costEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control131(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control132()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control134(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As BootstrapLayoutItem
            Dim ctrl As New BootstrapLayoutItem()
            ctrl.Caption = "تكاليف تشغيلية"
            ctrl.FieldName = "cost_t"
            ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
            ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.True
            Me.__BuildControl__control131(ctrl.ContentCollection)
            Me.__BuildControl__control134(ctrl.CaptionSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control129(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim costItem As BootstrapLayoutItem = Me.__BuildControl__control130()
            __ctrl.Add(costItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As BootstrapLayoutGroup
            Dim group As New BootstrapLayoutGroup()
            group.Caption = "تكاليف تشغيلية"
            ' The group's Name cost_t equals the editor's ID cost_t. Layout names and control IDs
            ' are looked up separately, so the two do not clash. ColSpanMd 8 leaves a third of its
            ' row empty at medium widths.
            group.Name = "cost_t"
            group.ColSpanMd = 8
            group.Decoration = BootstrapLayoutGroupDecoration.None
            group.HorizontalAlign = FormLayoutHorizontalAlign.Left
            Me.__BuildControl__control129(group.Items)
            Return group
        End Function

        ''' <summary>
        ''' Items fill 12-column rows at medium widths in this order: ref no, date and store take 4
        ''' + 4 + 4; product, unit and quantity another 12; design 4 plus remarks 8; the three
        ''' empty-caption items for tr_id, tr_status and qty_rest 4 each; then the grid 12, the
        ''' hidden discount group and the cost group of 8.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim refNoItem As BootstrapLayoutItem = Me.__BuildControl__control13()
            __ctrl.Add(refNoItem)
            Dim dateItem As BootstrapLayoutItem = Me.__BuildControl__control19()
            __ctrl.Add(dateItem)
            Dim storeItem As BootstrapLayoutItem = Me.__BuildControl__control25()
            __ctrl.Add(storeItem)
            Dim productItem As BootstrapLayoutItem = Me.__BuildControl__control30()
            __ctrl.Add(productItem)
            Dim unitItem As BootstrapLayoutItem = Me.__BuildControl__control38()
            __ctrl.Add(unitItem)
            Dim qtyItem As BootstrapLayoutItem = Me.__BuildControl__control44()
            __ctrl.Add(qtyItem)
            Dim designItem As BootstrapLayoutItem = Me.__BuildControl__control50()
            __ctrl.Add(designItem)
            Dim remarksItem As BootstrapLayoutItem = Me.__BuildControl__control56()
            __ctrl.Add(remarksItem)
            Dim idItem As BootstrapLayoutItem = Me.__BuildControl__control60()
            __ctrl.Add(idItem)
            Dim statusItem As BootstrapLayoutItem = Me.__BuildControl__control63()
            __ctrl.Add(statusItem)
            Dim restItem As BootstrapLayoutItem = Me.__BuildControl__control66()
            __ctrl.Add(restItem)
            Dim gridItem As BootstrapLayoutItem = Me.__BuildControl__control69()
            __ctrl.Add(gridItem)
            Dim discountGroup As BootstrapLayoutGroup = Me.__BuildControl__control117()
            __ctrl.Add(discountGroup)
            Dim costGroup As BootstrapLayoutGroup = Me.__BuildControl__control128()
            __ctrl.Add(costGroup)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control135(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As BootstrapLayoutGroup
            Dim group As New BootstrapLayoutGroup()
            ' Centered title group with no decoration and zero padding and margin. It holds all
            ' header items, the grid and the two sub-groups, so its caption is the only heading of
            ' the form.
            group.Caption = "أمر إنتاج"
            group.Name = "form_title"
            group.ColSpanMd = 12
            group.ColSpanSm = 12
            group.CssClasses.Group = "p-0 m-0"
            group.CssClasses.GroupContainer = "p-0 m-0"
            group.CssClasses.GroupContent = "p-0 m-0"
            group.HorizontalAlign = FormLayoutHorizontalAlign.Center
            group.Decoration = BootstrapLayoutGroupDecoration.None
            Me.__BuildControl__control12(group.Items)
            Me.__BuildControl__control135(group.SettingsItemCaptions)
            Return group
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As BootstrapLayoutItemCollection)
            ' The hidden id item comes first, outside the title group. Both are direct items of
            ' the layout.
            Dim idItem As BootstrapLayoutItem = Me.__BuildControl__control8()
            __ctrl.Add(idItem)
            Dim titleGroup As BootstrapLayoutGroup = Me.__BuildControl__control11()
            __ctrl.Add(titleGroup)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control136(ByVal __ctrl As BootstrapLayoutGroupItemSettings)
            ' Center alignment set here applies to the layout's items unless an item sets its own,
            ' as the date item does with Left.
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1() As BootstrapFormLayout
            Dim ctrl As New BootstrapFormLayout()
            Me.ASPxFormLayout1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxFormLayout1"
            ' A width of 98% leaves a small margin inside the callback panel, and item captions
            ' are shown without a trailing colon.
            ctrl.Width = New WebControls.Unit(98.0R, WebControls.UnitType.Percentage)
            ctrl.ShowItemCaptionColon = False
            ctrl.ClientInstanceName = "ASPxFormLayout1"
            ' This is set as a plain attribute on the layout, carrying the name
            ' ASPxFormLayout1_BootstrapLayoutItemDataBound as its value.
            CType(ctrl, IAttributeAccessor).SetAttribute("OnBootstrapLayoutItemDataBound", "ASPxFormLayout1_BootstrapLayoutItemDataBound")
            Me.__BuildControl__control6(ctrl.CssClasses)
            Me.__BuildControl__control7(ctrl.Items)
            Me.__BuildControl__control136(ctrl.SettingsItems)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_cash_account() As usercontrols_add_cash_account_ascx
            ' The four add-dialog user controls follow the form inside the callback panel, so each
            ' panel callback renders them again. Only add_account gets server event wiring here;
            ' add_cash_account, add_item and add_curr_price get none.
            Dim ctrl As New usercontrols_add_cash_account_ascx()
            Me.add_cash_account = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_cash_account"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_account() As usercontrols_add_account_ascx
            Dim ctrl As New usercontrols_add_account_ascx()
            Me.add_account = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_account"
            RemoveHandler ctrl.AccountAdded, AddressOf Me.UserControlChild1_AccountAdded
            ' AccountAdded raised by add_account is handled by UserControlChild1_AccountAdded.
            AddHandler ctrl.AccountAdded, AddressOf Me.UserControlChild1_AccountAdded
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_item() As usercontrols_add_item_ascx
            Dim ctrl As New usercontrols_add_item_ascx()
            Me.add_item = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_item"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_curr_price() As usercontrols_add_curr_price_ascx
            Dim ctrl As New usercontrols_add_curr_price_ascx()
            Me.add_curr_price = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "add_curr_price"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim compIdBox As BootstrapTextBox = Me.__BuildControlh_comp_id()
            parser.AddParsedSubObject(compIdBox)
            parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                " & vbTab & "<div class=""row fixed-top m-0 p-0 card"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col-12"">" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab))
            ' The header sits inside the fixed-top row opened in the literal above. It stays
            ' pinned while the form scrolls.
            Dim headerBill As usercontrols_header_bill_m_ascx = Me.__BuildControlheader_bill()
            parser.AddParsedSubObject(headerBill)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & "    "))
            Dim formLayout As BootstrapFormLayout = Me.__BuildControlASPxFormLayout1()
            parser.AddParsedSubObject(formLayout)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "     " & vbCrLf & "    "))
            Dim cashAccount As usercontrols_add_cash_account_ascx = Me.__BuildControladd_cash_account()
            parser.AddParsedSubObject(cashAccount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf))
            Dim account As usercontrols_add_account_ascx = Me.__BuildControladd_account()
            parser.AddParsedSubObject(account)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf))
            Dim itemAdd As usercontrols_add_item_ascx = Me.__BuildControladd_item()
            parser.AddParsedSubObject(itemAdd)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf))
            Dim currPrice As usercontrols_add_curr_price_ascx = Me.__BuildControladd_curr_price()
            parser.AddParsedSubObject(currPrice)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control5()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
            Dim ctrl As New BootstrapCallbackPanel()
            ' Everything in this panel's content (header, form layout, grid and the add-dialog
            ' user controls) is re-rendered on each panel callback. EndCallback_panel then runs on
            ' the client.
            Me.ASPxCallbackPanel1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "ASPxCallbackPanel1"
            ctrl.ClientInstanceName = "ASPxCallbackPanel1"
            Me.__BuildControl__control3(ctrl.ClientSideEvents)
            Me.__BuildControl__control4(ctrl.ContentCollection)
            RemoveHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
            ' ASPxCallbackPanel1_Callback receives the argument strings that client script sends:
            ' 2 from the date, discount, discount type and cost editors, 11 from Enter in cost_t,
            ' and '-800' from the popup's OK. These codes must stay in step on both sides.
            AddHandler ctrl.Callback, AddressOf Me.ASPxCallbackPanel1_Callback
            Return ctrl
        End Function

        ''' <summary>
        ''' hf and each hidden field after it use a ClientInstanceName equal to their ID, so client
        ''' script and server code refer to them by the same name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhf() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf"
            ctrl.ClientInstanceName = "hf"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_tr_id() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_tr_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_tr_id"
            ctrl.ClientInstanceName = "hf_tr_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_b_tr_id() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_b_tr_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_b_tr_id"
            ctrl.ClientInstanceName = "hf_b_tr_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_opt() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_opt = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_opt"
            ctrl.ClientInstanceName = "hf_opt"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_change() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_change = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_change"
            ctrl.ClientInstanceName = "hf_change"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_factor() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_factor = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_factor"
            ctrl.ClientInstanceName = "hf_factor"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_tr_type() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_tr_type = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_tr_type"
            ctrl.ClientInstanceName = "hf_tr_type"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_end_date() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_end_date = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_end_date"
            ctrl.ClientInstanceName = "hf_end_date"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_item_price() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_item_price = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_item_price"
            ctrl.ClientInstanceName = "hf_item_price"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_tax_id() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_tax_id = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_tax_id"
            ctrl.ClientInstanceName = "hf_tax_id"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_det() As ASPxHiddenField
            Dim ctrl As New ASPxHiddenField()
            Me.hf_det = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "hf_det"
            ctrl.ClientInstanceName = "hf_det"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control137(ByVal __ctrl As PopupControlClientSideEvents)
            ' Focus moves to the quantity editor as soon as the popup opens, so the user can type
            ' at once.
            __ctrl.PopUp = "function(s, e) { item_type_add.Focus(); }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control143(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control142(ByVal __ctrl As BootstrapEditorValidationSettings)
            ' item_type_add shares entryGroup with date_, cus_name, tr_unit, tr_qty and order_id.
            ' Validating entryGroup therefore also requires this popup field to be filled.
            __ctrl.SetFocusOnError = True
            __ctrl.ValidationGroup = "entryGroup"
            Me.__BuildControl__control143(CType(__ctrl, DevExpress.Web.ValidationSettings).RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlitem_type_add() As BootstrapSpinEdit
            Dim ctrl As New BootstrapSpinEdit()
            Me.item_type_add = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "item_type_add"
            ctrl.ClientInstanceName = "item_type_add"
            ctrl.Width = New WebControls.Unit(200.0R, WebControls.UnitType.Pixel)
            ' A Decimal built from four zero parts is 0, so the spin step is zero. Changing the
            ' value only by typing is consistent with the hidden spin buttons.
            ctrl.Increment = New Decimal(New Integer(3) {})
            ctrl.SpinButtons.ShowIncrementButtons = False
            ctrl.NullText = "الكمية"
            ctrl.HelpText = "الكمية المطلوب توريدها"
            Me.__BuildControl__control142(ctrl.ValidationSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control144(ByVal __ctrl As ButtonClientSideEvents)
            ' A delivered quantity equal to the rest passes the check, because only a larger one
            ' is refused. For example, with qty_rest 60, entering 60 goes through and 60.5 raises
            ' the alert. Number('') is 0, so an empty qty_rest makes any positive entry fail. The
            ' popup is hidden as soon as callback '-800' is started, not when it returns.
            __ctrl.Click = "function(s, e) {" & vbCrLf &
                "                                                   // alert(item_type_add.GetText()+':'+qty_rest.GetText());" & vbCrLf &
                "                                                   if(Number(item_type_add.GetText())> Number(qty_rest.GetText()))" & vbCrLf &
                "                                                   {" & vbCrLf &
                "                                                   alert('الكمية الموردة يجب أن تكون أقل من : '+qty_rest.GetText());" & vbCrLf &
                "                                                   }" & vbCrLf &
                "                                                   else{" & vbCrLf &
                "                                                   ASPxCallbackPanel1.PerformCallback('-800');//add item_type  " & vbCrLf &
                "                                                   pcLogin.Hide(); " & vbCrLf &
                "                                                   }" & vbCrLf &
                "                                                   }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtOK() As BootstrapButton
            Dim ctrl As New BootstrapButton()
            Me.btOK = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "btOK"
            ctrl.Text = "حفظ"
            ctrl.Width = New WebControls.Unit(80.0R, WebControls.UnitType.Pixel)
            ' The client name differs from the ID, so client script must use btn_item_type_add.
            ctrl.ClientInstanceName = "btn_item_type_add"
            ' With AutoPostBack and submit behavior both off, a click runs only the client Click
            ' handler.
            ctrl.AutoPostBack = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; margin-right: 8px")
            ctrl.UseSubmitBehavior = False
            Me.__BuildControl__control144(CType(ctrl, ASPxButton).ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control145(ByVal __ctrl As ButtonClientSideEvents)
            ' Cancel only hides pcLogin. No callback is sent and nothing is validated, so the
            ' server never sees a cancelled entry.
            __ctrl.Click = "function(s, e) { pcLogin.Hide(); }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtCancel() As BootstrapButton
            Dim ctrl As New BootstrapButton()
            Me.btCancel = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "btCancel"
            ctrl.Text = "إلغاء"
            ctrl.Width = New WebControls.Unit(80.0R, WebControls.UnitType.Pixel)
            ' As with btOK, neither a postback nor a form submission happens, so the client Click
            ' handler is the button's only effect.
            ctrl.AutoPostBack = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; margin-right: 8px")
            ctrl.UseSubmitBehavior = False
            Me.__BuildControl__control145(CType(ctrl, ASPxButton).ClientSideEvents)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control141() As PanelContent
            Dim content As New PanelContent()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            ' The two numbers are an offset and a length into the string resource set in
            ' FrameworkInitialize, and they must match that resource exactly. The three
            ' resource-based literals in this method take back-to-back slices: 89606 + 344 =
            ' 89950, and 89950 + 425 = 90375.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89606, 344, True))
            Dim qtyEdit As BootstrapSpinEdit = Me.__BuildControlitem_type_add()
            parser.AddParsedSubObject(qtyEdit)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89950, 425, True))
            Dim okButton As BootstrapButton = Me.__BuildControlbtOK()
            parser.AddParsedSubObject(okButton)
            ' This literal closes a div and a table cell and opens a new cell with a pcmButton div
            ' around btCancel, so btOK and btCancel end up in separate cells of the popup.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        <div class=""pcmButton"">" & vbCrLf & "                                            "))
            Dim cancelButton As BootstrapButton = Me.__BuildControlbtCancel()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(90375, 413, True))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control140(ByVal __ctrl As PanelCollection)
            Dim content As PanelContent = Me.__BuildControl__control141()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlPanel1() As ASPxPanel
            Dim ctrl As New ASPxPanel()
            Me.Panel1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "Panel1"
            ' DefaultButton takes the server ID btOK, not its client name btn_item_type_add.
            ' Pressing Enter inside the panel triggers that button.
            ctrl.DefaultButton = "btOK"
            Me.__BuildControl__control140(CType(ctrl, ASPxPanelContainerBase).PanelCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control139() As ContentControl
            Dim content As New ContentControl()
            content.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = content
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim panel As ASPxPanel = Me.__BuildControlPanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "            "))
            Return content
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control138(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = Me.__BuildControl__control139()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlpopup_add() As BootstrapPopupControl
            Dim ctrl As New BootstrapPopupControl()
            Me.popup_add = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ApplyStyleSheetThemeInternal()
            ctrl.ID = "popup_add"
            ' The popup closes only by its close button or Escape, and Modal blocks the page
            ' behind it.
            ctrl.CloseAction = CloseAction.CloseButton
            ctrl.CloseOnEscape = True
            ctrl.Modal = True
            ctrl.PopupHorizontalAlign = PopupHorizontalAlign.WindowCenter
            ctrl.PopupVerticalAlign = PopupVerticalAlign.WindowCenter
            ' Client script refers to this popup as pcLogin (btOK and btCancel call
            ' pcLogin.Hide()). popup_add is only the server ID.
            ctrl.ClientInstanceName = "pcLogin"
            ctrl.HeaderText = "توريد منتج "
            ctrl.AllowDragging = True
            ctrl.PopupAnimationType = AnimationType.None
            ' With view state off, nothing in the popup is restored from view state on postback.
            ctrl.EnableViewState = False
            Me.__BuildControl__control137(CType(ctrl, ASPxPopupControl).ClientSideEvents)
            Me.__BuildControl__control138(CType(ctrl, ASPxPopupControlBase).ContentCollection)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control147() As WebControls.SessionParameter
            Dim param As New WebControls.SessionParameter()
            ' user_id and session_id select the rows of items_temp shown in the grid. user_id
            ' falls back to 0 and is converted to Int32.
            param.Name = "user_id"
            param.SessionField = "user_id"
            param.DefaultValue = "0"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control148() As WebControls.SessionParameter
            Dim param As New WebControls.SessionParameter()
            param.Name = "session_id"
            ' No Type is set here, unlike user_id, so the session value or the default string is
            ' passed to the query without conversion.
            param.SessionField = "session_id"
            ' If the session holds no session_id, the grid query uses -1 and shows no lines unless
            ' items_temp holds rows for that value.
            param.DefaultValue = "-1"
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control146(ByVal __ctrl As WebControls.ParameterCollection)
            Dim userParam As WebControls.SessionParameter = Me.__BuildControl__control147()
            __ctrl.Add(userParam)
            Dim sessionParam As WebControls.SessionParameter = Me.__BuildControl__control148()
            __ctrl.Add(sessionParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_gv() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_gv = ctrl
            ctrl.ID = "SqlDataSource_gv"
            ' Lists the current user's temporary lines for this session from items_temp. no_ is
            ' aliased to id, which is the grid's KeyFieldName, so no_ must be unique within one
            ' user and session. item_price is price times u_val and item_total also multiplies by
            ' qty: qty 3, price 2.5, u_val 12 gives item_price 30 and item_total 90. t_val is
            ' scaled by the tax row's tax_type_id and becomes null when tax_id matches no tax row.
            ' unit_id carries the unit name, not its id. The inner join on currency drops lines
            ' whose curr_id has no currency row.
            ctrl.SelectCommand = "select a.no_ id,a.item_id,a.qty,a.price," & vbCrLf &
                "a.price*a.u_val item_price," & vbCrLf &
                "a.qty*a.price*a.u_val item_total," & vbCrLf &
                "(select name from units where id=a.unit_id) unit_id," & vbCrLf &
                "(select barcode from items where id=a.item_id) barcode," & vbCrLf &
                "        a.u_val,a.tax_id,(select tax_type_id from tax where id=a.tax_id)*a.t_val t_val,a.remark," & vbCrLf &
                "        a.discount_id,a.d_val," & vbCrLf &
                "c.id curr_name,c.name curr,1 selected,a.cost2" & vbCrLf &
                "from items_temp a,currency c" & vbCrLf &
                "where  a.curr_id=c.id" & vbCrLf &
                "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
                " order by a.no_ "
            Me.__BuildControl__control146(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control150() As WebControls.SessionParameter
            Dim param As New WebControls.SessionParameter()
            param.DefaultValue = "0"
            param.Name = "comp_id"
            param.SessionField = "comp_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control149(ByVal __ctrl As WebControls.ParameterCollection)
            Dim param As WebControls.SessionParameter = Me.__BuildControl__control150()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_items() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_items = ctrl
            ctrl.ID = "SqlDataSource_items"
            ' Lists the active items of the session company, with null barcodes turned into empty
            ' strings. The query has no ORDER BY, so list order is whatever the database returns.
            ctrl.SelectCommand = "select id,name,id item_id,COALESCE(barcode,'') barcode from items where comp_id=@comp_id and is_active=1 "
            Me.__BuildControl__control149(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control152() As WebControls.Parameter
            Dim param As New WebControls.Parameter()
            param.DefaultValue = "0"
            param.Name = "item_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control151(ByVal __ctrl As WebControls.ParameterCollection)
            Dim param As WebControls.Parameter = Me.__BuildControl__control152()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_units() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_units = ctrl
            ctrl.ID = "SqlDataSource_units"
            ' The unit name is exposed as unit_id, so the grid unit column's values line up with
            ' the names SqlDataSource_gv returns in unit_id. Changing only one side breaks the
            ' match. item_id is a plain parameter with no source, so the query uses item 0 unless
            ' it is assigned in code.
            ctrl.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf & "        where a.unit_id=b.id and  a.item_id=@item_id"
            Me.__BuildControl__control151(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control154() As WebControls.SessionParameter
            Dim param As New WebControls.SessionParameter()
            param.Name = "comp_id"
            param.SessionField = "comp_id"
            param.DefaultValue = "0"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control155() As WebControls.SessionParameter
            Dim param As New WebControls.SessionParameter()
            ' A SessionParameter reads the session when the data source selects, not when the
            ' parameter is built. bill3_tr_id must therefore be in session before SqlDataSource1
            ' runs its select, or its default applies.
            param.Name = "bill3_tr_id"
            param.SessionField = "bill3_tr_id"
            param.DefaultValue = "-1"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control156() As WebControls.SessionParameter
            Dim param As New WebControls.SessionParameter()
            ' tr_type defaults to 1, so without a session value only bills3 rows of type 1 match.
            ' SqlDataSource_design, by contrast, fixes tr_type 41 in its query text.
            param.Name = "tr_type"
            param.SessionField = "tr_type"
            param.DefaultValue = "1"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control153(ByVal __ctrl As WebControls.ParameterCollection)
            Dim compParam As WebControls.SessionParameter = Me.__BuildControl__control154()
            __ctrl.Add(compParam)
            Dim billParam As WebControls.SessionParameter = Me.__BuildControl__control155()
            __ctrl.Add(billParam)
            Dim typeParam As WebControls.SessionParameter = Me.__BuildControl__control156()
            __ctrl.Add(typeParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource1 = ctrl
            ctrl.ID = "SqlDataSource1"
            ' Loads the single order header edited here. Company, id and tr_type all come from
            ' session, with defaults 0, -1 and 1. With the -1 default, no row comes back unless a
            ' bills3 row has id -1. qty_rest is the part still open, for example qty 100 minus
            ' qty_p 40 gives 60; if either is null the result is null. The ::text casts let
            ' cus_name and b_id fall back to the text column param2 when item_id is null or no
            ' matching customer exists. The joins drop rows whose curr_id has no currency row. The
            ' aliases here (p_ref_no, date_, br_id3, cus_name, tr_unit, qty, order_id, remarks,
            ' p_id, status, qty_rest, cost_t, discount_id, d_amount) are the same names as the
            ' layout items' FieldName values, so rename both sides together.
            ctrl.SelectCommand = "select a.id id, COALESCE((select id::text from customers " & vbCrLf &
                "        where id=a.cus_id and comp_id=a.comp_id),a.param2)" & vbCrLf &
                "        b_id,a.date_,a.amount,a.d_amount,a.tax_amount,a.remarks,a.cash_id," & vbCrLf &
                "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
                "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf &
                "        a.br_id,a.cus_id,COALESCE(a.item_id::text,a.param2) cus_name,a.discount_id,a.qty" & vbCrLf &
                "        ,a.cost1,a.cost2,a.cost3,a.cost_t,a.order_id,a.status" & vbCrLf &
                "        ,(select name from units where id=a.unit_id) tr_unit" & vbCrLf &
                "        ,a.qty-a.qty_p qty_rest ,a.br_id3" & vbCrLf &
                "from bills3 a,currency c,companies d " & vbCrLf &
                "where  a.comp_id=d.id" & vbCrLf &
                "and a.curr_id=c.id" & vbCrLf &
                "and d.id=@comp_id and a.id=@bill3_tr_id and a.tr_type=@tr_type" & vbCrLf &
                "      " & vbCrLf &
                "        "
            Me.__BuildControl__control153(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control158() As WebControls.Parameter
            Dim param As New WebControls.Parameter()
            ' A plain Parameter has no source of its own, unlike a SessionParameter. @item_id
            ' stays -1 until code assigns its DefaultValue or supplies a value before the select
            ' runs.
            param.DefaultValue = "-1"
            param.Name = "item_id"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control157(ByVal __ctrl As WebControls.ParameterCollection)
            Dim param As WebControls.Parameter = Me.__BuildControl__control158()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_branches() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_branches = ctrl
            ctrl.ID = "SqlDataSource_branches"
            ' Lists units, not branches: those linked to @item_id through unit_item, with the unit
            ' id exposed as tr_unit. With the default -1, the list is empty unless unit_item holds
            ' a row for item -1.
            ctrl.SelectCommand = "select id as id,id as tr_unit,name from units a where exists(select * from unit_item where item_id=@item_id and unit_id=a.id) order by id"
            Me.__BuildControl__control157(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control160() As WebControls.Parameter
            Dim param As New WebControls.Parameter()
            ' SqlDataSource_design has its own @item_id, separate from those of
            ' SqlDataSource_branches and SqlDataSource_units, so code that picks an item has to
            ' set each one it needs.
            param.Name = "item_id"
            param.DefaultValue = "-1"
            param.Type = TypeCode.Int32
            Return param
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control159(ByVal __ctrl As WebControls.ParameterCollection)
            Dim param As WebControls.Parameter = Me.__BuildControl__control160()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_design() As WebControls.SqlDataSource
            Dim ctrl As New WebControls.SqlDataSource()
            Me.SqlDataSource_design = ctrl
            ctrl.ID = "SqlDataSource_design"
            ' Keeps only bills3 rows with tr_type 41 for @item_id, newest id first, so the latest
            ' one is at the top of order_id. bill_no2 is the shown text and id is the value.
            ctrl.SelectCommand = "select id,id design,bill_no2 order_id from bills3" & vbCrLf & "                                            where tr_type=41 and item_id=@item_id" & vbCrLf & "                                            order by id desc "
            Me.__BuildControl__control159(ctrl.SelectParameters)
            ctrl.ConnectionString = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionString("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            ctrl.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_manu_edit_ascx)
            ' Top-level order: the script placeholder, the ScriptManager, an opening right-to-left
            ' wrapper, the callback panel, eleven hidden fields, the popup, six data sources, and
            ' finally the literal that closes the wrapper divs. That literal must stay last to
            ' keep the markup balanced.
            Dim scriptsHolder As WebControls.PlaceHolder = Me.__BuildControl__control2()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(scriptsHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            ' dir set to rtl on the inner column lays the form out right to left, which also makes
            ' Bootstrap rows inside it start from the right.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf & vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf & vbTab & vbTab & "id=""container"">" & vbCrLf & vbCrLf & vbTab & vbTab & "<div class=""col-12 w-100 m-0 p-0"" dir=""rtl"" >" & vbCrLf & "    "))
            Dim callbackPanel As BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel1()
            parser.AddParsedSubObject(callbackPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            ' This hidden field and the ones after it sit outside ASPxCallbackPanel1. A panel
            ' callback does not re-render them, so values that client script stored in them
            ' survive it.
            Dim hfCtrl As ASPxHiddenField = Me.__BuildControlhf()
            parser.AddParsedSubObject(hfCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "    "))
            Dim hfTrIdCtrl As ASPxHiddenField = Me.__BuildControlhf_tr_id()
            parser.AddParsedSubObject(hfTrIdCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim hfBTrIdCtrl As ASPxHiddenField = Me.__BuildControlhf_b_tr_id()
            parser.AddParsedSubObject(hfBTrIdCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim hfOptCtrl As ASPxHiddenField = Me.__BuildControlhf_opt()
            parser.AddParsedSubObject(hfOptCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
            Dim hfChangeCtrl As ASPxHiddenField = Me.__BuildControlhf_change()
            parser.AddParsedSubObject(hfChangeCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      "))
            Dim hfFactorCtrl As ASPxHiddenField = Me.__BuildControlhf_factor()
            parser.AddParsedSubObject(hfFactorCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          "))
            Dim hfTrTypeCtrl As ASPxHiddenField = Me.__BuildControlhf_tr_type()
            parser.AddParsedSubObject(hfTrTypeCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
            Dim hfEndDateCtrl As ASPxHiddenField = Me.__BuildControlhf_end_date()
            parser.AddParsedSubObject(hfEndDateCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
            Dim hfItemPriceCtrl As ASPxHiddenField = Me.__BuildControlhf_item_price()
            parser.AddParsedSubObject(hfItemPriceCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
            Dim hfTaxIdCtrl As ASPxHiddenField = Me.__BuildControlhf_tax_id()
            parser.AddParsedSubObject(hfTaxIdCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
            Dim hfDetCtrl As ASPxHiddenField = Me.__BuildControlhf_det()
            parser.AddParsedSubObject(hfDetCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & "            " & vbCrLf & "            "))
            Dim popupCtrl As BootstrapPopupControl = Me.__BuildControlpopup_add()
            parser.AddParsedSubObject(popupCtrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    "))
            ' These six data sources sit directly in the user control, outside the callback panel,
            ' yet editors inside the panel still find them by DataSourceID, searching outward
            ' through their naming containers.
            Dim gvSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_gv()
            parser.AddParsedSubObject(gvSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            Dim itemsSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_items()
            parser.AddParsedSubObject(itemsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            Dim unitsSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_units()
            parser.AddParsedSubObject(unitsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & "    "))
            Dim billSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource1()
            parser.AddParsedSubObject(billSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      "))
            Dim branchesSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_branches()
            parser.AddParsedSubObject(branchesSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
            Dim designSource As WebControls.SqlDataSource = Me.__BuildControlSqlDataSource_design()
            parser.AddParsedSubObject(designSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    " & vbCrLf & "     " & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>"))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The string resource pointer has to be set before the tree is built. The popup panel
            ' content pulls its literal HTML out of this resource by position while
            ' __BuildControlTree runs. If these two calls are swapped, those literals have nothing
            ' to read from.
            Me.SetStringResourcePointer(usercontrols_manu_edit_ascx.__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub

    End Class

End Namespace
