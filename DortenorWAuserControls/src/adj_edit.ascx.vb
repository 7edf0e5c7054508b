Imports DortenorWA.userControls
Imports System.Globalization
Imports System.Web
Imports System.Web.Compilation
Imports System.Web.Optimization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
    ''' <summary>
    ''' Builds the entire control tree in code. FrameworkInitialize calls __BuildControlTree, which
    ''' adds, in order, a script bundle placeholder, a ScriptManager, and the callback panel holding
    ''' the header, form layout, item grid and three child user controls. It then adds four hidden
    ''' fields and the top-level data sources. Each builder creates one control or fills one
    ''' settings object and returns it to its caller, so the call chain follows the nesting of the
    ''' rendered output. A control with an ID is also stored in the field of the same name, which is
    ''' how handlers named in AddHandler calls reach it later.
    ''' </summary>
    Public Class usercontrols_adj_edit_ascx
        Inherits Global.userControls_adj_edit

        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Relative paths inside this control resolve against this location.
            MyBase.AppRelativeVirtualPath = "~/userControls/adj_edit.ascx"
            If Not __initialized Then
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' The cast only succeeds when the request's profile object is a DefaultProfile. Any other
        ''' profile type makes CType throw InvalidCastException, and a null profile comes back as
        ''' Nothing.
        ''' </summary>
        Protected ReadOnly Property Profile As Global.System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returns the running HttpApplication typed as global_asax. As with Profile, an
        ''' application object of any other type makes the cast throw InvalidCastException.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As PlaceHolder
            Dim ctl As New PlaceHolder()
            ctl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
            Return ctl
        End Function

        ''' <summary>
        ''' Scripts.Render writes one script tag per bundled file when bundle optimizations are off,
        ''' and a single tag for the combined, versioned bundle URL when they are on. The markup
        ''' therefore depends on BundleTable.EnableOptimizations and the debug setting.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' HtmlEncode of an IHtmlString returns its markup unchanged, so the bundle's script
            ' tags are emitted as real tags.
            __w.Write(HttpUtility.HtmlEncode(CObj(Scripts.Render("~/bundles/js_bill_edit"))))
        End Sub

        ''' <summary>
        ''' ASP.NET AJAX allows a single ScriptManager per page. A host page that declares its own
        ''' ScriptManager, or that holds two copies of this control, fails when the second one is
        ''' added. The PageMethods proxy only exposes static WebMethod methods of the page class,
        ''' not methods of this user control.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctl As New ScriptManager()
            ScriptManager1 = ctl
            ctl.ID = "ScriptManager1"
            ' Static page methods become callable from client script through the PageMethods
            ' proxy.
            ctl.EnablePageMethods = True
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapCallbackPanelClientSideEvents)
            ' Only the first flag found, in the order redirect, error, success, add-item, is acted
            ' on per callback. Each handled flag is deleted from the client object because it
            ' would otherwise still be present at the end of a later callback that did not set it,
            ' and would fire again. cp_add_item and cp_comp_id are consumed together, so the
            ' server must send both.
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf & vbCrLf &
                "   if (s.cp_redirect) {  " & vbCrLf &
                "        window.open(s.cp_redirect_url, '_blank');  " & vbCrLf &
                "        delete (s.cp_redirect);  " & vbCrLf &
                "    }" & vbCrLf &
                "   else  if (s.cp_error) {  " & vbCrLf &
                "         // alert('تأكد من رقم الفاتورة');" & vbCrLf &
                "            show_info('لم يتم الحفظ','فشلت عملية الحفظ',1000);" & vbCrLf &
                "        delete (s.cp_error);  " & vbCrLf &
                "    }" & vbCrLf &
                "    else  if (s.cp_bill_succ) {  " & vbCrLf &
                "          //alert('تأكد من رقم الفاتورة');" & vbCrLf &
                "            show_info('حفظ الفاتورة','تمت حفظ الفاتورة',1000);" & vbCrLf &
                "        delete (s.cp_bill_succ);  " & vbCrLf &
                "    }" & vbCrLf &
                "else if(s.cp_add_item)" & vbCrLf &
                "{" & vbCrLf & vbCrLf &
                "add_item_screen(s.cp_add_item,s.cp_comp_id);//in bill_edit.js" & vbCrLf &
                "delete (s.cp_add_item);" & vbTab & vbCrLf &
                "delete (s.cp_comp_id);" & StrDup(6, vbTab) & vbCrLf &
                "}" & vbCrLf & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlh_comp_id() As BootstrapTextBox
            Dim ctl As New BootstrapTextBox()
            h_comp_id = ctl
            ' The skin and theme are applied before any property is set in this builder, so the
            ' values assigned below override the ones the page theme supplies. Each themed control
            ' in this file applies its skin first and its own settings after.
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "h_comp_id"
            ' ClientVisible False still renders the editor, hidden, so script can read and set it
            ' through its client instance name.
            ctl.ClientVisible = False
            ' ClientInstanceName gives the client object a fixed global name instead of one built
            ' from the naming-container path. Script in the bundle can then reach it by that name
            ' wherever the control sits. The other editors that set a ClientInstanceName equal to
            ' their ID follow the same rule.
            ctl.ClientInstanceName = "h_comp_id"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlheader_bill() As usercontrols_header_bill_ascx
            Dim ctl As New usercontrols_header_bill_ascx()
            header_bill = ctl
            ' A user control created in code needs this call to build its own tree against the
            ' page.
            ctl.InitializeAsUserControl(Me.Page)
            ctl.ID = "header_bill"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As BootstrapFormLayoutCssClasses)
            ' The layout as a whole is a flex container with vertical padding from py-5. Items,
            ' their inner controls and their captions have Bootstrap padding and margin cleared to
            ' zero.
            __ctrl.Control = "d-flex p-0 m-0 py-5"
            __ctrl.ItemControl = "p-0 m-0"
            __ctrl.Item = "p-0 m-0"
            __ctrl.ItemCaption = "p-0 m-0"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1_E1() As BootstrapSpinEdit
            ' Editor of the hidden id item. Number starts at 0. When the form layout binds, the
            ' enclosing item's FieldName puts the header row's id into it, so the value stays 0 if
            ' the layout binds no row.
            Dim ctl As New BootstrapSpinEdit()
            ASPxFormLayout1_E1 = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "ASPxFormLayout1_E1"
            ctl.Number = 0D
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ContentControl
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            ' AddParsedSubObject adds each child to the content control exactly as the page parser
            ' would for markup. The whitespace literals on either side only reproduce the source
            ' formatting and carry no meaning. Each content builder in this file wraps its editors
            ' the same way.
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab)))
            Dim spinEdit As BootstrapSpinEdit = __BuildControlASPxFormLayout1_E1()
            parser.AddParsedSubObject(spinEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(10, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As ContentControlCollection)
            ' A layout item's ContentCollection takes one ContentControl, and that control's
            ' children become the item's nested editors. Every layout item below has this wrapper
            ' step.
            Dim content As ContentControl = __BuildControl__control10()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As BootstrapLayoutItem
            Dim ctl As New BootstrapLayoutItem()
            ' "id" matches the first column of SqlDataSource1's select (a.id id), so the value
            ' comes from the bill row itself.
            ctl.FieldName = "id"
            ' The id item is bound but never shown. It carries the document id through the layout.
            ctl.Visible = False
            __BuildControl__control9(ctl.ContentCollection)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As ComboBoxClientSideEvents)
            ' Every branch change posts the whole callback panel with argument 7. The inline note
            ' names the action.
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "ASPxCallbackPanel1.PerformCallback(7);//refresh update item qty" & vbTab & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlbr_name() As BootstrapComboBox
            ' Branch picker. TextField shows the branch name. ValueField br_id holds the branch
            ' id, which the layout item compares with the bill row's br_id to choose the selected
            ' entry.
            Dim ctl As New BootstrapComboBox()
            br_name = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "br_name"
            ctl.ClientInstanceName = "br_name"
            ' DataSourceID is resolved by ID when the combo binds. SqlDataSource_branches is added
            ' to the same content control right after this combo, so both live in one naming
            ' container.
            ctl.DataSourceID = "SqlDataSource_branches"
            ctl.TextField = "name"
            ctl.ValueField = "br_id"
            __BuildControl__control18(ctl.ClientSideEvents)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As SessionParameter
            Dim ctl As New SessionParameter()
            ' Without comp_id in the session, the query filters on company 0.
            ctl.DefaultValue = "0"
            ctl.Name = "comp_id"
            ctl.SessionField = "comp_id"
            ' Every comp_id session parameter in this file is built this way: Int32, default 0,
            ' read from the comp_id session key. This one filters the branch list.
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As ParameterCollection)
            Dim param As SessionParameter = __BuildControl__control20()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_branches() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource_branches = ctl
            ctl.ID = "SqlDataSource_branches"
            ' id is repeated as br_id so that ValueField and the layout item's FieldName use the
            ' bills column name. Inactive branches are not listed.
            ctl.SelectCommand = "select id,name ,id br_id from branches where comp_id=@comp_id and is_active=1"
            __BuildControl__control19(ctl.SelectParameters)
            ' The provider name is read from the providerName of the connection string entry
            ' called ConnectionString in configuration, then turned into text with the current
            ' culture. Every SqlDataSource in this file takes its provider in the same way.
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ContentControl
            ' The branch combo and its data source share one content control. The data source
            ' renders no markup and only supplies rows to the combo when it binds.
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim comboBox As BootstrapComboBox = __BuildControlbr_name()
            parser.AddParsedSubObject(comboBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim dataSource As SqlDataSource = __BuildControlSqlDataSource_branches()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = __BuildControl__control17()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As BootstrapLayoutItem
            Dim ctl As New BootstrapLayoutItem()
            ctl.Caption = "الفرع"
            ' The branch item takes 4 of the 12 grid columns on medium and wider screens.
            ' FieldName br_id is the column the form layout reads from the bill row for this item.
            ctl.ColSpanMd = 4
            ctl.FieldName = "br_id"
            __BuildControl__control16(ctl.ContentCollection)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As DateEditClientSideEvents)
            ' Sends argument 2 on every date change.
            __ctrl.DateChanged = "function(s, e) {" & vbCrLf &
                "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
                "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
                "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
                "  //          }" & vbCrLf &
                vbTab & vbCrLf &
                "}"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As BootstrapEditorValidationSettings)
            ' The date is validated only when entryGroup is validated.
            __ctrl.ValidationGroup = "entryGroup"
            __BuildControl__control26(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldate_() As BootstrapDateEdit
            ' Bill date editor, bound through its layout item to date_. Any change sends callback
            ' 2 to the panel. An empty value fails the required check only when entryGroup is
            ' validated.
            Dim ctl As New BootstrapDateEdit()
            date_ = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "date_"
            ctl.ClientInstanceName = "date_"
            ' Edit and display both use yyyy-MM-dd, independent of culture.
            ctl.EditFormatString = "yyyy-MM-dd"
            ctl.DisplayFormatString = "yyyy-MM-dd"
            __BuildControl__control24(ctl.ClientSideEvents)
            __BuildControl__control25(ctl.ValidationSettings)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ContentControl
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim dateEdit As BootstrapDateEdit = __BuildControldate_()
            parser.AddParsedSubObject(dateEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = __BuildControl__control23()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As BootstrapLayoutItem
            Dim ctl As New BootstrapLayoutItem()
            ctl.Caption = "التاريخ"
            ' date_ matches the a.date_ column of SqlDataSource1, so a loaded bill shows its
            ' stored date.
            ctl.FieldName = "date_"
            ctl.ColSpanMd = 4
            __BuildControl__control22(ctl.ContentCollection)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As BootstrapSpinButtons)
            ' Only typed entry is offered, with no spin buttons.
            __ctrl.ShowIncrementButtons = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As BootstrapEditorValidationSettings)
            ' With no ValidationGroup set, this required check runs with the ungrouped editors,
            ' not with entryGroup.
            __BuildControl__control32(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldoc_ref_no() As BootstrapSpinEdit
            ' Reference number editor. Its layout item binds it to p_ref_no, which the header
            ' query returns as a copy of a.bill_no2, so the bill's second number appears here as a
            ' spin value.
            Dim ctl As New BootstrapSpinEdit()
            doc_ref_no = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "doc_ref_no"
            ctl.ClientInstanceName = "doc_ref_no"
            __BuildControl__control30(ctl.SpinButtons)
            __BuildControl__control31(ctl.ValidationSettings)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As ContentControl
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim spinEdit As BootstrapSpinEdit = __BuildControldoc_ref_no()
            parser.AddParsedSubObject(spinEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = __BuildControl__control29()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As BootstrapLayoutItem
            Dim ctl As New BootstrapLayoutItem()
            ctl.Caption = "رقم الفاتورة"
            ctl.FieldName = "p_ref_no"
            ' Three columns wide, so branch (4), date (4) and this item (3) together use 11 of the
            ' row's 12 columns.
            ctl.ColSpanMd = 3
            __BuildControl__control28(ctl.ContentCollection)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(ByVal __ctrl As RequiredFieldValidationPattern)
            __ctrl.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As BootstrapEditorValidationSettings)
            ' SetFocusOnError is set only in this validation settings object, the one attached to
            ' the adjustment type list.
            __ctrl.SetFocusOnError = True
            __BuildControl__control37(__ctrl.RequiredField)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(ByVal __ctrl As ListEditClientSideEvents)
            ' Fires only when a type is actually selected. Clearing the selection sends nothing,
            ' so the e_date visibility stays as it was.
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "        if(s.GetSelectedIndex()!=-1) {" & vbCrLf &
                "                    ASPxCallbackPanel1.PerformCallback(-400);//update e_date visibilty" & vbCrLf &
                "        }" & vbCrLf &
                "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxRadioButtonList2() As BootstrapRadioButtonList
            Dim ctl As New BootstrapRadioButtonList()
            ASPxRadioButtonList2 = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "ASPxRadioButtonList2"
            ' GetValue on the client returns a number rather than a string.
            ctl.ValueType = GetType(Integer)
            ctl.DataSourceID = "SqlDataSource_adj_type"
            ctl.RepeatDirection = RepeatDirection.Horizontal
            ctl.TextField = "name"
            ' ValueField is the adj_type row's id. Because ValueType is Integer, the layout item's
            ' FieldName adj_id selects the radio whose id equals the bill's adj_id.
            ctl.ValueField = "id"
            ' With AutoPostBack off, choosing a type posts nothing by itself. The only server
            ' round trip is the -400 panel callback that the client handler sends.
            ctl.AutoPostBack = False
            ' A submit with no type chosen moves focus to this list.
            __BuildControl__control36(ctl.ValidationSettings)
            __BuildControl__control38(ctl.ClientSideEvents)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_adj_type() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource_adj_type = ctl
            ctl.ID = "SqlDataSource_adj_type"
            ' Every adjustment type is listed, ordered by id, so the radio order follows the ids.
            ctl.SelectCommand = "select * from adj_type order by id" & vbCrLf
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As BootstrapSpinButtons)
            __ctrl.ShowIncrementButtons = True
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlamount() As BootstrapSpinEdit
            Dim ctl As New BootstrapSpinEdit()
            amount = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "amount"
            ctl.Number = 0D
            ctl.ClientInstanceName = "amount"
            ' Visible False keeps this editor out of the output entirely, so no client "amount"
            ' object exists on the page.
            ctl.Visible = False
            __BuildControl__control39(ctl.SpinButtons)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As ContentControl
            ' Three controls share this item: the adjustment type list, the data source that fills
            ' it, and the amount spin edit, which exists only on the server side.
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim radioList As BootstrapRadioButtonList = __BuildControlASPxRadioButtonList2()
            parser.AddParsedSubObject(radioList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim dataSource As SqlDataSource = __BuildControlSqlDataSource_adj_type()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim spinEdit As BootstrapSpinEdit = __BuildControlamount()
            parser.AddParsedSubObject(spinEdit)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = __BuildControl__control35()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As BootstrapLayoutItem
            Dim ctl As New BootstrapLayoutItem()
            ctl.Caption = "نوع العملية"
            ' adj_id is the bill's adjustment type. SqlDataSource1 inner-joins a.adj_id to
            ' adj_type, so a bill that loads always has a type that appears in this list.
            ctl.FieldName = "adj_id"
            ctl.ColSpanMd = 4
            __BuildControl__control34(ctl.ContentCollection)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlremarks() As BootstrapTextBox
            ' Free-text remarks. There is no validation, so the field may be left empty. It binds
            ' to a.remarks through its item's FieldName.
            Dim ctl As New BootstrapTextBox()
            remarks = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "remarks"
            ctl.ClientInstanceName = "remarks"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As ContentControl
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
            Dim textBox As BootstrapTextBox = __BuildControlremarks()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control41(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = __BuildControl__control42()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As BootstrapLayoutItem
            Dim ctl As New BootstrapLayoutItem()
            ctl.Caption = "البيان"
            ' Eight columns wide and aligned right. Together with the 4-column adjustment type
            ' item it fills one 12-column row.
            ctl.ColSpanMd = 8
            ctl.FieldName = "remarks"
            ctl.HorizontalAlign = FormLayoutHorizontalAlign.Right
            __BuildControl__control41(ctl.ContentCollection)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltr_id() As BootstrapTextBox
            ' Holds the loaded bill's id on the client. Its item binds to p_id, which the header
            ' query returns as another copy of a.id. It is hidden in the browser but still
            ' readable by script through tr_id.
            Dim ctl As New BootstrapTextBox()
            tr_id = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "tr_id"
            ctl.ClientVisible = False
            ctl.ClientInstanceName = "tr_id"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ContentControl
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(15, vbTab)))
            Dim textBox As BootstrapTextBox = __BuildControltr_id()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(14, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = __BuildControl__control45()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As BootstrapLayoutItem
            Dim ctl As New BootstrapLayoutItem()
            ' No caption text and only 2 columns wide, so this item takes little room next to the
            ' form fields.
            ctl.Caption = ""
            ctl.FieldName = "p_id"
            ctl.ColSpanMd = 2
            __BuildControl__control44(ctl.ContentCollection)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlh_item_id() As ASPxHiddenField
            ' ASPxHiddenField is a key-value store that both script and server can read and write,
            ' named h_item_id on the client. Unlike hf, hf_opt, hf_tr_type and hf_end_date, it
            ' sits inside the callback panel.
            Dim ctl As New ASPxHiddenField()
            h_item_id = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "h_item_id"
            ctl.ClientInstanceName = "h_item_id"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_tax() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource_tax = ctl
            ctl.ID = "SqlDataSource_tax"
            ' Lists every tax ordered by id, with id repeated under the alias tax_id.
            ctl.SelectCommand = "select id,name,id tax_id from tax order by id"
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxHint1() As ASPxHint
            ' Only the ID and client name are set in this builder. No target, content or trigger
            ' is assigned here.
            Dim ctl As New ASPxHint()
            ASPxHint1 = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "ASPxHint1"
            ctl.ClientInstanceName = "ASPxHint1"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As BootstrapGridViewClientSideEvents)
            ' These strings name client functions, so renaming one in script means changing the
            ' string here as well.
            __ctrl.Init = "OnInit"
            __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
            __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
            __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
            __ctrl.FocusedCellChanging = "FocusedCellChanging"
            __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
            __ctrl.RowClick = "onRowClick"
            __ctrl.EndCallback = "EndCallback_gv"
            ' index is stored as a page-level variable before get_qty_price runs, so that call is
            ' made with the clicked row already recorded. Other custom buttons are ignored.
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
        Private Sub __BuildControl__control51(ByVal __ctrl As BootstrapGridViewBatchEditSettings)
            ' Leaving or reloading the page discards unsaved batch edits without a prompt.
            __ctrl.ShowConfirmOnLosingChanges = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As BootstrapGridViewEditingSettings)
            ' In batch mode, edits stay on the client until they are saved together, at which
            ' point the BatchUpdate handler receives them in one request.
            __ctrl.Mode = GridViewEditingMode.Batch
            ' New rows are appended at the bottom, after the existing lines, which are ordered by
            ' no_.
            __ctrl.NewItemRowPosition = GridViewNewItemRowPosition.Bottom
            __BuildControl__control51(__ctrl.BatchEditSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal __ctrl As BootstrapGridViewSettings)
            ' ShowFooter is what makes the footer templates appear. The add button, the refresh
            ' button and the total label all live in footer cells. In batch mode the status bar
            ' holds the save and cancel links.
            __ctrl.ShowFooter = True
            __ctrl.ShowStatusBar = GridViewStatusBarMode.Visible
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control53(ByVal __ctrl As BootstrapGridViewBehaviorSettings)
            ' Deleting asks for confirmation. No row is ever highlighted as focused.
            __ctrl.ConfirmDelete = True
            __ctrl.AllowFocusedRow = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control58(ByVal __ctrl As ButtonClientSideEvents)
            ' Adding a line is done entirely on the client through new_row, with no postback.
            __ctrl.Click = "function(s,e) { " & vbCrLf &
                "                                                    " & vbCrLf &
                "    new_row();" & vbCrLf &
                "                                                    " & vbCrLf &
                "                                                    }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As BootstrapButton
            Dim ctl As New BootstrapButton()
            ' Binding and path resolution inside the footer template are done against this
            ' control.
            ctl.TemplateControl = Me
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "btnAdd"
            ' Icon-only button. The empty Text leaves just the Font Awesome plus icon, and
            ' RenderOption Secondary gives it Bootstrap's secondary style.
            ctl.Text = ""
            ctl.ClientInstanceName = "btnAdd"
            ctl.AutoPostBack = False
            ctl.CssClasses.Icon = "fa fa-plus"
            ctl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Secondary
            __BuildControl__control58(ctl.ClientSideEvents)
            ' Removing the handler before adding it keeps one btnAdd_Load subscription on this
            ' button. A new button is created each time the footer template is instantiated, and
            ' each new button gets its own single subscription.
            RemoveHandler ctl.Load, AddressOf btnAdd_Load
            AddHandler ctl.Load, AddressOf btnAdd_Load
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control56(ByVal __ctrl As Control)
            ' Footer template body for the command column. The template builder calls this method
            ' with the footer cell container each time the footer is instantiated, so each call
            ' creates a new btnAdd.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(21, vbTab)))
            Dim button As BootstrapButton = __BuildControl__control57()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(20, vbTab)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlitem_help() As BootstrapGridViewCommandColumnCustomButton
            Dim ctl As New BootstrapGridViewCommandColumnCustomButton()
            item_help = ctl
            ' The grid's CustomButtonClick script matches the literal ID item_help. Renaming the
            ' ID here without changing that script stops the get_qty_price call from running.
            ctl.ID = "item_help"
            ctl.Text = " "
            ctl.IconCssClass = "fa fa-question"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As BootstrapGridViewCommandColumnCustomButtonCollection)
            Dim button As BootstrapGridViewCommandColumnCustomButton = __BuildControlitem_help()
            __ctrl.Add(button)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As BootstrapGridViewCommandColumn
            ' Leftmost column (VisibleIndex 0). Every row gets the item_help button and the footer
            ' gets btnAdd. ShowNewButtonInHeader False keeps the built-in New link out of the
            ' header, so new lines start only through btnAdd's new_row call.
            Dim ctl As New BootstrapGridViewCommandColumn()
            ctl.FooterTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control56)
            ctl.VisibleIndex = 0
            ctl.ShowNewButtonInHeader = False
            ctl.CssClasses.Cell = "myClass"
            __BuildControl__control59(ctl.CustomButtons)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
            ' Keeps the id column out of the edit form as well as the grid display.
            __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As BootstrapGridViewTextColumn
            Dim ctl As New BootstrapGridViewTextColumn()
            ctl.FieldName = "id"
            ' Read-only and hidden. The column shows the same alias id that KeyFieldName uses as
            ' the row key, and users never type into it.
            ctl.ReadOnly = True
            ctl.VisibleIndex = 1
            ctl.Visible = False
            __BuildControl__control61(ctl.SettingsEditForm)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(ByVal __ctrl As TextBoxClientSideEvents)
            __ctrl.LostFocus = "OnLostFocus"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal __ctrl As BootstrapTextBoxProperties)
            ' In batch mode a column has one editor that serves every row. The client name remark
            ' therefore refers to that single shared editor, not to a control per row. The same
            ' applies to barcode, item_id, unit_id, item_price, e_date, item_date, qty and
            ' item_total.
            __ctrl.ClientInstanceName = "remark"
            __BuildControl__control64(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As BootstrapGridViewTextColumn
            Dim ctl As New BootstrapGridViewTextColumn()
            ctl.Caption = "ملاحظات"
            ctl.FieldName = "remark"
            ' Remarks column at VisibleIndex 7, right after the total.
            ctl.VisibleIndex = 7
            __BuildControl__control63(ctl.PropertiesTextEdit)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As ButtonClientSideEvents)
            ' Refreshing is done entirely on the client through refresh_gv.
            __ctrl.Click = "function(s,e) { " & vbCrLf &
                "                                                    " & vbCrLf &
                StrDup(16, vbTab) & "refresh_gv();" & vbCrLf &
                "                                                    " & vbCrLf &
                "                                                    }"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As BootstrapButton
            Dim ctl As New BootstrapButton()
            ctl.TemplateControl = Me
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "btnRefresh"
            ctl.Text = ""
            ctl.ClientInstanceName = "btnRefresh"
            ctl.AutoPostBack = False
            ctl.CssClasses.Icon = "fa fa-refresh"
            ctl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Secondary
            __BuildControl__control68(ctl.ClientSideEvents)
            ' Same Remove-then-Add pattern as btnAdd. Each refresh button instance created by the
            ' footer template gets exactly one btnRefresh_Load subscription.
            RemoveHandler ctl.Load, AddressOf btnRefresh_Load
            AddHandler ctl.Load, AddressOf btnRefresh_Load
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control66(ByVal __ctrl As Control)
            ' Footer template body for the barcode column. It builds a new btnRefresh each time
            ' the footer cell is instantiated.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(21, vbTab)))
            Dim button As BootstrapButton = __BuildControl__control67()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(20, vbTab)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As TextBoxClientSideEvents)
            ' Leaving the barcode editor runs OnLost, a different client function from the
            ' OnLostFocus that the remark editor uses.
            __ctrl.LostFocus = "OnLost"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(ByVal __ctrl As BootstrapTextBoxProperties)
            __ctrl.ClientInstanceName = "barcode"
            __BuildControl__control70(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As BootstrapGridViewTextColumn
            Dim ctl As New BootstrapGridViewTextColumn()
            ctl.FooterTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control66)
            ctl.Caption = "الباركود"
            ' Barcode shares VisibleIndex 1 with the hidden id column, so it appears right after
            ' the command column. Its value is the item's barcode looked up by the grid query, and
            ' its footer holds btnRefresh.
            ctl.VisibleIndex = 1
            ctl.FieldName = "barcode"
            __BuildControl__control69(ctl.PropertiesTextEdit)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As DataBoundLiteralControl
            ' Two fixed fragments with one bound slot between them. The item's name is written
            ' into the h6 element.
            Dim ctl As New DataBoundLiteralControl(2, 1)
            ctl.TemplateControl = Me
            ctl.SetStaticString(0, vbCrLf & StrDup(4, vbTab) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf &
                "              <div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
                "                <h6 class=""m-0"">")
            ctl.SetStaticString(1, " </h6>" & vbCrLf &
                "            </div> " & vbCrLf &
                "        </div>" & vbCrLf &
                StrDup(17, vbTab))
            AddHandler ctl.DataBinding, AddressOf __DataBind__control74
            Return ctl
        End Function

        Public Sub __DataBind__control74(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' Eval reads from the data item of the nearest binding container, here the combo's
            ' list-item container. Each list entry therefore shows its own item row's name.
            Dim Container As ListEditItemTemplateContainer = CType(target.BindingContainer, ListEditItemTemplateContainer)
            ' A null name becomes an empty string.
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Eval("name"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(ByVal __ctrl As Control)
            ' The item combo's list template consists of this single data-bound literal. Nothing
            ' else is added to a list entry.
            Dim literal As DataBoundLiteralControl = __BuildControl__control74()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control75(ByVal __ctrl As BootstrapEditorValidationSettings)
            ' An empty item cell fails the required check, so a line cannot be saved without an
            ' item.
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal __ctrl As ComboBoxClientSideEvents)
            ' The combo allows free text, so an index of -1 means the typed text matches no listed
            ' item. In that case the raw text is sent as the callback argument to start adding a
            ' new item. Any selected entry goes to the client selection handler instead.
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "        if(s.GetSelectedIndex()!=-1) {" & vbCrLf &
                "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
                "        }" & vbCrLf &
                "else if(s.GetSelectedIndex()==-1) { " & vbCrLf &
                vbTab & "//add item" & vbCrLf &
                "//acc_name_add.SetValue(s.GetValue());" & vbCrLf &
                "//pcMain_add_item.Show();" & vbCrLf & vbCrLf &
                StrDup(3, vbTab) & "ASPxCallbackPanel1.PerformCallback(s.GetValue());//add  item" & StrDup(15, vbTab) & vbCrLf &
                StrDup(3, vbTab) & "}" & vbCrLf &
                "                     }"
            ' Acts only on Enter with a non-null value. When the first entry of the filtered list
            ' is the selection, Enter runs the same handler as choosing it. Enter on any other
            ' index does nothing here.
            __ctrl.KeyUp = "function(s, e) {" & vbCrLf &
                "        if (e.htmlEvent.keyCode != 13) return;" & vbCrLf &
                "        if (s.GetValue()==null) return;" & vbCrLf &
                "       // alert('up');" & vbCrLf &
                "         if(s.GetSelectedIndex()==0) {" & vbCrLf &
                "       // alert('first_up');" & vbCrLf &
                "          CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
                "        " & vbCrLf &
                "        }" & vbCrLf &
                "       // OnLostFocus_item2();" & vbCrLf &
                "        return;" & vbCrLf &
                "                            }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control73)
            ' DropDown rather than DropDownList is what allows text that is not in the list.
            __ctrl.DropDownStyle = DropDownStyle.DropDown
            ' SqlDataSource_items is declared at the top level of this control, outside the grid,
            ' and is found by ID when the combo binds.
            __ctrl.DataSourceID = "SqlDataSource_items"
            __ctrl.TextField = "name"
            __ctrl.ValueField = "item_id"
            __ctrl.ClientInstanceName = "item_id"
            ' Filtering starts on every keystroke, with no delay, and items are fetched by
            ' callback rather than all being rendered up front.
            __ctrl.IncrementalFilteringDelay = 0
            __ctrl.EnableCallbackMode = True
            __BuildControl__control75(__ctrl.ValidationSettings)
            __BuildControl__control76(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As BootstrapGridViewComboBoxColumn
            Dim ctl As New BootstrapGridViewComboBoxColumn()
            ' The grid query returns a.item_id, and ValueField item_id is items.id under an alias,
            ' so a stored line shows the matching item's name. Items that are inactive or belong
            ' to another company are not in the list, because the items query filters them out.
            ctl.FieldName = "item_id"
            ctl.Caption = "إسم الصنف"
            ctl.VisibleIndex = 2
            __BuildControl__control72(ctl.PropertiesComboBox)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As BootstrapGridViewTextColumn
            Dim ctl As New BootstrapGridViewTextColumn()
            ctl.FieldName = "curr_price"
            ctl.VisibleIndex = 8
            ctl.Visible = False
            ctl.Caption = "curr_price"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As BootstrapGridViewCommandColumn
            Dim ctl As New BootstrapGridViewCommandColumn()
            ' Delete column. ShowDeleteButton gives every row a delete command drawn as an image,
            ' and ConfirmDelete asks before it runs. VisibleIndex 9 places it last among the shown
            ' columns, and Name command lets code find the column with Columns("command").
            ctl.ShowDeleteButton = True
            ctl.CssClasses.Cell = "myClass"
            ctl.ButtonRenderMode = GridCommandButtonRenderMode.Image
            ctl.VisibleIndex = 9
            ctl.Name = "command"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control81(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control82(ByVal __ctrl As ComboBoxClientSideEvents)
            ' The flag is set before update_qty_price so that the call runs with unit_focus
            ' already true.
            __ctrl.LostFocus = "function(s, e) {unit_focus=true; update_qty_price(); }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control80(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.TextField = "name"
            __ctrl.ValueField = "unit_id"
            __ctrl.ClientInstanceName = "unit_id"
            __BuildControl__control81(__ctrl.ValidationSettings)
            __BuildControl__control82(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As BootstrapGridViewComboBoxColumn
            ' Unit column at VisibleIndex 3, between the item name and the quantity. Its values
            ' and text are unit names, as the grid and units queries return them.
            Dim ctl As New BootstrapGridViewComboBoxColumn()
            ctl.Caption = "الوحدة"
            ctl.VisibleIndex = 3
            ctl.FieldName = "unit_id"
            __BuildControl__control80(ctl.PropertiesComboBox)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control85(ByVal __ctrl As SpinEditClientSideEvents)
            ' Leaving the price editor calls update_total, the same function that the total
            ' column's editor calls on LostFocus.
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
                "                      update_total();" & vbCrLf &
                "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control86(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control84(ByVal __ctrl As BootstrapSpinEditProperties)
            ' The client name item_price refers to the shared price editor. The required check
            ' below blocks saving a line that has no price.
            __ctrl.ClientInstanceName = "item_price"
            __BuildControl__control85(__ctrl.ClientSideEvents)
            __BuildControl__control86(__ctrl.ValidationSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As BootstrapGridViewSpinEditColumn
            Dim ctl As New BootstrapGridViewSpinEditColumn()
            ctl.Caption = "تكلفة الوحدة"
            ctl.VisibleIndex = 5
            ' Shows the query's item_price, which is price multiplied by u_val and rounded, rather
            ' than the stored price column.
            ctl.FieldName = "item_price"
            __BuildControl__control84(ctl.PropertiesSpinEdit)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control88(ByVal __ctrl As BootstrapDateEditProperties)
            __ctrl.ClientInstanceName = "e_date"
            __ctrl.DisplayFormatString = "yyyy-MM-dd"
            ' EditFormat.Date limits editing to the date part, so no time of day is shown or
            ' entered. Both format strings keep the value as year-month-day.
            __ctrl.EditFormat = EditFormat.Date
            __ctrl.EditFormatString = "yyyy-MM-dd"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As BootstrapGridViewDateColumn
            Dim ctl As New BootstrapGridViewDateColumn()
            ctl.Caption = "تاريخ الإنتهاء"
            ctl.FieldName = "e_date"
            ctl.VisibleIndex = 4
            ctl.PropertiesDateEdit.EditFormatString = "yyyy-MM-dd"
            ' Both expiry columns start hidden, and the adjustment type handler changes their
            ' visibility.
            ctl.Visible = False
            __BuildControl__control88(ctl.PropertiesDateEdit)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control91(ByVal __ctrl As ComboBoxClientSideEvents)
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
                "                    //alert(br_name.GetValue());" & vbCrLf &
                "                         //no need ..it will be called many times" & vbCrLf &
                "                   // end_date_focus=true; update_qty_price();" & vbCrLf &
                "                     }"
            ' The quantity and price refresh runs only when an actual date entry is chosen, not
            ' when the field is cleared.
            __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
                "        if(s.GetSelectedIndex()!=-1) {" & vbCrLf &
                "                     end_date_focus=true; update_qty_price();" & vbCrLf &
                "        }" & vbCrLf &
                "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As BootstrapComboBoxProperties)
            __ctrl.DataSourceID = "SqlDataSource_end_date"
            __ctrl.TextField = "item_date"
            __ctrl.ValueField = "item_date"
            __ctrl.ClientInstanceName = "item_date"
            __BuildControl__control91(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As BootstrapGridViewComboBoxColumn
            Dim ctl As New BootstrapGridViewComboBoxColumn()
            ctl.Caption = "تاريخ الإنتهاء"
            ' Unlike e_date, which is typed into a date editor, this column offers only the expiry
            ' dates that the end-date query returns for the line's item. It starts hidden.
            ctl.Visible = False
            ctl.VisibleIndex = 4
            ctl.FieldName = "item_date"
            __BuildControl__control90(ctl.PropertiesComboBox)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control94(ByVal __ctrl As BootstrapEditorValidationSettings)
            __ctrl.RequiredField.IsRequired = True
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control93(ByVal __ctrl As BootstrapSpinEditProperties)
            ' "g" shows no fixed decimals: 2.50 displays as 2.5 and 3.00 as 3.
            __ctrl.DisplayFormatString = "g"
            __ctrl.ClientInstanceName = "qty"
            __BuildControl__control94(__ctrl.ValidationSettings)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control92() As BootstrapGridViewSpinEditColumn
            Dim ctl As New BootstrapGridViewSpinEditColumn()
            ctl.Caption = "الكمية"
            ctl.FieldName = "qty"
            ' qty shares VisibleIndex 4 with e_date and item_date. Both of those are hidden by
            ' default, so qty is normally the only column shown at that position.
            ctl.VisibleIndex = 4
            __BuildControl__control93(ctl.PropertiesSpinEdit)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control96(ByVal __ctrl As BootstrapTextBoxProperties)
            __ctrl.DisplayFormatString = "d"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As BootstrapGridViewTextColumn
            Dim ctl As New BootstrapGridViewTextColumn()
            ctl.Caption = "t_amount"
            ctl.FieldName = "t_val"
            ' t_val stays hidden but is still summed, under tag C2_Sum.
            ctl.Visible = False
            ctl.VisibleIndex = 12
            __BuildControl__control96(ctl.PropertiesTextEdit)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control98(ByVal __ctrl As BootstrapTextBoxProperties)
            __ctrl.DisplayFormatString = "d"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As BootstrapGridViewTextColumn
            Dim ctl As New BootstrapGridViewTextColumn()
            ctl.Caption = "d_amount"
            ctl.FieldName = "d_amount"
            ' Hidden like t_val. Its VisibleIndex 11 only matters if the column is made visible.
            ctl.Visible = False
            ctl.VisibleIndex = 11
            __BuildControl__control98(ctl.PropertiesTextEdit)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As ASPxLabel
            Dim ctl As New ASPxLabel()
            ctl.TemplateControl = Me
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ' Total label in the footer of the total column. The client name labelSum lets script
            ' address the label and set its text.
            ctl.ID = "labelSum"
            ctl.ClientInstanceName = "labelSum"
            ' Text is assigned only in the DataBinding handler, so the label stays empty until the
            ' footer cell is data bound.
            AddHandler ctl.DataBinding, AddressOf __DataBinding__control101
            Return ctl
        End Function

        Public Sub __DataBinding__control101(ByVal sender As Object, ByVal e As EventArgs)
            Dim dataBindingExpressionBuilderTarget As ASPxLabel = CType(sender, ASPxLabel)
            Dim Container As GridViewFooterCellTemplateContainer = CType(dataBindingExpressionBuilderTarget.BindingContainer, GridViewFooterCellTemplateContainer)
            ' The footer label shows GetTotalSummaryValue at bind time, in the current culture's
            ' number format.
            dataBindingExpressionBuilderTarget.Text = Convert.ToString(CObj(GetTotalSummaryValue()), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control100(ByVal __ctrl As Control)
            ' Footer template body for the total column. It builds a new labelSum each time the
            ' footer cell is instantiated.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(21, vbTab)))
            Dim label As ASPxLabel = __BuildControl__control101()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(20, vbTab)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control103(ByVal __ctrl As SpinEditClientSideEvents)
            ' Leaving the total editor also calls update_total, the same as leaving the price
            ' editor.
            __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
                "                      update_total();" & vbCrLf &
                "                     }"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control102(ByVal __ctrl As BootstrapSpinEditProperties)
            __ctrl.ClientInstanceName = "item_total"
            ' Same "g" display as qty, so a total of 90.00 appears as 90.
            __ctrl.DisplayFormatString = "g"
            __BuildControl__control103(__ctrl.ClientSideEvents)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As BootstrapGridViewSpinEditColumn
            Dim ctl As New BootstrapGridViewSpinEditColumn()
            ctl.FooterTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control100)
            ctl.Caption = "المجموع"
            ' Line total at VisibleIndex 6. Its field is item_total, which the grid query computes
            ' as qty times price times u_val, and its footer label shows the grand total.
            ctl.FieldName = "item_total"
            ctl.VisibleIndex = 6
            __BuildControl__control102(ctl.PropertiesSpinEdit)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal __ctrl As BootstrapGridViewColumnCollection)
            ' Columns are added in this order, but they are displayed by VisibleIndex, so moving
            ' an Add call does not move a column on screen.
            Dim commandColumn As BootstrapGridViewCommandColumn = __BuildControl__control55()
            ' Traced by VisibleIndex, the grid shows these columns left to right: command 0,
            ' barcode 1, item 2, unit 3, qty 4, price 5, total 6, remark 7, delete 9. Id (1),
            ' e_date and item_date (4), curr_price (8), d_amount (11) and t_val (12) are hidden,
            ' so nine columns appear.
            __ctrl.Add(commandColumn)
            Dim idColumn As BootstrapGridViewTextColumn = __BuildControl__control60()
            __ctrl.Add(idColumn)
            Dim remarkColumn As BootstrapGridViewTextColumn = __BuildControl__control62()
            __ctrl.Add(remarkColumn)
            Dim barcodeColumn As BootstrapGridViewTextColumn = __BuildControl__control65()
            __ctrl.Add(barcodeColumn)
            Dim itemColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control71()
            __ctrl.Add(itemColumn)
            Dim currPriceColumn As BootstrapGridViewTextColumn = __BuildControl__control77()
            __ctrl.Add(currPriceColumn)
            Dim deleteColumn As BootstrapGridViewCommandColumn = __BuildControl__control78()
            __ctrl.Add(deleteColumn)
            Dim unitColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control79()
            __ctrl.Add(unitColumn)
            Dim priceColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control83()
            __ctrl.Add(priceColumn)
            Dim expiryColumn As BootstrapGridViewDateColumn = __BuildControl__control87()
            __ctrl.Add(expiryColumn)
            Dim itemDateColumn As BootstrapGridViewComboBoxColumn = __BuildControl__control89()
            __ctrl.Add(itemDateColumn)
            Dim qtyColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control92()
            __ctrl.Add(qtyColumn)
            Dim taxColumn As BootstrapGridViewTextColumn = __BuildControl__control95()
            __ctrl.Add(taxColumn)
            Dim discountColumn As BootstrapGridViewTextColumn = __BuildControl__control97()
            __ctrl.Add(discountColumn)
            Dim totalColumn As BootstrapGridViewSpinEditColumn = __BuildControl__control99()
            __ctrl.Add(totalColumn)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As ASPxSummaryItem
            Dim ctl As New ASPxSummaryItem()
            ' The tags identify these sums independently of their position in the collection.
            ctl.FieldName = "item_total"
            ctl.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ctl.Tag = "C1_Sum"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As ASPxSummaryItem
            Dim ctl As New ASPxSummaryItem()
            ctl.FieldName = "t_val"
            ctl.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ctl.Tag = "C2_Sum"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As ASPxSummaryItem
            Dim ctl As New ASPxSummaryItem()
            ctl.FieldName = "d_val"
            ctl.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ctl.Tag = "C3_Sum"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control104(ByVal __ctrl As ASPxSummaryItemCollection)
            ' Sums are added in tag order, C1_Sum, C2_Sum, C3_Sum, covering item_total, t_val and
            ' d_val.
            Dim totalSum As ASPxSummaryItem = __BuildControl__control105()
            __ctrl.Add(totalSum)
            Dim taxSum As ASPxSummaryItem = __BuildControl__control106()
            __ctrl.Add(taxSum)
            Dim discountSum As ASPxSummaryItem = __BuildControl__control107()
            __ctrl.Add(discountSum)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As BootstrapGridView
            Dim ctl As New BootstrapGridView()
            ASPxGridView1 = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "ASPxGridView1"
            ' Only the fifteen columns added by the column builder appear. With this setting on,
            ' the grid would also add a column for every other field the grid query returns.
            ctl.AutoGenerateColumns = False
            ctl.ClientInstanceName = "ASPxGridView1"
            ' Sorting, paging and batch saves go through grid callbacks instead of full postbacks.
            ' The client EndCallback_gv handler runs after each one.
            ctl.EnableCallBacks = True
            ctl.SettingsText.Title = "أصناف الفاتورة"
            ctl.Settings.ShowTitlePanel = True
            ctl.CssClasses.PanelBodyTop = "p-0 m-0"
            ' SqlDataSource_gv is declared at the top level of the control and is found by ID when
            ' the grid binds.
            ctl.DataSourceID = "SqlDataSource_gv"
            ' "id" here is items_temp.no_ under an alias, not a database primary key. It is unique
            ' only within one user's session rows.
            ctl.KeyFieldName = "id"
            __BuildControl__control49(ctl.ClientSideEvents)
            __BuildControl__control50(ctl.SettingsEditing)
            __BuildControl__control52(ctl.Settings)
            __BuildControl__control53(ctl.SettingsBehavior)
            __BuildControl__control54(ctl.Columns)
            __BuildControl__control104(ctl.TotalSummary)
            ' Removing the handler before adding it leaves exactly one subscription even if this
            ' builder runs again.
            RemoveHandler ctl.RowDeleted, AddressOf ASPxGridView1_RowDeleted
            AddHandler ctl.RowDeleted, AddressOf ASPxGridView1_RowDeleted
            ' CustomColumnDisplayText lets a handler change the text shown in a cell without
            ' changing the underlying value.
            RemoveHandler ctl.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
            AddHandler ctl.CustomColumnDisplayText, AddressOf ASPxGridView1_CustomColumnDisplayText
            RemoveHandler ctl.BatchUpdate, AddressOf ASPxGridView1_BatchUpdate
            AddHandler ctl.BatchUpdate, AddressOf ASPxGridView1_BatchUpdate
            RemoveHandler ctl.InitNewRow, AddressOf ASPxGridView1_InitNewRow
            AddHandler ctl.InitNewRow, AddressOf ASPxGridView1_InitNewRow
            RemoveHandler ctl.RowValidating, AddressOf ASPxGridView1_RowValidating
            AddHandler ctl.RowValidating, AddressOf ASPxGridView1_RowValidating
            ' CustomButtonInitialize is raised for item_help in every row, so a handler can change
            ' each row's button, for example its visibility.
            RemoveHandler ctl.CustomButtonInitialize, AddressOf ASPxGridView1_CustomButtonInitialize
            AddHandler ctl.CustomButtonInitialize, AddressOf ASPxGridView1_CustomButtonInitialize
            ' RowDeleting is raised before a row is removed and can cancel it. RowDeleted,
            ' subscribed above, runs after the row is gone.
            RemoveHandler ctl.RowDeleting, AddressOf ASPxGridView1_RowDeleting
            AddHandler ctl.RowDeleting, AddressOf ASPxGridView1_RowDeleting
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "comp_id"
            ctl.DefaultValue = "0"
            ctl.SessionField = "comp_id"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control108(ByVal __ctrl As ParameterCollection)
            Dim param As SessionParameter = __BuildControl__control109()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_accounts() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource_accounts = ctl
            ctl.ID = "SqlDataSource_accounts"
            ' Accounts are limited to the session's company. id is repeated as cus_name to match
            ' the layout field name.
            ctl.SelectCommand = "select id,name,id cus_name,acc_no" & vbCrLf &
                "from customers " & vbCrLf &
                "where comp_id=@comp_id" & vbCrLf
            ' comp_id comes from the session, defaulting to 0, so only the session company's
            ' customers are listed.
            __BuildControl__control108(ctl.SelectParameters)
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As ContentControl
            ' Content of the full-width item, in render order: hidden field h_item_id, the tax
            ' source, the hint, the empty qty div, the grid, and the accounts source.
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
            Dim hiddenField As ASPxHiddenField = __BuildControlh_item_id()
            parser.AddParsedSubObject(hiddenField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
            Dim taxSource As SqlDataSource = __BuildControlSqlDataSource_tax()
            parser.AddParsedSubObject(taxSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(17, vbTab)))
            Dim hint As ASPxHint = __BuildControlASPxHint1()
            parser.AddParsedSubObject(hint)
            ' The empty qty div is rendered just above the grid.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(16, vbTab) & vbCrLf &
                StrDup(17, vbTab) & "<div class=""qty"">" & vbCrLf &
                StrDup(15, vbTab) & "</div>" & vbCrLf &
                StrDup(17, vbTab)))
            ' The grid comes after the qty div and before the accounts source, so it renders
            ' directly below that div.
            Dim grid As BootstrapGridView = __BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(17, vbTab)))
            Dim accountsSource As SqlDataSource = __BuildControlSqlDataSource_accounts()
            parser.AddParsedSubObject(accountsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(16, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = __BuildControl__control48()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As BootstrapLayoutItem
            Dim ctl As New BootstrapLayoutItem()
            ctl.ColSpanMd = 12
            ctl.Caption = ""
            ' This item spans the full row with no caption, giving the grid the whole width.
            ctl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            __BuildControl__control47(ctl.ContentCollection)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As BootstrapLayoutItemCollection)
            ' Traced through Bootstrap's 12-column grid: branch 4 + date 4 + reference 3 = 11.
            ' Adding type 4 would make 15, so type starts a second row, and type 4 + remarks 8 =
            ' 12 fill it. The 2-column bill id item starts a third row, and the 12-column grid
            ' item cannot fit beside it, so the grid gets a row to itself.
            Dim branchItem As BootstrapLayoutItem = __BuildControl__control15()
            __ctrl.Add(branchItem)
            Dim dateItem As BootstrapLayoutItem = __BuildControl__control21()
            __ctrl.Add(dateItem)
            Dim refNoItem As BootstrapLayoutItem = __BuildControl__control27()
            __ctrl.Add(refNoItem)
            Dim adjTypeItem As BootstrapLayoutItem = __BuildControl__control33()
            __ctrl.Add(adjTypeItem)
            Dim remarksItem As BootstrapLayoutItem = __BuildControl__control40()
            __ctrl.Add(remarksItem)
            Dim trIdItem As BootstrapLayoutItem = __BuildControl__control43()
            __ctrl.Add(trIdItem)
            Dim gridItem As BootstrapLayoutItem = __BuildControl__control46()
            __ctrl.Add(gridItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As BootstrapLayoutGroup
            ' Inner group spanning the full width with the default decoration. It holds all seven
            ' items, from branch down to the grid.
            Dim ctl As New BootstrapLayoutGroup()
            ctl.Caption = "تفاصيل القيد"
            ctl.ColSpanMd = 12
            ctl.Decoration = BootstrapLayoutGroupDecoration.Default
            __BuildControl__control14(ctl.Items)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim group As BootstrapLayoutGroup = __BuildControl__control13()
            __ctrl.Add(group)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As BootstrapLayoutGroup
            Dim ctl As New BootstrapLayoutGroup()
            ctl.Caption = "تسوية مخزنية"
            ctl.ColSpanMd = 12
            ' The group name form_title lets code look this group up with FindItemOrGroupByName
            ' and change it at run time, for example its caption.
            ctl.Name = "form_title"
            ctl.CssClasses.Group = "p-0 m-0"
            ctl.CssClasses.GroupContainer = "p-0 m-0"
            ctl.CssClasses.GroupHeader = "p-0 m-0"
            ctl.CssClasses.GroupContent = "p-0 m-0"
            ctl.HorizontalAlign = FormLayoutHorizontalAlign.Right
            ctl.Decoration = BootstrapLayoutGroupDecoration.Default
            __BuildControl__control12(ctl.Items)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As BootstrapLayoutItemCollection)
            Dim idItem As BootstrapLayoutItem = __BuildControl__control8()
            __ctrl.Add(idItem)
            Dim titleGroup As BootstrapLayoutGroup = __BuildControl__control11()
            __ctrl.Add(titleGroup)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control110(ByVal __ctrl As BootstrapLayoutItemCaptionSettings)
            ' Left is the layout-wide default for item captions. An item or group can still set
            ' its own alignment, as the title group and the remarks item do.
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control111(ByVal __ctrl As BootstrapLayoutGroupItemSettings)
            __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxFormLayout1() As BootstrapFormLayout
            Dim ctl As New BootstrapFormLayout()
            ASPxFormLayout1 = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "ASPxFormLayout1"
            ctl.ShowItemCaptionColon = False
            ctl.ClientInstanceName = "ASPxFormLayout1"
            ' Layout items pull their values from SqlDataSource1's single row by FieldName, so a
            ' FieldName must match a column name or an alias in that query.
            ctl.DataSourceID = "SqlDataSource1"
            ctl.LayoutType = FormLayoutType.Vertical
            __BuildControl__control6(ctl.CssClasses)
            ' The hidden id item is added before the title group.
            __BuildControl__control7(ctl.Items)
            __BuildControl__control110(ctl.SettingsItemCaptions)
            __BuildControl__control111(ctl.SettingsItems)
            ' DataBinding is raised as binding starts, before the layout reads SqlDataSource1. At
            ' that point the header query's plain parameters tr_id and tr_type can still be given
            ' values.
            RemoveHandler ctl.DataBinding, AddressOf ASPxFormLayout1_DataBinding
            AddHandler ctl.DataBinding, AddressOf ASPxFormLayout1_DataBinding
            ' LayoutItemDataBound is raised once for each bound item after it receives its value,
            ' so a handler can adjust individual items.
            RemoveHandler ctl.LayoutItemDataBound, AddressOf ASPxFormLayout1_LayoutItemDataBound
            AddHandler ctl.LayoutItemDataBound, AddressOf ASPxFormLayout1_LayoutItemDataBound
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_cash_account() As usercontrols_add_cash_account_ascx
            Dim ctl As New usercontrols_add_cash_account_ascx()
            add_cash_account = ctl
            ' Like header_bill, this child control builds its own tree against the page through
            ' InitializeAsUserControl.
            ctl.InitializeAsUserControl(Me.Page)
            ctl.ID = "add_cash_account"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_account() As usercontrols_add_account_ascx
            Dim ctl As New usercontrols_add_account_ascx()
            add_account = ctl
            ctl.InitializeAsUserControl(Me.Page)
            ctl.ID = "add_account"
            RemoveHandler ctl.AccountAdded, AddressOf UserControlChild1_AccountAdded
            ' New accounts from the child control are reported through
            ' UserControlChild1_AccountAdded.
            AddHandler ctl.AccountAdded, AddressOf UserControlChild1_AccountAdded
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControladd_item() As usercontrols_add_item_ascx
            ' Built the same way as the other child controls. The EndCallback script's
            ' add_item_screen call is the client-side entry point tied to cp_add_item.
            Dim ctl As New usercontrols_add_item_ascx()
            add_item = ctl
            ctl.InitializeAsUserControl(Me.Page)
            ctl.ID = "add_item"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ContentControl
            ' Panel content, in render order: the hidden h_comp_id editor, the fixed-top header
            ' card, the form layout, and the three child controls add_cash_account, add_account
            ' and add_item.
            Dim ctl As New ContentControl()
            ctl.ApplyStyleSheetSkin(Me.Page)
            Dim parser As IParserAccessor = ctl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim compIdBox As BootstrapTextBox = __BuildControlh_comp_id()
            parser.AddParsedSubObject(compIdBox)
            ' The header control sits in a fixed-top card, outside the form layout.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(6, vbTab) & "<div class=""row fixed-top m-0 p-0 card"">" & vbCrLf &
                StrDup(7, vbTab) & "<div class=""col-12"">" & vbCrLf &
                StrDup(7, vbTab)))
            Dim headerBill As usercontrols_header_bill_ascx = __BuildControlheader_bill()
            parser.AddParsedSubObject(headerBill)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(9, vbTab) & "</div>" & vbCrLf & vbCrLf &
                StrDup(7, vbTab) & "</div>" & vbCrLf &
                StrDup(7, vbTab) & vbCrLf &
                StrDup(6, vbTab)))
            Dim formLayout As BootstrapFormLayout = __BuildControlASPxFormLayout1()
            parser.AddParsedSubObject(formLayout)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim addCashAccount As usercontrols_add_cash_account_ascx = __BuildControladd_cash_account()
            parser.AddParsedSubObject(addCashAccount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim addAccount As usercontrols_add_account_ascx = __BuildControladd_account()
            parser.AddParsedSubObject(addAccount)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
            Dim addItem As usercontrols_add_item_ascx = __BuildControladd_item()
            parser.AddParsedSubObject(addItem)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(5, vbTab)))
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As ContentControlCollection)
            Dim content As ContentControl = __BuildControl__control5()
            __ctrl.Add(content)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
            ' Its client object ASPxCallbackPanel1 receives every PerformCallback in this file.
            ' The branch combo sends 7, the date editor sends 2, the adjustment type list sends
            ' -400, and the item combo sends the raw typed text. ASPxCallbackPanel1_Callback
            ' receives each argument as a string parameter.
            Dim ctl As New BootstrapCallbackPanel()
            ASPxCallbackPanel1 = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "ASPxCallbackPanel1"
            ctl.ClientInstanceName = "ASPxCallbackPanel1"
            ' The EndCallback script reads cp_redirect, cp_redirect_url, cp_error, cp_bill_succ,
            ' cp_add_item and cp_comp_id. DevExpress only sends JSProperties keys that begin with
            ' cp to the client, so server code must set these exact names.
            __BuildControl__control3(ctl.ClientSideEvents)
            __BuildControl__control4(ctl.ContentCollection)
            RemoveHandler ctl.Callback, AddressOf ASPxCallbackPanel1_Callback
            AddHandler ctl.Callback, AddressOf ASPxCallbackPanel1_Callback
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf() As ASPxHiddenField
            ' The first of four top-level hidden fields: hf, hf_opt, hf_tr_type and hf_end_date.
            ' Each one's client name equals its ID, so script and server code use the same name,
            ' and each field's values travel with every postback and callback.
            Dim ctl As New ASPxHiddenField()
            hf = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "hf"
            ctl.ClientInstanceName = "hf"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_opt() As ASPxHiddenField
            Dim ctl As New ASPxHiddenField()
            hf_opt = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "hf_opt"
            ctl.ClientInstanceName = "hf_opt"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_tr_type() As ASPxHiddenField
            Dim ctl As New ASPxHiddenField()
            hf_tr_type = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "hf_tr_type"
            ctl.ClientInstanceName = "hf_tr_type"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhf_end_date() As ASPxHiddenField
            Dim ctl As New ASPxHiddenField()
            hf_end_date = ctl
            ctl.ApplyStyleSheetSkin(Me.Page)
            ctl.ApplyStyleSheetThemeInternal()
            ctl.ID = "hf_end_date"
            ctl.ClientInstanceName = "hf_end_date"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "user_id"
            ctl.SessionField = "user_id"
            ' Without user_id in the session, the query filters on user 0.
            ctl.DefaultValue = "0"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "session_id"
            ctl.SessionField = "session_id"
            ' No Type is set, so session_id is passed as a string. It is -1 when the session has
            ' no value, and the query then filters on that.
            ctl.DefaultValue = "-1"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "round_"
            ctl.SessionField = "round_"
            ' Rounding places for every figure in the grid query, 5 when the session has none.
            ctl.DefaultValue = "5"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        ''' <summary>
        ''' Three parameters for the grid query. With an empty session, the query reads rows for
        ''' user 0 and session '-1', rounded to 5 places.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control112(ByVal __ctrl As ParameterCollection)
            Dim userIdParam As SessionParameter = __BuildControl__control113()
            __ctrl.Add(userIdParam)
            Dim sessionIdParam As SessionParameter = __BuildControl__control114()
            __ctrl.Add(sessionIdParam)
            Dim roundParam As SessionParameter = __BuildControl__control115()
            __ctrl.Add(roundParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_gv() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource_gv = ctl
            ctl.ID = "SqlDataSource_gv"
            ' Each grid row is one line of the scratch table items_temp for the current user_id
            ' and session_id. Its no_ is returned as id, which the grid uses as its key. Line
            ' values are computed here rather than on the client. For example, qty 3, price 2.5
            ' and u_val 12 give item_price 30 and item_total 90, each rounded to @round_ places.
            ' unit_id and barcode come back as the unit's name and the item's barcode, not as ids,
            ' so the unit combo's values must be unit names. A line whose curr_id has no row in
            ' currency is dropped by the inner join.
            ctl.SelectCommand = "select a.no_ id,a.item_id" & vbCrLf &
                StrDup(4, vbTab) & ",round(a.qty,@round_) qty" & vbCrLf &
                StrDup(4, vbTab) & ",round(a.price,@round_) price," & vbCrLf &
                "round(a.price*a.u_val,@round_) item_price," & vbCrLf &
                "round(a.qty*a.price*a.u_val,@round_) item_total," & vbCrLf &
                "(select name from units where id=a.unit_id) unit_id," & vbCrLf &
                "(select barcode from items where id=a.item_id) barcode," & vbCrLf &
                "        a.u_val,a.tax_id," & vbCrLf &
                StrDup(4, vbTab) & "round((select tax_type_id from tax where id=a.tax_id)*a.t_val,@round_) t_val" & vbCrLf &
                StrDup(4, vbTab) & ",a.remark," & vbCrLf &
                "        a.discount_id,round(a.d_val,@round_) d_val," & vbCrLf &
                "c.id curr_name,c.name curr,a.e_date,COALESCE(a.e_date::text,'') item_date" & vbCrLf &
                "from items_temp a,currency c" & vbCrLf &
                "where  a.curr_id=c.id" & vbCrLf &
                "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
                " order by a.no_ "
            __BuildControl__control112(ctl.SelectParameters)
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.DefaultValue = "0"
            ctl.Name = "comp_id"
            ctl.SessionField = "comp_id"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control116(ByVal __ctrl As ParameterCollection)
            Dim param As SessionParameter = __BuildControl__control117()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_items() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource_items = ctl
            ctl.ID = "SqlDataSource_items"
            ' Only active items of the session's company are listed, ordered by name. id is
            ' repeated as item_id so that ValueField matches the grid column's field name.
            ctl.SelectCommand = "select id,name,id item_id,barcode from items where comp_id=@comp_id and is_active=1 order by name"
            ' comp_id from the session, defaulting to 0, limits the combo's item list to the
            ' session company.
            __BuildControl__control116(ctl.SelectParameters)
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As Parameter
            Dim ctl As New Parameter()
            ctl.DefaultValue = "0"
            ctl.Name = "item_id"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control118(ByVal __ctrl As ParameterCollection)
            Dim param As Parameter = __BuildControl__control119()
            __ctrl.Add(param)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_units() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource_units = ctl
            ctl.ID = "SqlDataSource_units"
            ' ValueField unit_id is the unit name under an alias, matching the grid query, which
            ' also returns the name as unit_id. item_id is a plain Parameter, not a session one,
            ' so it must be assigned before each select. Left unset, the query runs for item 0.
            ctl.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf &
                "        where a.unit_id=b.id and  a.item_id=@item_id"
            __BuildControl__control118(ctl.SelectParameters)
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "comp_id"
            ctl.SessionField = "comp_id"
            ctl.DefaultValue = "0"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control122() As Parameter
            Dim ctl As New Parameter()
            ' tr_id is not read from the session. It must be set before the select, or the header
            ' query looks for bill -1.
            ctl.Name = "tr_id"
            ctl.DefaultValue = "-1"
            ctl.Type = TypeCode.Int64
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control123() As Parameter
            Dim ctl As New Parameter()
            ctl.Name = "tr_type"
            ' Unless overridden, only bills with tr_type 1 are loaded.
            ctl.DefaultValue = "1"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control120(ByVal __ctrl As ParameterCollection)
            Dim compIdParam As SessionParameter = __BuildControl__control121()
            __ctrl.Add(compIdParam)
            Dim trIdParam As Parameter = __BuildControl__control122()
            __ctrl.Add(trIdParam)
            Dim trTypeParam As Parameter = __BuildControl__control123()
            __ctrl.Add(trTypeParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource1 = ctl
            ctl.ID = "SqlDataSource1"
            ' All four tables are inner-joined, so a bill whose adj_id, curr_id or comp_id has no
            ' matching row yields no header row and the form layout binds nothing. Aliases such as
            ' p_ref_no, p_id, b_id and cus_name exist so layout items can bind by those
            ' FieldNames. fund_name is null when no customer of the same company has that id.
            ctl.SelectCommand = "select a.id id, b.id b_id,a.date_,a.due_date,a.amount,a.d_amount,a.tax_amount,a.remarks,a.cash_id," & vbCrLf &
                "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
                "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf &
                "        a.br_id,a.cus_id,a.cus_id cus_name,a.discount_id,a.adj_id" & vbCrLf &
                "from bills a,adj_type b,currency c,companies d " & vbCrLf &
                "where a.adj_id=b.id  and a.comp_id=d.id" & vbCrLf &
                "and a.curr_id=c.id" & vbCrLf &
                "and d.id=@comp_id and a.id=@tr_id and a.tr_type=@tr_type"
            ' comp_id comes from the session, while tr_id and tr_type are plain parameters that
            ' stay at -1 and 1 unless code assigns them. With nothing set, the query looks for
            ' bill -1 of type 1.
            __BuildControl__control120(ctl.SelectParameters)
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control125() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "bill_tr_id"
            ctl.SessionField = "bill_tr_id"
            ' Without bill_tr_id in the session, the function receives -1.
            ctl.DefaultValue = "-1"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control126() As Parameter
            Dim ctl As New Parameter()
            ctl.DefaultValue = "0"
            ' Plain parameter, so the function receives 0 as item_no unless code assigns another
            ' value before the select.
            ctl.Name = "item_no"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "br_id"
            ' br_id is read from the br_id session key, not from the branch combo, and defaults to
            ' 0.
            ctl.SessionField = "br_id"
            ctl.DefaultValue = "0"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As Parameter
            Dim ctl As New Parameter()
            ' Same default as the header query's tr_type, but a separate Parameter object, so
            ' setting one does not change the other.
            ctl.Name = "tr_type"
            ctl.DefaultValue = "1"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control129() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "user_id"
            ctl.SessionField = "user_id"
            ctl.DefaultValue = "0"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As SessionParameter
            Dim ctl As New SessionParameter()
            ctl.Name = "session_id"
            ctl.SessionField = "session_id"
            ' Like the grid query's session_id, this parameter has no Type and is passed as text,
            ' with -1 as the default.
            ctl.DefaultValue = "-1"
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control131() As Parameter
            Dim ctl As New Parameter()
            ' Compared with the function's item_name column, so it must hold the item's id for the
            ' filter to match.
            ctl.DefaultValue = "0"
            ctl.Name = "item_id"
            ctl.Type = TypeCode.Int32
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control124(ByVal __ctrl As ParameterCollection)
            ' Traced with an empty session and nothing assigned, the function runs as (-1, 0, 0,
            ' 1, false, false, 0, '-1'), and its rows are then filtered on item_name = 0.
            Dim billTrIdParam As SessionParameter = __BuildControl__control125()
            __ctrl.Add(billTrIdParam)
            Dim itemNoParam As Parameter = __BuildControl__control126()
            __ctrl.Add(itemNoParam)
            Dim brIdParam As SessionParameter = __BuildControl__control127()
            __ctrl.Add(brIdParam)
            Dim trTypeParam As Parameter = __BuildControl__control128()
            __ctrl.Add(trTypeParam)
            Dim userIdParam As SessionParameter = __BuildControl__control129()
            __ctrl.Add(userIdParam)
            Dim sessionIdParam As SessionParameter = __BuildControl__control130()
            __ctrl.Add(sessionIdParam)
            Dim itemIdParam As Parameter = __BuildControl__control131()
            __ctrl.Add(itemIdParam)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource_end_date() As SqlDataSource
            Dim ctl As New SqlDataSource()
            SqlDataSource_end_date = ctl
            ctl.ID = "SqlDataSource_end_date"
            ' Expiry dates are turned into text, with null becoming '', so that TextField,
            ' ValueField and the grid query's item_date column all hold the same string. A stored
            ' value then matches a list entry, including when there is no date. The function's
            ' arguments are positional and follow the order written here. The outer filter
            ' compares the function's item_name column with @item_id.
            ctl.SelectCommand = "select br_id,item_name,item_qty,COALESCE(item_date::text,'') item_date " & vbCrLf &
                "          from get_item_qty_e_date(@bill_tr_id,@item_no,@br_id,@tr_type,false,false,@user_id,@session_id) where item_name=@item_id "
            __BuildControl__control124(ctl.SelectParameters)
            ctl.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
            Return ctl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_adj_edit_ascx)
            ' The script bundle comes first in the markup, so the functions called by name in
            ' client-side event strings are declared before any control that refers to them.
            Dim scriptsHolder As PlaceHolder = __BuildControl__control2()
            ' The user control itself is the parser target here, so each child below becomes one
            ' of its direct Controls, in the order added.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(scriptsHolder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
            Dim scriptManager As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            ' Opens three nested divs: the full-height container, the row with id container, and a
            ' right-to-left column. They stay open around the panel, hidden fields and data
            ' sources, and the last literal of this method closes them.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf &
                vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf &
                vbTab & vbTab & "id=""container"">" & vbCrLf & vbCrLf &
                vbTab & vbTab & "<div class=""col w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf &
                StrDup(3, vbTab)))
            ' Everything inside the callback panel is re-rendered on each panel callback. The
            ' hidden fields and data sources below sit outside it, so their client values survive
            ' those callbacks.
            Dim callbackPanel As BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
            parser.AddParsedSubObject(callbackPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(3, vbTab)))
            ' Top-level hidden field, outside the panel, so its client object keeps its values
            ' across panel callbacks.
            Dim hfField As ASPxHiddenField = __BuildControlhf()
            parser.AddParsedSubObject(hfField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(3, vbTab)))
            Dim hfOptField As ASPxHiddenField = __BuildControlhf_opt()
            parser.AddParsedSubObject(hfOptField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim hfTrTypeField As ASPxHiddenField = __BuildControlhf_tr_type()
            parser.AddParsedSubObject(hfTrTypeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(3, vbTab)))
            Dim hfEndDateField As ASPxHiddenField = __BuildControlhf_end_date()
            parser.AddParsedSubObject(hfEndDateField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(3, vbTab)))
            ' DataSourceID lookups walk up the naming containers, so sources declared at this
            ' level are found by the grid and editors nested inside the panel.
            Dim gvSource As SqlDataSource = __BuildControlSqlDataSource_gv()
            parser.AddParsedSubObject(gvSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim itemsSource As SqlDataSource = __BuildControlSqlDataSource_items()
            parser.AddParsedSubObject(itemsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim unitsSource As SqlDataSource = __BuildControlSqlDataSource_units()
            parser.AddParsedSubObject(unitsSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim billSource As SqlDataSource = __BuildControlSqlDataSource1()
            parser.AddParsedSubObject(billSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(3, vbTab)))
            Dim endDateSource As SqlDataSource = __BuildControlSqlDataSource_end_date()
            parser.AddParsedSubObject(endDateSource)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(3, vbTab) & vbCrLf & vbCrLf &
                vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & "</div>" & vbCrLf &
                "</div>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' FrameworkInitialize runs when the control is set up as a user control, before its
            ' Init event. Calling the base first and then building the tree means every child
            ' control and field exists by the time Init and Load handlers run.
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
