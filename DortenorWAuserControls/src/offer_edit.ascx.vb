Imports DortenorWA.userControls
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
''' <summary>
''' Builds the whole offer editor control tree in code. Each __BuildControl method creates one
''' control or settings object, sets its properties, and then either returns it or fills the
''' collection it is given. __BuildControlTree joins the top level together. This class holds no
''' server logic of its own. Events are wired to handlers inherited from userControls_offer_edit,
''' and client behaviour lives in script strings and in global client functions referred to by name.
''' </summary>
Public Class usercontrols_offer_edit_ascx
    Inherits userControls_offer_edit

    ''' <summary>
    ''' Shared across all instances, so it flips only once per application domain.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' The constructor only records the virtual path and sets the shared flag. No child control
    ''' exists yet; the tree is built later, when the runtime calls FrameworkInitialize.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New()
        ' Relative URLs inside the control resolve against this path, not the hosting page.
        MyBase.AppRelativeVirtualPath = "~/userControls/offer_edit.ascx"
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the profile from Context each time it is accessed, so the value is meaningful only
    ''' while a request is in progress.
    ''' </summary>
    Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
        Get
            ' The cast assumes the default profile type. Another profile type would fail here.
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Typed access to the running HttpApplication, read from the current request context on each
    ''' call rather than cached.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance As global_asax
        Get
            ' The cast fails if the application instance is not global_asax.
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As PlaceHolder
        Dim ctrl As New PlaceHolder()
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs at render time, not while the tree is built, so the bundle's script tags are produced
    ''' fresh for each render. With bundling optimization on, Scripts.Render emits one tag for the
    ''' whole bundle. With it off, it emits one tag per file in the bundle.
    ''' </summary>
    Private Sub __Render__control2(__w As HtmlTextWriter, parameterContainer As Control)
        ' HtmlEncode passes IHtmlString through unchanged. The script tags from the bundle are
        ' therefore written as markup, not escaped text.
        __w.Write(System.Web.HttpUtility.HtmlEncode(CObj(System.Web.Optimization.Scripts.Render(New String() {"~/bundles/js_bill_edit"}))))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        Me.ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ' Exposes the page's static web methods to client script through the PageMethods proxy.
        ' The bundled scripts may rely on this.
        ctrl.EnablePageMethods = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(__ctrl As BootstrapCallbackPanelClientSideEvents)
        ' EndCallback_panel runs after each panel callback, for both the total refresh and the
        ' add-item argument.
        __ctrl.EndCallback = "EndCallback_panel"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlh_comp_id() As BootstrapTextBox
        Dim ctrl As New BootstrapTextBox()
        Me.h_comp_id = ctrl
        ' Skin first, then theme, then the explicit assignments that follow. Because the
        ' assignments come last, they take precedence over anything those two calls set. The other
        ' editor builders in this control use the same pair in the same order before their own
        ' property assignments.
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "h_comp_id"
        ' ClientVisible = False still renders the editor, so script can read or set h_comp_id
        ' while users cannot see it.
        ctrl.ClientVisible = False
        ctrl.ClientInstanceName = "h_comp_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlheader_bill() As usercontrols_header_bill_ascx
        Dim ctrl As New usercontrols_header_bill_ascx()
        Me.header_bill = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "header_bill"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(__ctrl As BootstrapFormLayoutCssClasses)
        __ctrl.Control = "d-flex p-0 m-0"
        __ctrl.ItemControl = "p-0 m-0"
        __ctrl.Item = "p-0 m-0"
        __ctrl.ItemCaption = "p-0 m-0"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxFormLayout1_E1() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        Me.ASPxFormLayout1_E1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1_E1"
        ' Starts at 0 so the hidden id item is never empty.
        ctrl.Number = 0D
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(11, vbTab)))
        Dim spinEdit As BootstrapSpinEdit = Me.__BuildControlASPxFormLayout1_E1()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(10, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control10()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ' Server-side Visible = False means this item and its spin editor are not rendered at all.
        ' This differs from ClientVisible, which still renders the editor.
        ctrl.FieldName = "id"
        ctrl.Visible = False
        Me.__BuildControl__control9(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control16(__ctrl As BootstrapSpinButtons)
        ' The increment buttons are off, so the number is typed, not stepped.
        __ctrl.ShowIncrementButtons = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(__ctrl As BootstrapEditorValidationSettings)
        Me.__BuildControl__control18(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldoc_ref_no() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        Me.doc_ref_no = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "doc_ref_no"
        ctrl.ClientInstanceName = "doc_ref_no"
        ' A percentage width lets the editor fill whatever width its layout column receives at
        ' each breakpoint.
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        Me.__BuildControl__control16(ctrl.SpinButtons)
        ' Required with no ValidationGroup. It is checked with the default group, not with the
        ' entryGroup editors.
        Me.__BuildControl__control17(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
        Dim spinEdit As BootstrapSpinEdit = Me.__BuildControldoc_ref_no()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control15()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "رقم الفاتورة"
        ctrl.FieldName = "p_ref_no"
        ctrl.ColSpanMd = 3
        Me.__BuildControl__control14(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control22(__ctrl As DateEditClientSideEvents)
        ' Any date change asks the panel to recompute totals with argument 2. The group validation
        ' lines are comments, so the callback fires even while entryGroup is invalid.
        __ctrl.DateChanged = "function(s, e) {" & vbCrLf &
            "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
            "  //          }" & vbCrLf &
            vbTab & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control23(__ctrl As BootstrapEditorValidationSettings)
        ' Date, currency and customer share entryGroup so they can be validated together from
        ' script.
        __ctrl.ValidationGroup = "entryGroup"
        Me.__BuildControl__control24(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldate_() As BootstrapDateEdit
        Dim ctrl As New BootstrapDateEdit()
        Me.date_ = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "date_"
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        ctrl.ClientInstanceName = "date_"
        ' Edit and display use the same pattern: a four-digit year, then month, then day. The text
        ' therefore keeps the same shape when the editor gains or loses focus.
        ctrl.EditFormatString = "yyyy-MM-dd"
        ctrl.DisplayFormatString = "yyyy-MM-dd"
        Me.__BuildControl__control22(ctrl.ClientSideEvents)
        ' Puts the date in entryGroup with a required rule. An empty date fails when entryGroup is
        ' validated, not when the default group is.
        Me.__BuildControl__control23(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
        Dim dateEdit As BootstrapDateEdit = Me.__BuildControldate_()
        parser.AddParsedSubObject(dateEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control21()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "التاريخ"
        ctrl.FieldName = "date_"
        ctrl.ColSpanMd = 3
        Me.__BuildControl__control20(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbr_name() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        Me.br_name = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "br_name"
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        ctrl.ClientInstanceName = "br_name"
        ' DataSourceID is a string resolved when the combo binds. Renaming SqlDataSource_branches
        ' without updating this string leaves the list empty.
        ctrl.DataSourceID = "SqlDataSource_branches"
        ctrl.TextField = "name"
        ctrl.ValueField = "br_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As SessionParameter
        Dim param As New SessionParameter()
        param.DefaultValue = "0"
        ' The company id comes from session. Without it, 0 is used and the query is scoped to
        ' company 0.
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(__ctrl As ParameterCollection)
        Dim compParam As SessionParameter = Me.__BuildControl__control29()
        __ctrl.Add(compParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_branches() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_branches = ctrl
        ctrl.ID = "SqlDataSource_branches"
        ' Only active branches of the session company are listed. An offer saved under a branch
        ' now inactive has no matching entry to show.
        ctrl.SelectCommand = "select id,name ,id br_id from branches where comp_id=@comp_id and is_active=1"
        Me.__BuildControl__control28(ctrl.SelectParameters)
        ' The provider name is read from the connection string entry named ConnectionString. Every
        ' SqlDataSource in this control uses the same expression, so they all share one provider.
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
        Dim comboBox As BootstrapComboBox = Me.__BuildControlbr_name()
        parser.AddParsedSubObject(comboBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
        Dim dataSource As SqlDataSource = Me.__BuildControlSqlDataSource_branches()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control26(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control27()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "الفرع"
        ctrl.ColSpanMd = 3
        ctrl.FieldName = "br_id"
        Me.__BuildControl__control26(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(__ctrl As ComboBoxClientSideEvents)
        ' A currency change also sends argument 2 so totals are recomputed in the new currency. It
        ' does not wait for entryGroup validation.
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            vbTab & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            " ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
            vbCrLf &
            "      //      }" & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(__ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        Me.__BuildControl__control35(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlcurr() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        Me.curr = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "curr"
        ' The value is typed as Integer to match the curr alias (c.id) from both the currency list
        ' and the header query.
        ctrl.ValueType = GetType(Integer)
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        ' The list comes from SqlDataSource_curr, ordered by id. The first currency shown is
        ' therefore the one with the smallest id.
        ctrl.DataSourceID = "SqlDataSource_curr"
        ctrl.TextField = "name"
        ctrl.ValueField = "curr"
        ctrl.ClientInstanceName = "curr"
        Me.__BuildControl__control33(ctrl.ClientSideEvents)
        Me.__BuildControl__control34(ctrl.ValidationSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_curr() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_curr = ctrl
        ctrl.ID = "SqlDataSource_curr"
        ' curr is the currency id under the name the combo and header use as its value field.
        ctrl.SelectCommand = "select id,name,id curr_name,id curr from currency order by id"
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
        Dim comboBox As BootstrapComboBox = Me.__BuildControlcurr()
        parser.AddParsedSubObject(comboBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
        Dim dataSource As SqlDataSource = Me.__BuildControlSqlDataSource_curr()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control31(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control32()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "العملة"
        ctrl.FieldName = "curr"
        ctrl.ColSpanMd = 3
        Me.__BuildControl__control31(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As DataBoundLiteralControl
        ' Four static strings and three bound slots alternate: markup, name, markup, acc_no,
        ' markup, gsm, markup. Changing the counts breaks this interleaving.
        Dim ctrl As New DataBoundLiteralControl(4, 3)
        ctrl.TemplateControl = Me
        ' Static string 0 opens two right-to-left divs and the h5, so the first bound value, the
        ' name, lands inside the heading.
        ctrl.SetStaticString(0, vbCrLf & StrDup(17, vbTab) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf & vbCrLf & vbCrLf & vbCrLf &
            StrDup(18, vbTab) & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
            StrDup(19, vbTab) & "<h5 class=""mt-0"">")
        ctrl.SetStaticString(1, " </h5>" & vbCrLf & StrDup(19, vbTab))
        ' Static string 2 is just two spaces. acc_no and gsm therefore render on one line below
        ' the heading, separated by those spaces.
        ctrl.SetStaticString(2, "  ")
        ' Static string 3 closes both divs opened in static string 0. When editing either string,
        ' keep the opening and closing tags paired.
        ctrl.SetStaticString(3, vbCrLf & StrDup(18, vbTab) & "</div>" & vbCrLf & vbCrLf &
            StrDup(17, vbTab) & "</div>" & vbCrLf & StrDup(16, vbTab))
        ' The three slots are filled during DataBinding, once for each drop-down item the template
        ' is created for.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control40
        Return ctrl
    End Function

    Public Sub __DataBind__control40(sender As Object, e As EventArgs)
        ' Eval reads from the data item of the current binding container, here the combo list item
        ' being drawn. Convert.ToString turns a null or DBNull column into an empty string, so a
        ' customer with no phone shows nothing in that slot.
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' The cast requires the literal to sit inside a list-item template container. Anywhere
        ' else it throws InvalidCastException before any slot is filled.
        Dim container As ListEditItemTemplateContainer = CType(target.BindingContainer, ListEditItemTemplateContainer)
        ' Slots 0 to 2 must follow the static-string order, so name sits in the h5 and acc_no then
        ' gsm follow it.
        target.SetDataBoundString(0, Convert.ToString(MyBase.Eval("name"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(MyBase.Eval("acc_no"), CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(MyBase.Eval("gsm"), CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control40()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(__ctrl As BootstrapClearButton)
        __ctrl.DisplayMode = ClearButtonDisplayMode.OnHover
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As BootstrapListBoxField
        Dim field As New BootstrapListBoxField()
        field.FieldName = "acc_no"
        field.SettingsMultiColumn.Caption = "رقم الحساب"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As BootstrapListBoxField
        Dim field As New BootstrapListBoxField()
        field.FieldName = "name"
        field.SettingsMultiColumn.Caption = "الإسم"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As BootstrapListBoxField
        Dim field As New BootstrapListBoxField()
        field.FieldName = "gsm"
        field.SettingsMultiColumn.Caption = "التلفون"
        Return field
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(__ctrl As BootstrapListBoxFieldCollection)
        Dim accNoField As BootstrapListBoxField = Me.__BuildControl__control43()
        __ctrl.Add(accNoField)
        Dim nameField As BootstrapListBoxField = Me.__BuildControl__control44()
        __ctrl.Add(nameField)
        Dim gsmField As BootstrapListBoxField = Me.__BuildControl__control45()
        __ctrl.Add(gsmField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(__ctrl As RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(__ctrl As BootstrapEditorValidationSettings)
        __ctrl.ValidationGroup = "entryGroup"
        Me.__BuildControl__control47(__ctrl.RequiredField)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control48(__ctrl As ComboBoxClientSideEvents)
        ' Button 0 (the report link) is shown only while a customer is selected, and is hidden
        ' again when the selection is cleared.
        __ctrl.SelectedIndexChanged = "function(s,e){" & vbCrLf &
            StrDup(15, vbTab) & "if(s.GetSelectedIndex()!=-1) {" & vbCrLf &
            StrDup(15, vbTab) & "s.SetButtonVisible(0,true);" & vbCrLf &
            StrDup(15, vbTab) & "}" & vbCrLf &
            StrDup(15, vbTab) & "else{" & vbCrLf &
            StrDup(15, vbTab) & "s.SetButtonVisible(0,false);" & vbCrLf &
            StrDup(15, vbTab) & "}" & vbCrLf &
            StrDup(15, vbTab) & "}"
        ' The header customer value may be param2 text instead of an id, so the report opens only
        ' for numeric values. The id and name are URL-encoded into the query string.
        __ctrl.ButtonClick = "function(s,e){" & vbCrLf &
            vbCrLf &
            "                 " & vbCrLf &
            " if(isNumeric(cus_name.GetValue())==false) return;" & vbCrLf &
            "                          window.open('report_customer_details.aspx?id='+encodeURIComponent(cus_name.GetValue())" & vbCrLf &
            "                          +'&name='+encodeURIComponent(cus_name.GetText())" & vbCrLf &
            "                          , '_blank');" & vbCrLf &
            "                          }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlcus_name() As BootstrapComboBox
        Dim ctrl As New BootstrapComboBox()
        Me.cus_name = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control39))
        ctrl.ID = "cus_name"
        ctrl.ClientInstanceName = "cus_name"
        ctrl.DataSourceID = "SqlDataSource_accounts"
        ctrl.TextField = "name"
        ctrl.ValueField = "cus_name"
        ' DropDownList accepts only entries from the list, so typed text that matches no customer
        ' cannot become the value. The grid's item combo uses DropDown instead, which lets
        ' unmatched text reach the panel callback.
        ctrl.DropDownStyle = DropDownStyle.DropDownList
        ' {1} selects the second entry of Fields, the name, for the input text. Reordering acc_no,
        ' name and gsm changes what the box shows.
        ctrl.TextFormatString = "{1}"
        ' In callback mode the full list is not sent to the browser. Items are requested from the
        ' server as the user scrolls or filters, and server-side filtering goes through the
        ' CustomFiltering handler wired below.
        ctrl.EnableCallbackMode = True
        Me.__BuildControl__control41(ctrl.ClearButton)
        Me.__BuildControl__control42(ctrl.Fields)
        Me.__BuildControl__control46(ctrl.ValidationSettings)
        Me.__BuildControl__control48(ctrl.ClientSideEvents)
        ' Remove before Add keeps a single CustomFiltering subscription, so filtering runs once
        ' per request.
        RemoveHandler ctrl.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
        AddHandler ctrl.CustomFiltering, AddressOf MyBase.cusName_CustomFiltering
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & StrDup(15, vbTab)))
        Dim comboBox As BootstrapComboBox = Me.__BuildControlcus_name()
        parser.AddParsedSubObject(comboBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(14, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control38()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ' Name is separate from FieldName. It gives base-class code a key for finding this layout
        ' item, while FieldName drives data binding.
        ctrl.Name = "l_cus_name"
        ctrl.Caption = "العميل"
        ctrl.ColSpanMd = 3
        ctrl.FieldName = "cus_name"
        Me.__BuildControl__control37(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlremarks() As BootstrapTextBox
        Dim ctrl As New BootstrapTextBox()
        Me.remarks = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "remarks"
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        ctrl.ClientInstanceName = "remarks"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
        Dim textBox As BootstrapTextBox = Me.__BuildControlremarks()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(14, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control50(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control51()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "ملاحظات"
        ' The customer item takes 3 columns and remarks takes 9. Since 3 + 9 = 12, these two
        ' complete the second form row at medium width.
        ctrl.ColSpanMd = 9
        ctrl.FieldName = "remarks"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
        Me.__BuildControl__control50(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control55(__ctrl As StaticEditClientSideEvents)
        ' pcMain and ASPxRadioButtonList1 are client instance names looked up on the page when the
        ' link is clicked. The link's own value preselects the radio list.
        __ctrl.Click = "function(s, e) {" & vbCrLf &
            "                                                //alert('click-'+tr_id.GetValue());" & vbCrLf &
            "pcMain.Show();" & vbCrLf &
            "   " & vbCrLf &
            "  ASPxRadioButtonList1.SetValue(s.GetValue());//default account" & vbCrLf &
            "                                              " & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlfund_name() As ASPxHyperLink
        Dim ctrl As New ASPxHyperLink()
        Me.fund_name = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "fund_name"
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        ctrl.ClientInstanceName = "fund_name"
        ' No NavigateUrl is set, so a click runs only the Click script. The underline gives the
        ' text a link appearance anyway.
        ctrl.Font.Underline = True
        Me.__BuildControl__control55(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(15, vbTab)))
        Dim hyperLink As ASPxHyperLink = Me.__BuildControlfund_name()
        parser.AddParsedSubObject(hyperLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(14, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control54()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = ""
        ctrl.FieldName = "fund_name"
        ' The fund link takes 3 columns and starts the third form row at medium width.
        ctrl.ColSpanMd = 3
        ' The caption is hidden because the link text itself identifies the fund.
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control53(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltr_id() As BootstrapTextBox
        Dim ctrl As New BootstrapTextBox()
        Me.tr_id = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "tr_id"
        ' Rendered but hidden. Through the layout field p_id it receives the offer id for client
        ' script.
        ctrl.ClientVisible = False
        ctrl.ClientInstanceName = "tr_id"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(15, vbTab)))
        Dim textBox As BootstrapTextBox = Me.__BuildControltr_id()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(14, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control58()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = ""
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        ' p_id is a.id from the header query, so tr_id is filled with the offer's own id.
        ctrl.FieldName = "p_id"
        ' With the fund link already using 3 columns, a 12-column item cannot fit beside it and
        ' wraps to its own row. That row shows nothing, because the editor is client-hidden and
        ' the caption is off.
        ctrl.ColSpanMd = 12
        Me.__BuildControl__control57(ctrl.ContentCollection)
        Return ctrl
    End Function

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

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_tax() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_tax = ctrl
        ctrl.ID = "SqlDataSource_tax"
        ' tax_id is the key under the name the grid's tax combo uses as its ValueField.
        ctrl.SelectCommand = "select id,name,id tax_id from tax order by id"
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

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

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control62(__ctrl As BootstrapGridViewClientSideEvents)
        ' These names are global client functions from the bundled scripts. Renaming one there
        ' breaks the binding with no server error.
        __ctrl.Init = "OnInit"
        __ctrl.BatchEditStartEditing = "OnBatchEditStartEditing"
        __ctrl.BatchEditEndEditing = "OnBatchEditEndEditing"
        __ctrl.BatchEditRowDeleting = "BatchEditRowDeleting"
        __ctrl.FocusedCellChanging = "FocusedCellChanging"
        __ctrl.BatchEditChangesSaving = "BatchEditChangesSaving"
        __ctrl.RowClick = "onRowClick"
        ' EndCallback_gv runs after every grid callback, including batch saves and deletes.
        __ctrl.EndCallback = "EndCallback_gv"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(__ctrl As BootstrapGridViewBatchEditSettings)
        ' With the confirmation off, leaving the page drops unsaved batch edits without asking.
        __ctrl.ShowConfirmOnLosingChanges = False
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(__ctrl As BootstrapGridViewEditingSettings)
        ' Batch mode keeps all cell edits on the client until BatchUpdate posts them together. New
        ' rows appear under the last line.
        __ctrl.Mode = GridViewEditingMode.Batch
        __ctrl.NewItemRowPosition = GridViewNewItemRowPosition.Bottom
        Me.__BuildControl__control64(__ctrl.BatchEditSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(__ctrl As BootstrapGridViewSettings)
        __ctrl.ShowFooter = True
        __ctrl.ShowStatusBar = GridViewStatusBarMode.Hidden
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control66(__ctrl As BootstrapGridViewBehaviorSettings)
        __ctrl.ConfirmDelete = True
        __ctrl.AllowFocusedRow = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control71(__ctrl As ButtonClientSideEvents)
        __ctrl.Click = "function(s,e) { " & vbCrLf &
            "                                                    " & vbCrLf &
            "    new_row();" & vbCrLf &
            "                                                    " & vbCrLf &
            "                                                    }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As BootstrapButton
        Dim ctrl As New BootstrapButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnAdd"
        ctrl.Text = ""
        ctrl.ClientInstanceName = "btnAdd"
        ctrl.AutoPostBack = False
        ctrl.CssClasses.Icon = "fa fa-plus"
        ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Secondary
        Me.__BuildControl__control71(ctrl.ClientSideEvents)
        ' Single subscription to the base Load handler for the add button.
        RemoveHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
        AddHandler ctrl.Load, AddressOf MyBase.btnAdd_Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(21, vbTab)))
        Dim button As BootstrapButton = Me.__BuildControl__control70()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(20, vbTab)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlitem_help() As BootstrapGridViewCommandColumnCustomButton
        Dim ctrl As New BootstrapGridViewCommandColumnCustomButton()
        Me.item_help = ctrl
        ctrl.ID = "item_help"
        ctrl.Text = " "
        ctrl.IconCssClass = "fa fa-question"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control72(__ctrl As BootstrapGridViewCommandColumnCustomButtonCollection)
        Dim helpButton As BootstrapGridViewCommandColumnCustomButton = Me.__BuildControlitem_help()
        ' The item_help button appears on every row. Its state is set per row by
        ' CustomButtonInitialize.
        __ctrl.Add(New BootstrapGridViewCommandColumnCustomButton() {helpButton})
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As BootstrapGridViewCommandColumn
        Dim ctrl As New BootstrapGridViewCommandColumn()
        ' The footer of the first command column holds the add-row button.
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control69))
        ctrl.VisibleIndex = 0
        ctrl.ShowNewButtonInHeader = False
        ctrl.CssClasses.Cell = "myClass"
        Me.__BuildControl__control72(ctrl.CustomButtons)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(__ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "id"
        ctrl.ReadOnly = True
        ctrl.VisibleIndex = 1
        ctrl.Visible = False
        Me.__BuildControl__control74(ctrl.SettingsEditForm)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control77(__ctrl As TextBoxClientSideEvents)
        __ctrl.LostFocus = "OnLostFocus"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(__ctrl As BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "remark"
        Me.__BuildControl__control77(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "ملاحظات"
        ctrl.FieldName = "remark"
        ctrl.VisibleIndex = 8
        Me.__BuildControl__control76(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(__ctrl As ButtonClientSideEvents)
        __ctrl.Click = "function(s,e) { " & vbCrLf &
            "                                                    " & vbCrLf &
            StrDup(16, vbTab) & "refresh_gv();" & vbCrLf &
            "                                                    " & vbCrLf &
            "                                                    }"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As BootstrapButton
        Dim ctrl As New BootstrapButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "btnRefresh"
        ctrl.Text = ""
        ctrl.ClientInstanceName = "btnRefresh"
        ctrl.AutoPostBack = False
        ctrl.CssClasses.Icon = "fa fa-refresh"
        ctrl.SettingsBootstrap.RenderOption = BootstrapRenderOption.Secondary
        Me.__BuildControl__control81(ctrl.ClientSideEvents)
        ' Single subscription to the base Load handler for the refresh button.
        RemoveHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
        AddHandler ctrl.Load, AddressOf MyBase.btnRefresh_Load
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control79(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(21, vbTab)))
        Dim button As BootstrapButton = Me.__BuildControl__control80()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(20, vbTab)))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control83(__ctrl As TextBoxClientSideEvents)
        __ctrl.LostFocus = "OnLost"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control82(__ctrl As BootstrapTextBoxProperties)
        __ctrl.ClientInstanceName = "barcode"
        Me.__BuildControl__control83(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ' The barcode column footer holds the refresh button.
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control79))
        ctrl.Caption = "الباركود"
        ctrl.VisibleIndex = 1
        ctrl.FieldName = "barcode"
        Me.__BuildControl__control82(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control87() As DataBoundLiteralControl
        ' Two static strings around one bound slot hold the item name inside the h6.
        Dim ctrl As New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' The two divs and the h6 opened here are closed in static string 1. Edit both strings
        ' together.
        ctrl.SetStaticString(0, vbCrLf & StrDup(22, vbTab) & "<div class=""border-bottom t_right p-0 m-0"" dir=""rtl"">" & vbCrLf &
            StrDup(23, vbTab) & "<div class=""p-0 m-0"" dir=""rtl"">" & vbCrLf &
            StrDup(24, vbTab) & "<h6 class=""m-0"">")
        ctrl.SetStaticString(1, " </h6>" & vbCrLf & StrDup(23, vbTab) & "</div>" & vbCrLf &
            StrDup(22, vbTab) & "</div>" & vbCrLf & StrDup(21, vbTab))
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control87
        Return ctrl
    End Function

    Public Sub __DataBind__control87(sender As Object, e As EventArgs)
        ' The item name is HTML-encoded before it is written, so characters such as < or & in a
        ' name show as text rather than markup.
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As ListEditItemTemplateContainer = CType(target.BindingContainer, ListEditItemTemplateContainer)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(MyBase.Eval("name"), CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control86(__ctrl As Control)
        Dim literal As DataBoundLiteralControl = Me.__BuildControl__control87()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(literal)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control88(__ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control89(__ctrl As ComboBoxClientSideEvents)
        ' A match in the list loads that item. No match (index -1) sends the typed text as the
        ' panel's callback argument. The same argument carries 2 from the date, currency, discount
        ' and discount-type editors, so the panel handler must tell the two apart by value.
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            "        //alert('SelectedIndexChanged:'+s.GetSelectedIndex()+':'+s.GetValue());" & vbCrLf &
            "        if(s.GetSelectedIndex()!=-1) {" & vbCrLf &
            "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
            "        }" & vbCrLf &
            vbTab & vbTab & "else if(s.GetSelectedIndex()==-1) { " & vbCrLf &
            vbTab & "//add item" & vbCrLf &
            "//acc_name_add.SetValue(s.GetValue());" & vbCrLf &
            "//pcMain_add_item.Show();" & vbCrLf &
            "//add_item_screen(s.GetValue(),hf_comp_id.Get('cpVal'));" & vbCrLf &
            vbTab & vbTab & vbTab & "ASPxCallbackPanel1.PerformCallback(s.GetValue());//add  item" & StrDup(15, vbTab) & vbCrLf &
            vbTab & vbTab & vbTab & "}" & StrDup(16, vbTab) & vbCrLf &
            "                     }"
        ' Only index 0 triggers loading here. Any other selection is handled by
        ' SelectedIndexChanged.
        __ctrl.TextChanged = "function(s, e) {" & vbCrLf &
            "        //alert('TextChanged:'+s.GetSelectedIndex());" & vbCrLf &
            "        if(s.GetSelectedIndex()==0) {" & vbCrLf &
            "                    CountriesCombo_SelectedIndexChanged(s.GetValue());" & vbCrLf &
            "        }" & vbCrLf &
            "                     }"
        ' Reacts only to Enter and ignores an empty value. Index 0 means the first filtered item
        ' is taken before OnLostFocus_item2 runs, so Enter on a partial match picks the top entry.
        __ctrl.KeyUp = "function(s, e) {" & vbCrLf &
            "        if (e.htmlEvent.keyCode != 13) return;" & vbCrLf &
            "        if (s.GetValue()==null) return;" & vbCrLf &
            "       // alert('up:'+s.GetSelectedIndex());" & vbCrLf &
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
    Private Sub __BuildControl__control85(__ctrl As BootstrapComboBoxProperties)
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control86))
        ' DropDown lets the user type text that matches no item. That free text is what the
        ' SelectedIndexChanged handler forwards to the panel when the index is -1.
        __ctrl.DropDownStyle = DropDownStyle.DropDown
        __ctrl.DataSourceID = "SqlDataSource_items"
        __ctrl.TextField = "name"
        ' ValueField item_id is items.id under an alias that matches the grid column's FieldName
        ' item_id. The stored value is the item id, and the shown text is its name.
        __ctrl.ValueField = "item_id"
        __ctrl.ClientInstanceName = "item_id"
        ' A delay of 0 sends a filter request on every keystroke. Items arrive from the server 20
        ' at a time because callback mode loads the list on demand.
        __ctrl.IncrementalFilteringDelay = 0
        __ctrl.CallbackPageSize = 20
        __ctrl.EnableCallbackMode = True
        Me.__BuildControl__control88(__ctrl.ValidationSettings)
        Me.__BuildControl__control89(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control90(__ctrl As BootstrapGridViewDataColumnSettings)
        ' The item column filters on the shown name with Contains, not on the stored item key.
        __ctrl.FilterMode = ColumnFilterMode.DisplayText
        __ctrl.AutoFilterCondition = AutoFilterCondition.Contains
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.FieldName = "item_id"
        ctrl.Caption = "إسم الصنف"
        ctrl.VisibleIndex = 2
        Me.__BuildControl__control85(ctrl.PropertiesComboBox)
        Me.__BuildControl__control90(ctrl.Settings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.FieldName = "curr_price"
        ctrl.VisibleIndex = 9
        ctrl.Visible = False
        ctrl.Caption = "curr_price"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As BootstrapGridViewCommandColumn
        Dim ctrl As New BootstrapGridViewCommandColumn()
        ctrl.ShowDeleteButton = True
        ctrl.CssClasses.Cell = "myClass"
        ' Delete is drawn as an icon. With ConfirmDelete on, a prompt shows before a row is
        ' marked.
        ctrl.ButtonRenderMode = GridCommandButtonRenderMode.Image
        ctrl.VisibleIndex = 10
        ctrl.Name = "command"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control95(__ctrl As ComboBoxClientSideEvents)
        ' The flag is set before update_qty_price runs, so that routine can tell the unit editor
        ' caused the change.
        __ctrl.LostFocus = "function(s, e) {unit_focus=true; update_qty_price(); }"
    End Sub

    ''' <summary>
    ''' The unit is required on each row.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control96(__ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control94(__ctrl As BootstrapComboBoxProperties)
        __ctrl.TextField = "name"
        __ctrl.ValueField = "unit_id"
        __ctrl.ClientInstanceName = "unit_id"
        Me.__BuildControl__control95(__ctrl.ClientSideEvents)
        ' No DataSourceID is set on the unit editor, so its items must be supplied for each row.
        ' Value and text both resolve against the unit name that the grid row carries in unit_id.
        Me.__BuildControl__control96(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "الوحدة"
        ctrl.VisibleIndex = 3
        ctrl.FieldName = "unit_id"
        Me.__BuildControl__control94(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control99(__ctrl As SpinEditClientSideEvents)
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                      update_total();" & vbCrLf &
            "                     }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control100(__ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control98(__ctrl As BootstrapSpinEditProperties)
        __ctrl.ClientInstanceName = "item_price"
        Me.__BuildControl__control99(__ctrl.ClientSideEvents)
        Me.__BuildControl__control100(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control97() As BootstrapGridViewSpinEditColumn
        Dim ctrl As New BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "سعر الوحدة"
        ctrl.VisibleIndex = 5
        ctrl.FieldName = "item_price"
        Me.__BuildControl__control98(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control102(__ctrl As BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_tax"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "tax_id"
        __ctrl.ClientInstanceName = "tax_id"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "الضريبة"
        ctrl.VisibleIndex = 6
        ctrl.FieldName = "tax_id"
        Me.__BuildControl__control102(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control104(__ctrl As BootstrapDateEditProperties)
        __ctrl.ClientInstanceName = "e_date"
        __ctrl.DisplayFormatString = "yyyy-MM-dd"
        __ctrl.EditFormat = EditFormat.Date
        __ctrl.EditFormatString = "yyyy-MM-dd"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As BootstrapGridViewDateColumn
        Dim ctrl As New BootstrapGridViewDateColumn()
        ctrl.Caption = "تاريخ الإنتهاء"
        ctrl.FieldName = "e_date"
        ctrl.VisibleIndex = 4
        ctrl.PropertiesDateEdit.EditFormatString = "yyyy-MM-dd"
        ' Hidden and sharing VisibleIndex 4 with qty and item_date, so showing it shifts column
        ' positions.
        ctrl.Visible = False
        Me.__BuildControl__control104(ctrl.PropertiesDateEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control107(__ctrl As ComboBoxClientSideEvents)
        ' end_date_focus is raised before update_qty_price so the price refresh knows the
        ' expiry-date combo triggered it.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                    //alert(br_name.GetValue());" & vbCrLf &
            "                    end_date_focus=true; update_qty_price();" & vbCrLf &
            "                     }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control106(__ctrl As BootstrapComboBoxProperties)
        ' Items come from SqlDataSource_end_date. Text and value are both the date string, with ''
        ' standing for no date.
        __ctrl.DataSourceID = "SqlDataSource_end_date"
        __ctrl.TextField = "item_date"
        __ctrl.ValueField = "item_date"
        ' The editor is reachable from script as item_date. Its LostFocus handler reads no value
        ' of its own before calling update_qty_price.
        __ctrl.ClientInstanceName = "item_date"
        Me.__BuildControl__control107(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control105() As BootstrapGridViewComboBoxColumn
        Dim ctrl As New BootstrapGridViewComboBoxColumn()
        ctrl.Caption = "تاريخ الإنتهاء"
        ' Hidden while the e_date column holds the same date, also at VisibleIndex 4.
        ctrl.Visible = False
        ctrl.VisibleIndex = 4
        ctrl.FieldName = "item_date"
        Me.__BuildControl__control106(ctrl.PropertiesComboBox)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(__ctrl As SpinEditClientSideEvents)
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                      update_total();" & vbCrLf &
            "                     }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control111(__ctrl As BootstrapEditorValidationSettings)
        __ctrl.RequiredField.IsRequired = True
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control109(__ctrl As BootstrapSpinEditProperties)
        ' "g" shows the quantity without fixed decimal padding, so rounded values keep only the
        ' digits they have.
        __ctrl.DisplayFormatString = "g"
        __ctrl.ClientInstanceName = "qty"
        Me.__BuildControl__control110(__ctrl.ClientSideEvents)
        Me.__BuildControl__control111(__ctrl.ValidationSettings)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control108() As BootstrapGridViewSpinEditColumn
        Dim ctrl As New BootstrapGridViewSpinEditColumn()
        ctrl.Caption = "الكمية"
        ctrl.FieldName = "qty"
        ctrl.VisibleIndex = 4
        Me.__BuildControl__control109(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control113(__ctrl As BootstrapTextBoxProperties)
        __ctrl.DisplayFormatString = "d"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "t_amount"
        ' Hidden carrier of the row tax value that feeds the C2_Sum total. Its caption is never
        ' shown.
        ctrl.FieldName = "t_val"
        ctrl.Visible = False
        ctrl.VisibleIndex = 13
        Me.__BuildControl__control113(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control115(__ctrl As BootstrapTextBoxProperties)
        __ctrl.DisplayFormatString = "d"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As BootstrapGridViewTextColumn
        Dim ctrl As New BootstrapGridViewTextColumn()
        ctrl.Caption = "d_amount"
        ' Hidden carrier for the per-row discount amount.
        ctrl.FieldName = "d_amount"
        ctrl.Visible = False
        ctrl.VisibleIndex = 12
        Me.__BuildControl__control115(ctrl.PropertiesTextEdit)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As ASPxLabel
        Dim ctrl As New ASPxLabel()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "labelSum"
        ctrl.ClientInstanceName = "labelSum"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control118
        Return ctrl
    End Function

    Public Sub __DataBinding__control118(sender As Object, e As EventArgs)
        Dim target As ASPxLabel = CType(sender, ASPxLabel)
        ' The cast requires a grid footer cell container, so this label works only inside a footer
        ' template.
        Dim container As GridViewFooterCellTemplateContainer = CType(target.BindingContainer, GridViewFooterCellTemplateContainer)
        ' The footer under item_total shows whatever the base class returns, not the C1_Sum item
        ' directly. The value is formatted with the current culture.
        target.Text = Convert.ToString(CObj(MyBase.GetTotalSummaryValue()), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control117(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(21, vbTab)))
        Dim label As ASPxLabel = Me.__BuildControl__control118()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(20, vbTab)))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control120(__ctrl As SpinEditClientSideEvents)
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "                      update_total();" & vbCrLf &
            "                     }"
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control119(__ctrl As BootstrapSpinEditProperties)
        __ctrl.ClientInstanceName = "item_total"
        __ctrl.DisplayFormatString = "g"
        Me.__BuildControl__control120(__ctrl.ClientSideEvents)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As BootstrapGridViewSpinEditColumn
        Dim ctrl As New BootstrapGridViewSpinEditColumn()
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control117))
        ctrl.Caption = "المجموع"
        ctrl.FieldName = "item_total"
        ctrl.VisibleIndex = 7
        Me.__BuildControl__control119(ctrl.PropertiesSpinEdit)
        Return ctrl
    End Function

    ''' <summary>
    ''' Visible order by VisibleIndex, left to right: command 0, barcode 1, item 2, unit 3, qty 4,
    ''' price 5, tax 6, total 7, remark 8, delete 10. The hidden columns (id 1, e_date 4, item_date
    ''' 4, curr_price 9, d_amount 12, t_val 13) take no slot while they stay hidden.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(__ctrl As BootstrapGridViewColumnCollection)
        Dim commandColumn As BootstrapGridViewCommandColumn = Me.__BuildControl__control68()
        ' The collection order differs from the display order. VisibleIndex decides placement.
        ' Hidden columns share indexes with visible ones: id with barcode at 1, and e_date and
        ' item_date with qty at 4.
        __ctrl.Add(commandColumn)
        Dim idColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control73()
        __ctrl.Add(idColumn)
        Dim remarkColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control75()
        __ctrl.Add(remarkColumn)
        Dim barcodeColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control78()
        __ctrl.Add(barcodeColumn)
        Dim itemColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control84()
        __ctrl.Add(itemColumn)
        Dim currPriceColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control91()
        __ctrl.Add(currPriceColumn)
        Dim deleteColumn As BootstrapGridViewCommandColumn = Me.__BuildControl__control92()
        __ctrl.Add(deleteColumn)
        Dim unitColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control93()
        __ctrl.Add(unitColumn)
        Dim priceColumn As BootstrapGridViewSpinEditColumn = Me.__BuildControl__control97()
        __ctrl.Add(priceColumn)
        Dim taxColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control101()
        __ctrl.Add(taxColumn)
        Dim endDateColumn As BootstrapGridViewDateColumn = Me.__BuildControl__control103()
        __ctrl.Add(endDateColumn)
        Dim itemDateColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control105()
        __ctrl.Add(itemDateColumn)
        Dim qtyColumn As BootstrapGridViewSpinEditColumn = Me.__BuildControl__control108()
        __ctrl.Add(qtyColumn)
        Dim taxValueColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control112()
        __ctrl.Add(taxValueColumn)
        Dim discountAmountColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control114()
        __ctrl.Add(discountAmountColumn)
        Dim totalColumn As BootstrapGridViewSpinEditColumn = Me.__BuildControl__control116()
        __ctrl.Add(totalColumn)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As ASPxSummaryItem
        Dim item As New ASPxSummaryItem()
        item.FieldName = "item_total"
        item.SummaryType = DevExpress.Data.SummaryItemType.Sum
        ' Tags C1_Sum, C2_Sum and C3_Sum identify the sums of item_total, t_val and d_val. Code
        ' that reads a total by tag depends on these exact strings.
        item.Tag = "C1_Sum"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As ASPxSummaryItem
        Dim item As New ASPxSummaryItem()
        item.FieldName = "t_val"
        item.SummaryType = DevExpress.Data.SummaryItemType.Sum
        item.Tag = "C2_Sum"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As ASPxSummaryItem
        Dim item As New ASPxSummaryItem()
        ' d_val is summed from the data rows. The visible-column list has d_amount, not d_val.
        item.FieldName = "d_val"
        item.SummaryType = DevExpress.Data.SummaryItemType.Sum
        item.Tag = "C3_Sum"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control121(__ctrl As ASPxSummaryItemCollection)
        Dim totalSum As ASPxSummaryItem = Me.__BuildControl__control122()
        __ctrl.Add(totalSum)
        Dim taxSum As ASPxSummaryItem = Me.__BuildControl__control123()
        __ctrl.Add(taxSum)
        Dim discountSum As ASPxSummaryItem = Me.__BuildControl__control124()
        __ctrl.Add(discountSum)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxGridView1() As BootstrapGridView
        ' The grid reads SqlDataSource_gv, which is declared later in the same tree. Data source
        ' IDs are resolved at data binding, so the order does not matter.
        Dim ctrl As New BootstrapGridView()
        ' The grid is also kept in ASPxGridView1, so base-class handlers can reach it directly.
        Me.ASPxGridView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxGridView1"
        ' With auto-generation off, only the columns declared below appear. Query columns without
        ' a declared column, such as price, u_val and d_val, are not shown.
        ctrl.AutoGenerateColumns = False
        ctrl.ClientInstanceName = "ASPxGridView1"
        ctrl.DataSourceID = "SqlDataSource_gv"
        ' id is a.no_ from the grid query, so keys are scratch-row numbers, not offer line ids.
        ctrl.KeyFieldName = "id"
        Me.__BuildControl__control62(ctrl.ClientSideEvents)
        Me.__BuildControl__control63(ctrl.SettingsEditing)
        Me.__BuildControl__control65(ctrl.Settings)
        Me.__BuildControl__control66(ctrl.SettingsBehavior)
        Me.__BuildControl__control67(ctrl.Columns)
        Me.__BuildControl__control121(ctrl.TotalSummary)
        ' Each Remove before Add keeps exactly one subscription per event, even if this builder
        ' ran twice for the same instance.
        RemoveHandler ctrl.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
        AddHandler ctrl.RowDeleted, AddressOf MyBase.ASPxGridView1_RowDeleted
        RemoveHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        AddHandler ctrl.CustomColumnDisplayText, AddressOf MyBase.ASPxGridView1_CustomColumnDisplayText
        RemoveHandler ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
        AddHandler ctrl.BatchUpdate, AddressOf MyBase.ASPxGridView1_BatchUpdate
        RemoveHandler ctrl.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        AddHandler ctrl.CellEditorInitialize, AddressOf MyBase.ASPxGridView1_CellEditorInitialize
        RemoveHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        AddHandler ctrl.InitNewRow, AddressOf MyBase.ASPxGridView1_InitNewRow
        RemoveHandler ctrl.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
        AddHandler ctrl.RowUpdating, AddressOf MyBase.ASPxGridView1_RowUpdating
        RemoveHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
        AddHandler ctrl.RowValidating, AddressOf MyBase.ASPxGridView1_RowValidating
        RemoveHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        AddHandler ctrl.RowDeleting, AddressOf MyBase.ASPxGridView1_RowDeleting
        RemoveHandler ctrl.StartRowEditing, AddressOf MyBase.ASPxGridView1_StartRowEditing
        AddHandler ctrl.StartRowEditing, AddressOf MyBase.ASPxGridView1_StartRowEditing
        RemoveHandler ctrl.CustomButtonInitialize, AddressOf MyBase.ASPxGridView1_CustomButtonInitialize
        AddHandler ctrl.CustomButtonInitialize, AddressOf MyBase.ASPxGridView1_CustomButtonInitialize
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "comp_id"
        param.DefaultValue = "0"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control127() As ControlParameter
        Dim param As New ControlParameter()
        ' Bound to the fund_name link's Text, so the customer list depends on the name shown in
        ' the link at the time of the select.
        param.Name = "fund_name"
        param.DefaultValue = "0"
        param.ControlID = "fund_name"
        param.PropertyName = "Text"
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control125(__ctrl As ParameterCollection)
        Dim compParam As SessionParameter = Me.__BuildControl__control126()
        __ctrl.Add(compParam)
        Dim fundParam As ControlParameter = Me.__BuildControl__control127()
        __ctrl.Add(fundParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_accounts() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_accounts = ctrl
        ctrl.ID = "SqlDataSource_accounts"
        ' The combo's ValueField cus_name is the customer id under another name, so the combo
        ' value is an id and its text is the name. The customer whose name equals the fund_name
        ' link text is excluded from the list.
        ctrl.SelectCommand = "select id,name,id cus_name,acc_no,gsm" & vbCrLf &
            "from customers " & vbCrLf &
            "where comp_id=@comp_id" & vbCrLf &
            "and name!=@fund_name"
        Me.__BuildControl__control125(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
        Dim hiddenField As ASPxHiddenField = Me.__BuildControlh_item_id()
        parser.AddParsedSubObject(hiddenField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(17, vbTab)))
        Dim taxSource As SqlDataSource = Me.__BuildControlSqlDataSource_tax()
        parser.AddParsedSubObject(taxSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(17, vbTab)))
        Dim hint As ASPxHint = Me.__BuildControlASPxHint1()
        parser.AddParsedSubObject(hint)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(17, vbTab)))
        Dim grid As BootstrapGridView = Me.__BuildControlASPxGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(17, vbTab)))
        Dim accountsSource As SqlDataSource = Me.__BuildControlSqlDataSource_accounts()
        parser.AddParsedSubObject(accountsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(16, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control61()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.ColSpanMd = 12
        ctrl.Caption = ""
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control60(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control133(__ctrl As SpinEditClientSideEvents)
        ' Leaving the discount box recomputes totals through the panel and then clears changed_.
        ' GotFocus calls update_unchange, so a round trip happens on every blur, edited or not.
        __ctrl.LostFocus = "function(s, e) {" & vbCrLf &
            "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
            "changed_=false;" & vbCrLf &
            "  //          }" & vbTab & vbCrLf &
            "}"
        __ctrl.GotFocus = "update_unchange"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldiscount() As BootstrapSpinEdit
        Dim ctrl As New BootstrapSpinEdit()
        Me.discount = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "discount"
        ' The null text labels the empty box, since the item caption is hidden.
        ctrl.NullText = "الخصم"
        Me.__BuildControl__control133(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(19, vbTab)))
        Dim spinEdit As BootstrapSpinEdit = Me.__BuildControldiscount()
        parser.AddParsedSubObject(spinEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(18, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control131(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control132()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control134(__ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.Caption = "مبلغ الخصم"
        ctrl.FieldName = "d_amount"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        ' The discount amount starts a new row, so the discount group sits below the grid.
        ctrl.BeginRow = True
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control131(ctrl.ContentCollection)
        Me.__BuildControl__control134(ctrl.CaptionSettings)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control138(__ctrl As ListEditClientSideEvents)
        ' Switching the discount type recomputes totals through the same argument 2 callback as
        ' the amount box.
        __ctrl.SelectedIndexChanged = "function(s, e) {" & vbCrLf &
            vbTab & "//if(ASPxClientEdit.ValidateGroup('entryGroup')) {" & vbCrLf &
            "                   // ASPxClientEdit.ClearGroup('entryGroup');" & vbCrLf &
            "                   ASPxCallbackPanel1.PerformCallback(2);//update total" & vbTab & vbCrLf &
            "      //      }" & vbCrLf &
            "}"
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldiscount_type() As BootstrapRadioButtonList
        Dim ctrl As New BootstrapRadioButtonList()
        Me.discount_type = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "discount_type"
        ctrl.RepeatDirection = RepeatDirection.Horizontal
        ctrl.DataSourceID = "SqlDataSource_discount_type"
        ctrl.TextField = "name"
        ctrl.ValueField = "discount_id"
        ' A fixed 200px width keeps the horizontal radio list on one line.
        ctrl.Width = New Unit(200.0R, UnitType.Pixel)
        Me.__BuildControl__control138(ctrl.ClientSideEvents)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_discount_type() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_discount_type = ctrl
        ctrl.ID = "SqlDataSource_discount_type"
        ' Ordered by id descending, so the highest id is listed first in the horizontal radio
        ' list.
        ctrl.SelectCommand = "select id,name,id discount_id from discount_type order by id desc"
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        ' The literal writes an empty div with class qty ahead of the radio list. It carries no
        ' data.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(19, vbTab) & "<div class=""qty"">" & vbCrLf &
            StrDup(19, vbTab) & "</div>" & vbCrLf & StrDup(19, vbTab)))
        Dim radioList As BootstrapRadioButtonList = Me.__BuildControldiscount_type()
        parser.AddParsedSubObject(radioList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(19, vbTab)))
        Dim dataSource As SqlDataSource = Me.__BuildControlSqlDataSource_discount_type()
        parser.AddParsedSubObject(dataSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(18, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control136(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control137()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control135() As BootstrapLayoutItem
        Dim ctrl As New BootstrapLayoutItem()
        ctrl.FieldName = "discount_id"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        ctrl.ShowCaption = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control136(ctrl.ContentCollection)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control129(__ctrl As BootstrapLayoutItemCollection)
        Dim amountItem As BootstrapLayoutItem = Me.__BuildControl__control130()
        __ctrl.Add(amountItem)
        Dim typeItem As BootstrapLayoutItem = Me.__BuildControl__control135()
        __ctrl.Add(typeItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As BootstrapLayoutGroup
        Dim ctrl As New BootstrapLayoutGroup()
        ctrl.Caption = "الخصم"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
        ' The discount group takes four of the twelve grid columns at medium width.
        ctrl.ColSpanMd = 4
        ctrl.CssClasses.GroupContent = "p-0 m-0"
        ctrl.CssClasses.GroupHeader = "p-0 m-0"
        ctrl.CssClasses.GroupContainer = "py-0 my-0"
        Me.__BuildControl__control129(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(__ctrl As BootstrapLayoutItemCollection)
        Dim refNoItem As BootstrapLayoutItem = Me.__BuildControl__control13()
        __ctrl.Add(refNoItem)
        Dim dateItem As BootstrapLayoutItem = Me.__BuildControl__control19()
        __ctrl.Add(dateItem)
        Dim branchItem As BootstrapLayoutItem = Me.__BuildControl__control25()
        __ctrl.Add(branchItem)
        Dim currencyItem As BootstrapLayoutItem = Me.__BuildControl__control30()
        __ctrl.Add(currencyItem)
        Dim customerItem As BootstrapLayoutItem = Me.__BuildControl__control36()
        __ctrl.Add(customerItem)
        Dim remarksItem As BootstrapLayoutItem = Me.__BuildControl__control49()
        __ctrl.Add(remarksItem)
        Dim fundItem As BootstrapLayoutItem = Me.__BuildControl__control52()
        __ctrl.Add(fundItem)
        Dim trIdItem As BootstrapLayoutItem = Me.__BuildControl__control56()
        __ctrl.Add(trIdItem)
        Dim gridItem As BootstrapLayoutItem = Me.__BuildControl__control59()
        __ctrl.Add(gridItem)
        Dim discountGroup As BootstrapLayoutGroup = Me.__BuildControl__control128()
        __ctrl.Add(discountGroup)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control139(__ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As BootstrapLayoutGroup
        Dim ctrl As New BootstrapLayoutGroup()
        ctrl.Caption = "عرض سعر"
        ctrl.Name = "form_title"
        ' The title group spans all twelve columns.
        ctrl.ColSpanMd = 12
        ctrl.CssClasses.Group = "p-0 m-0"
        ctrl.CssClasses.GroupContainer = "p-0 m-0"
        ctrl.CssClasses.GroupContent = "p-0 m-0"
        ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
        Me.__BuildControl__control12(ctrl.Items)
        Me.__BuildControl__control139(ctrl.SettingsItemCaptions)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(__ctrl As BootstrapLayoutItemCollection)
        Dim idItem As BootstrapLayoutItem = Me.__BuildControl__control8()
        __ctrl.Add(idItem)
        Dim titleGroup As BootstrapLayoutGroup = Me.__BuildControl__control11()
        __ctrl.Add(titleGroup)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control140(__ctrl As BootstrapLayoutItemCaptionSettings)
        __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.NotSet
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control141(__ctrl As BootstrapLayoutGroupItemSettings)
        __ctrl.HorizontalAlign = FormLayoutHorizontalAlign.Center
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxFormLayout1() As BootstrapFormLayout
        Dim ctrl As New BootstrapFormLayout()
        Me.ASPxFormLayout1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxFormLayout1"
        ' No colon is appended after item captions.
        ctrl.ShowItemCaptionColon = False
        ctrl.ClientInstanceName = "ASPxFormLayout1"
        ' The layout binds each item by FieldName to a column of SqlDataSource1. Items whose
        ' FieldName has no matching column stay unbound.
        ctrl.DataSourceID = "SqlDataSource1"
        Me.__BuildControl__control6(ctrl.CssClasses)
        Me.__BuildControl__control7(ctrl.Items)
        Me.__BuildControl__control140(ctrl.SettingsItemCaptions)
        Me.__BuildControl__control141(ctrl.SettingsItems)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControladd_account() As usercontrols_add_account_ascx
        Dim ctrl As New usercontrols_add_account_ascx()
        Me.add_account = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "add_account"
        ' The base class is notified when the add-account dialog creates a customer, so the
        ' customer list can be updated.
        RemoveHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
        AddHandler ctrl.AccountAdded, AddressOf MyBase.UserControlChild1_AccountAdded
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
    Private Function __BuildControl__control5() As ContentControl
        Dim ctrl As New ContentControl()
        ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & StrDup(6, vbTab)))
        Dim compIdBox As BootstrapTextBox = Me.__BuildControlh_comp_id()
        parser.AddParsedSubObject(compIdBox)
        ' The header bill is placed in a fixed-top card, so it stays visible while the grid
        ' scrolls.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(6, vbTab) & "<div class=""row fixed-top m-0 p-0 card"">" & vbCrLf &
            StrDup(7, vbTab) & "<div class=""col-12"">" & vbCrLf & StrDup(8, vbTab)))
        Dim headerBill As usercontrols_header_bill_ascx = Me.__BuildControlheader_bill()
        parser.AddParsedSubObject(headerBill)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(7, vbTab) & "</div>" & vbCrLf & vbCrLf &
            StrDup(6, vbTab) & "</div>" & vbCrLf & StrDup(6, vbTab)))
        Dim formLayout As BootstrapFormLayout = Me.__BuildControlASPxFormLayout1()
        parser.AddParsedSubObject(formLayout)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & StrDup(6, vbTab)))
        Dim addAccount As usercontrols_add_account_ascx = Me.__BuildControladd_account()
        parser.AddParsedSubObject(addAccount)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(6, vbTab) & "<br />" & vbCrLf & StrDup(6, vbTab)))
        Dim addItem As usercontrols_add_item_ascx = Me.__BuildControladd_item()
        parser.AddParsedSubObject(addItem)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & StrDup(5, vbTab)))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(__ctrl As ContentControlCollection)
        Dim content As ContentControl = Me.__BuildControl__control5()
        __ctrl.Add(content)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlASPxCallbackPanel1() As BootstrapCallbackPanel
        Dim ctrl As New BootstrapCallbackPanel()
        Me.ASPxCallbackPanel1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ApplyStyleSheetThemeInternal()
        ctrl.ID = "ASPxCallbackPanel1"
        ctrl.ClientInstanceName = "ASPxCallbackPanel1"
        Me.__BuildControl__control3(ctrl.ClientSideEvents)
        Me.__BuildControl__control4(ctrl.ContentCollection)
        ' One server handler serves every PerformCallback on the panel, whatever argument it
        ' carries.
        RemoveHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        AddHandler ctrl.Callback, AddressOf MyBase.ASPxCallbackPanel1_Callback
        Return ctrl
    End Function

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
    Private Function __BuildControl__control143() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "user_id"
        param.SessionField = "user_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control144() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "session_id"
        param.SessionField = "session_id"
        ' No Type is set, so session_id is passed as a string. A missing session value becomes the
        ' text "-1".
        param.DefaultValue = "-1"
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "round_"
        param.SessionField = "round_"
        ' Number of decimal places for every round() in the grid query. The default is 5 when the
        ' session has no round_.
        param.DefaultValue = "5"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control142(__ctrl As ParameterCollection)
        Dim userParam As SessionParameter = Me.__BuildControl__control143()
        __ctrl.Add(userParam)
        Dim sessionParam As SessionParameter = Me.__BuildControl__control144()
        __ctrl.Add(sessionParam)
        Dim roundParam As SessionParameter = Me.__BuildControl__control145()
        __ctrl.Add(roundParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_gv() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_gv = ctrl
        ctrl.ID = "SqlDataSource_gv"
        ' Grid rows come from the items_temp scratch rows of the current user_id and session_id,
        ' not from the saved offer lines. Every amount is rounded to @round_ places (5 when the
        ' session has none). item_price is the per-unit price times the unit factor u_val, and
        ' item_total is qty times that. For example, qty 3, price 2.5 and u_val 12 give item_price
        ' 30 and item_total 90.
        ctrl.SelectCommand = "select a.no_ id,a.item_id" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & ",round(a.qty,@round_) qty" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & ",round(a.price,@round_) price," & vbCrLf &
            "round(a.price*a.u_val,@round_) item_price," & vbCrLf &
            "round(a.qty*a.price*a.u_val,@round_) item_total," & vbCrLf &
            "(select name from units where id=a.unit_id) unit_id," & vbCrLf &
            "        (select barcode from items where id=a.item_id) barcode," & vbCrLf &
            "        a.u_val,a.tax_id," & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & "round((select tax_type_id from tax where id=a.tax_id)*a.t_val,@round_) t_val,a.remark," & vbCrLf &
            "        a.discount_id,round(a.d_val,@round_) d_val," & vbCrLf &
            "c.id curr_name,c.name curr,a.e_date,COALESCE(a.e_date::text,'') item_date" & vbCrLf &
            "from items_temp a,currency c" & vbCrLf &
            "where  a.curr_id=c.id" & vbCrLf &
            "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
            " order by a.no_ "
        Me.__BuildControl__control142(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control147() As SessionParameter
        Dim param As New SessionParameter()
        param.DefaultValue = "0"
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control146(__ctrl As ParameterCollection)
        Dim compParam As SessionParameter = Me.__BuildControl__control147()
        __ctrl.Add(compParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_items() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_items = ctrl
        ctrl.ID = "SqlDataSource_items"
        ' Items are scoped to the session company. item_id is the key exposed under the grid
        ' column's field name.
        ctrl.SelectCommand = "select id,name,id item_id,barcode from items where comp_id=@comp_id"
        Me.__BuildControl__control146(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control149() As Parameter
        Dim param As New Parameter()
        param.DefaultValue = "0"
        param.Name = "item_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control148(__ctrl As ParameterCollection)
        Dim itemParam As Parameter = Me.__BuildControl__control149()
        __ctrl.Add(itemParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_units() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_units = ctrl
        ctrl.ID = "SqlDataSource_units"
        ' item_id is a plain Parameter with no control or session source. It stays 0, which lists
        ' no units, unless its DefaultValue is set before the select runs.
        ctrl.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf &
            "        where a.unit_id=b.id and  a.item_id=@item_id"
        Me.__BuildControl__control148(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control151() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As SessionParameter
        Dim param As New SessionParameter()
        ' With no offer_tr_id in the session, -1 is used, and the header query looks for an offer
        ' with that id.
        param.Name = "offer_tr_id"
        param.SessionField = "offer_tr_id"
        param.DefaultValue = "-1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control153() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "tr_type"
        param.SessionField = "tr_type"
        param.DefaultValue = "-1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control150(__ctrl As ParameterCollection)
        Dim compParam As SessionParameter = Me.__BuildControl__control151()
        __ctrl.Add(compParam)
        Dim offerParam As SessionParameter = Me.__BuildControl__control152()
        __ctrl.Add(offerParam)
        Dim typeParam As SessionParameter = Me.__BuildControl__control153()
        __ctrl.Add(typeParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource1 = ctrl
        ctrl.ID = "SqlDataSource1"
        ' Loads the offer header for the form layout. Each alias must equal a layout item
        ' FieldName: p_ref_no for the number, p_id for tr_id, curr (the integer currency id) for
        ' the currency combo, and cus_name for the customer combo. Renaming a column silently
        ' leaves that editor empty.
        ctrl.SelectCommand = "select a.id id, " & vbCrLf &
            "        COALESCE((select id::text from customers " & vbCrLf &
            "        where id=a.cus_id and comp_id=a.comp_id),a.param2) b_id," & vbCrLf &
            "        a.date_,a.due_date,a.amount,a.d_amount,a.tax_amount,a.remarks,a.cash_id," & vbCrLf &
            "(select name from customers where id=a.cash_id and comp_id=a.comp_id) fund_name," & vbCrLf &
            "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf &
            "        a.br_id,a.cus_id,COALESCE(a.cus_id::text,a.param2) cus_name,a.discount_id" & vbCrLf &
            "from bills2 a,currency c " & vbCrLf &
            "where " & vbCrLf &
            " a.curr_id=c.id" & vbCrLf &
            "and a.comp_id=@comp_id and a.id=@offer_tr_id and a.tr_type=@tr_type"
        Me.__BuildControl__control150(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control155() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "offer_tr_id"
        param.SessionField = "offer_tr_id"
        param.DefaultValue = "-1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control156() As Parameter
        Dim param As New Parameter()
        param.DefaultValue = "0"
        param.Name = "item_no"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control157() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "br_id"
        param.SessionField = "br_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control158() As Parameter
        Dim param As New Parameter()
        param.Name = "tr_type"
        ' tr_type here is a constant 1, unlike the session-bound tr_type of the header query.
        param.DefaultValue = "1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control159() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "user_id"
        param.SessionField = "user_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control160() As SessionParameter
        Dim param As New SessionParameter()
        param.Name = "session_id"
        param.SessionField = "session_id"
        param.DefaultValue = "-1"
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control161() As Parameter
        Dim param As New Parameter()
        param.DefaultValue = "0"
        param.Name = "item_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control154(__ctrl As ParameterCollection)
        Dim offerParam As SessionParameter = Me.__BuildControl__control155()
        __ctrl.Add(offerParam)
        Dim itemNoParam As Parameter = Me.__BuildControl__control156()
        __ctrl.Add(itemNoParam)
        Dim branchParam As SessionParameter = Me.__BuildControl__control157()
        __ctrl.Add(branchParam)
        Dim typeParam As Parameter = Me.__BuildControl__control158()
        __ctrl.Add(typeParam)
        Dim userParam As SessionParameter = Me.__BuildControl__control159()
        __ctrl.Add(userParam)
        Dim sessionParam As SessionParameter = Me.__BuildControl__control160()
        __ctrl.Add(sessionParam)
        Dim itemParam As Parameter = Me.__BuildControl__control161()
        __ctrl.Add(itemParam)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_end_date() As SqlDataSource
        Dim ctrl As New SqlDataSource()
        Me.SqlDataSource_end_date = ctrl
        ctrl.ID = "SqlDataSource_end_date"
        ' Rows are filtered by item_name = @item_id, so the function's item_name column is matched
        ' against the item key. item_date becomes '' when null, the same form as the grid's
        ' item_date column.
        ctrl.SelectCommand = "select br_id,item_name,item_qty,COALESCE(item_date::text,'') item_date " & vbCrLf &
            "          from get_item_qty_e_date(@offer_tr_id,@item_no,@br_id,@tr_type,false,false,@user_id,@session_id) where item_name=@item_id "
        Me.__BuildControl__control154(ctrl.SelectParameters)
        ctrl.ProviderName = Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(__ctrl As usercontrols_offer_edit_ascx)
        Dim scripts As PlaceHolder = Me.__BuildControl__control2()
        Dim parser As IParserAccessor = __ctrl
        ' The scripts placeholder is the first child, so the bundle tags are written before any
        ' editor markup of this control.
        parser.AddParsedSubObject(scripts)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf &
            vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf &
            vbTab & vbTab & "id=""container"">" & vbCrLf & vbCrLf &
            vbTab & vbTab & "<div class=""col w-100 m-0 p-0"" dir=""rtl"">" & vbCrLf &
            vbTab & vbTab & vbTab))
        Dim callbackPanel As BootstrapCallbackPanel = Me.__BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim hfField As ASPxHiddenField = Me.__BuildControlhf()
        parser.AddParsedSubObject(hfField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim optField As ASPxHiddenField = Me.__BuildControlhf_opt()
        parser.AddParsedSubObject(optField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim trTypeField As ASPxHiddenField = Me.__BuildControlhf_tr_type()
        parser.AddParsedSubObject(trTypeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim endDateField As ASPxHiddenField = Me.__BuildControlhf_end_date()
        parser.AddParsedSubObject(endDateField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim taxIdField As ASPxHiddenField = Me.__BuildControlhf_tax_id()
        parser.AddParsedSubObject(taxIdField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim gridSource As SqlDataSource = Me.__BuildControlSqlDataSource_gv()
        parser.AddParsedSubObject(gridSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim itemsSource As SqlDataSource = Me.__BuildControlSqlDataSource_items()
        parser.AddParsedSubObject(itemsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim unitsSource As SqlDataSource = Me.__BuildControlSqlDataSource_units()
        parser.AddParsedSubObject(unitsSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim offerSource As SqlDataSource = Me.__BuildControlSqlDataSource1()
        parser.AddParsedSubObject(offerSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab))
        Dim endDateSource As SqlDataSource = Me.__BuildControlSqlDataSource_end_date()
        parser.AddParsedSubObject(endDateSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & "</div>" & vbCrLf &
            vbTab & "</div>" & vbCrLf &
            "</div>" & vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base is initialized first, then the whole child tree is built, so every control
        ' exists before Init.
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
