Imports DortenorWA.userControls
Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Web.Compilation
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Partial Public Class usercontrols_users_ascx
    Inherits Global.userControls_users

    ''' <summary>
    ''' Shared by every instance in the application domain; the first constructor sets it so that
    ''' the string resource is read only once and later instances reuse the cached copy.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the string resource loaded by the first constructor; FrameworkInitialize passes it to
    ''' SetStringResourcePointer so resource-based literal controls in the tree can be cut from it.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Sets the control's app-relative path on each instance, but reads the string resource only
    ''' while __initialized is still False, so only the first instance pays for the read and every
    ''' later one shares the result.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/userControls/users.ascx"
        If Not usercontrols_users_ascx.__initialized Then
            usercontrols_users_ascx.__stringResource = Me.ReadStringResource()
            usercontrols_users_ascx.__initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Supplies the Arabic captions for the grid's edit command and its new-row command;
    ''' __BuildControlgrid applies them to SettingsText before any column is built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As BootstrapGridViewTextSettings)
        __ctrl.CommandEdit = "تعديل"
        __ctrl.CommandNew = "إضافة مستخدم جديد"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As BootstrapGridViewClientSideEvents)
        ' The client script runs on any row double-click and puts that row into edit mode, using
        ' the visible index from the event arguments; s is the grid itself, which is also
        ' reachable from page script as "grid".
        __ctrl.RowDblClick = "function(s, e) {" & vbCrLf & "        s.StartEditRow(e.visibleIndex);" & vbCrLf & "    }"
    End Sub

    ''' <summary>
    ''' Builds the command column that gives each row edit and delete buttons and the header a
    ''' new-row button; VisibleIndex 0 makes it first in display order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As BootstrapGridViewCommandColumn
        Dim column As BootstrapGridViewCommandColumn = New BootstrapGridViewCommandColumn()
        column.ShowEditButton = True
        column.ShowNewButtonInHeader = True
        column.ShowDeleteButton = True
        column.VisibleIndex = 0
        Return column
    End Function

    ''' <summary>
    ''' Hides the id column in the edit form so the key is never typed or changed by hand; the row
    ''' is still identified through the grid's KeyFieldName.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control7(ByVal __ctrl As BootstrapGridColumnEditFormSettings)
        __ctrl.Visible = DevExpress.Utils.DefaultBoolean.False
    End Sub

    ''' <summary>
    ''' The id column is added with VisibleIndex 1 but Visible False, so it takes no place in the
    ''' rendered grid, and __BuildControl__control7 also removes it from the edit form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.FieldName = "id"
        column.Visible = False
        column.VisibleIndex = 1
        Me.__BuildControl__control7(column.SettingsEditForm)
        Return column
    End Function

    ''' <summary>
    ''' Final step of the chain __BuildControl__control8 → 9 → 10 → 11, which reaches the name
    ''' editor's RequiredField pattern, so an empty name fails editor validation before the row is
    ''' sent.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As BootstrapEditorValidationSettings)
        Me.__BuildControl__control11(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As BootstrapTextBoxProperties)
        Me.__BuildControl__control10(__ctrl.ValidationSettings)
    End Sub

    ''' <summary>
    ''' Name column bound to "name"; its text-box properties go through __BuildControl__control9 to
    ''' make the field required.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "الإسم"
        column.FieldName = "name"
        column.VisibleIndex = 2
        Me.__BuildControl__control9(column.PropertiesTextEdit)
        Return column
    End Function

    ''' <summary>
    ''' Required-field rule for the username editor, reached through __BuildControl__control12 → 13
    ''' → 14 → 15.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As BootstrapEditorValidationSettings)
        Me.__BuildControl__control15(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As BootstrapTextBoxProperties)
        Me.__BuildControl__control14(__ctrl.ValidationSettings)
    End Sub

    ''' <summary>
    ''' Username column bound to "username"; like name, it cannot be left empty in the edit form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "المستخدم"
        column.FieldName = "username"
        column.VisibleIndex = 3
        Me.__BuildControl__control13(column.PropertiesTextEdit)
        Return column
    End Function

    ''' <summary>
    ''' Required-field rule for the password editor, reached through __BuildControl__control16 → 17
    ''' → 18 → 19.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal __ctrl As BootstrapEditorValidationSettings)
        Me.__BuildControl__control19(__ctrl.RequiredField)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As BootstrapTextBoxProperties)
        ' Password mode masks what is typed in the edit form; the required rule set below still
        ' applies, so a new or edited row needs a non-empty pw.
        __ctrl.Password = True
        Me.__BuildControl__control18(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "كلمة السر"
        column.FieldName = "pw"
        column.VisibleIndex = 4
        Me.__BuildControl__control17(column.PropertiesTextEdit)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "التلفون"
        column.FieldName = "phone"
        column.VisibleIndex = 5
        Return column
    End Function

    ''' <summary>
    ''' Address column bound to "address"; it has no validation settings, so it is optional in the
    ''' edit form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "العنوان"
        column.FieldName = "address"
        column.VisibleIndex = 6
        Return column
    End Function

    ''' <summary>
    ''' Email column bound to "email"; no format or required check is configured here, so any text
    ''' or an empty value is accepted.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As BootstrapGridViewTextColumn
        Dim column As BootstrapGridViewTextColumn = New BootstrapGridViewTextColumn()
        column.Caption = "الإيميل"
        column.FieldName = "email"
        column.VisibleIndex = 7
        Return column
    End Function

    ''' <summary>
    ''' Builds the check box used inside the is_active column's edit template; its ID "is_active" is
    ''' the key that __ExtractValues__control24 searches for, so the two must stay equal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As BootstrapCheckBox
        Dim checkBox As BootstrapCheckBox = New BootstrapCheckBox()
        checkBox.TemplateControl = Me
        ' The page skin and theme are applied before the explicit property settings below.
        checkBox.ApplyStyleSheetSkin(Me.Page)
        checkBox.ApplyStyleSheetThemeInternal()
        checkBox.ID = "is_active"
        checkBox.Text = ""
        ' With an Integer value type and the strings "1" and "0", a checked box yields the integer
        ' 1 and a cleared box yields 0. Checked False means the box starts cleared unless data
        ' binding supplies a value.
        checkBox.ValueType = GetType(Integer)
        checkBox.Checked = False
        checkBox.ValueCheckedString = "1"
        checkBox.ValueUncheckedString = "0"
        ' Hooks data binding so the box takes the current row's is_active value each time the edit
        ' template is bound.
        AddHandler checkBox.DataBinding, AddressOf Me.__DataBinding__control25
        Return checkBox
    End Function

    ''' <summary>
    ''' When the template binds and a data item is in scope, Eval("is_active") copies the row's
    ''' stored value into the box; with no data item the box keeps its cleared default. The
    ''' container local is not read afterwards.
    ''' </summary>
    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
        Dim checkBox As BootstrapCheckBox = CType(sender, BootstrapCheckBox)
        Dim container As DevExpress.Web.GridViewEditItemTemplateContainer = CType(checkBox.BindingContainer, DevExpress.Web.GridViewEditItemTemplateContainer)
        If Me.Page.GetDataItem() IsNot Nothing Then
            checkBox.Value = MyBase.Eval("is_active")
        End If
    End Sub

    ''' <summary>
    ''' Template body for the is_active edit cell: the check box is wrapped in a div whose Bootstrap
    ''' flex classes align it to the start of the cell. The grid calls this each time it
    ''' instantiates the template.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""col d-flex justify-content-start""  >" & vbCrLf & "                "))
        Dim checkBox As BootstrapCheckBox = Me.__BuildControl__control25()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Collects the edited value: finds the box by its ID and returns a one-entry dictionary keyed
    ''' "is_active" holding 1 or 0. If no such control is found, the dictionary comes back empty and
    ''' the template contributes no is_active value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control24(ByVal __container As Control) As IOrderedDictionary
        Dim checkBox As BootstrapCheckBox = CType(__container.FindControl("is_active"), BootstrapCheckBox)
        Dim values As OrderedDictionary = New OrderedDictionary()
        If checkBox IsNot Nothing Then
            values("is_active") = checkBox.Value
        End If
        Return values
    End Function

    ''' <summary>
    ''' Check column for is_active; the CompiledBindableTemplateBuilder pairs the build method with
    ''' the extract method, so the same template both renders the check box and returns its value
    ''' for insert and update.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As BootstrapGridViewCheckColumn
        Dim column As BootstrapGridViewCheckColumn = New BootstrapGridViewCheckColumn()
        column.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control24))
        column.Caption = "مفعل"
        ' FieldName links this column to the is_active select column and to the parameters named
        ' is_active in the insert and update statements.
        column.FieldName = "is_active"
        column.VisibleIndex = 8
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        ' When the company selection changes in the browser, the combo box passes itself to a page
        ' script function named OnCountryChanged.
        __ctrl.SelectedIndexChanged = "function(s, e) { OnCountryChanged(s); }"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal __ctrl As BootstrapEditorValidationSettings)
        Me.__BuildControl__control30(__ctrl.RequiredField)
    End Sub

    ''' <summary>
    ''' Company editor: items come from SqlDataSource_comp, showing each company's name and keeping
    ''' its id as the value, so a row's comp_id is shown as the company name.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        ' Must equal the ID given in __BuildControlSqlDataSource_comp; the session filter applied
        ' there limits which companies appear in the list.
        __ctrl.DataSourceID = "SqlDataSource_comp"
        __ctrl.EnableSynchronization = DevExpress.Utils.DefaultBoolean.False
        Me.__BuildControl__control28(CType(__ctrl, DevExpress.Web.ComboBoxProperties).ClientSideEvents)
        Me.__BuildControl__control29(__ctrl.ValidationSettings)
    End Sub

    ''' <summary>
    ''' Company column bound to comp_id, which the users select takes from a.id through the user's
    ''' branch; neither the insert nor the update statement has a comp_id parameter, so this choice
    ''' is not written to users.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As BootstrapGridViewComboBoxColumn
        Dim column As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        column.Caption = "الشركة"
        column.FieldName = "comp_id"
        ' VisibleIndex 10 shows company after role (9), even though role is added to the
        ' collection later; display order follows VisibleIndex, not the order of addition.
        column.VisibleIndex = 10
        Me.__BuildControl__control27(column.PropertiesComboBox)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As DevExpress.Web.ComboBoxClientSideEvents)
        ' After each callback of the branch combo box finishes, the client runs the page script
        ' function named OnEndCallback.
        __ctrl.EndCallback = "OnEndCallback"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As BootstrapEditorValidationSettings)
        Me.__BuildControl__control35(__ctrl.RequiredField)
    End Sub

    ''' <summary>
    ''' Branch editor: items come from SqlDataSource_branches, showing the name and keeping id as
    ''' the value, which becomes the row's br_id.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control32(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        __ctrl.DataSourceID = "SqlDataSource_branches"
        __ctrl.EnableSynchronization = DevExpress.Utils.DefaultBoolean.False
        ' Integer value type makes the selected branch an Integer, matching the Int32 br_id
        ' parameter of the update statement.
        CType(__ctrl, DevExpress.Web.ComboBoxProperties).ValueType = GetType(Integer)
        ' Callback mode lets the combo box get its items from the server through callbacks, which
        ' is why an EndCallback client handler is attached below.
        __ctrl.EnableCallbackMode = True
        Me.__BuildControl__control33(CType(__ctrl, DevExpress.Web.ComboBoxProperties).ClientSideEvents)
        Me.__BuildControl__control34(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As BootstrapGridViewComboBoxColumn
        Dim column As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        ' Branch column bound to br_id; it is required, and through the inner join in the users
        ' select it decides which company a user is listed under.
        column.Caption = "الفرع"
        column.FieldName = "br_id"
        column.VisibleIndex = 11
        Me.__BuildControl__control32(column.PropertiesComboBox)
        Return column
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As DevExpress.Web.RequiredFieldValidationPattern)
        __ctrl.IsRequired = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control38(ByVal __ctrl As BootstrapEditorValidationSettings)
        Me.__BuildControl__control39(__ctrl.RequiredField)
    End Sub

    ''' <summary>
    ''' Role editor: items come from SqlDataSource_roles, ordered by id, with name shown and id kept
    ''' as role_id; a role is required.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control37(ByVal __ctrl As BootstrapComboBoxProperties)
        __ctrl.DataSourceID = "SqlDataSource_roles"
        __ctrl.TextField = "name"
        __ctrl.ValueField = "id"
        Me.__BuildControl__control38(__ctrl.ValidationSettings)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As BootstrapGridViewComboBoxColumn
        Dim column As BootstrapGridViewComboBoxColumn = New BootstrapGridViewComboBoxColumn()
        column.Caption = "إسم الصلاحية"
        column.FieldName = "role_id"
        ' VisibleIndex 9 places role before company (10) and branch (11) in display order.
        column.VisibleIndex = 9
        Me.__BuildControl__control37(column.PropertiesComboBox)
        Return column
    End Function

    ''' <summary>
    ''' Builds the all_br check box, configured like the is_active one: integer 1 when checked, 0
    ''' when cleared. Its ID must match the lookup in __ExtractValues__control41.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As BootstrapCheckBox
        Dim checkBox As BootstrapCheckBox = New BootstrapCheckBox()
        checkBox.TemplateControl = Me
        checkBox.ApplyStyleSheetSkin(Me.Page)
        checkBox.ApplyStyleSheetThemeInternal()
        checkBox.ID = "all_br"
        checkBox.Text = ""
        checkBox.ValueType = GetType(Integer)
        checkBox.Checked = False
        checkBox.ValueCheckedString = "1"
        checkBox.ValueUncheckedString = "0"
        AddHandler checkBox.DataBinding, AddressOf Me.__DataBinding__control42
        Return checkBox
    End Function

    ''' <summary>
    ''' Fills the all_br box from the row being edited when a data item is in scope; otherwise it
    ''' stays cleared, so a new row starts with 0.
    ''' </summary>
    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
        Dim checkBox As BootstrapCheckBox = CType(sender, BootstrapCheckBox)
        Dim container As DevExpress.Web.GridViewEditItemTemplateContainer = CType(checkBox.BindingContainer, DevExpress.Web.GridViewEditItemTemplateContainer)
        If Me.Page.GetDataItem() IsNot Nothing Then
            checkBox.Value = MyBase.Eval("all_br")
        End If
    End Sub

    ''' <summary>
    ''' Template body for the all_br edit cell, wrapping the check box in the same start-aligned
    ''' flex div as is_active.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""col d-flex justify-content-start""  >" & vbCrLf & "                "))
        Dim checkBox As BootstrapCheckBox = Me.__BuildControl__control42()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Returns {"all_br": 1 or 0} from the edit template, or an empty dictionary if the check box
    ''' is not found in the container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control41(ByVal __container As Control) As IOrderedDictionary
        Dim checkBox As BootstrapCheckBox = CType(__container.FindControl("all_br"), BootstrapCheckBox)
        Dim values As OrderedDictionary = New OrderedDictionary()
        If checkBox IsNot Nothing Then
            values("all_br") = checkBox.Value
        End If
        Return values
    End Function

    ''' <summary>
    ''' all_br column whose template builder pairs __BuildControl__control41 and
    ''' __ExtractValues__control41 for rendering and value extraction.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As BootstrapGridViewCheckColumn
        Dim column As BootstrapGridViewCheckColumn = New BootstrapGridViewCheckColumn()
        column.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control41), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control41))
        column.Caption = "صلاحية الفروع"
        column.FieldName = "all_br"
        ' VisibleIndex 13 makes this the last displayed column, although it is added to the
        ' collection before admin_br (12).
        column.VisibleIndex = 13
        Return column
    End Function

    ''' <summary>
    ''' Builds the admin_br check box with the same integer 1/0 mapping; its ID must match the
    ''' lookup in __ExtractValues__control44.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As BootstrapCheckBox
        Dim checkBox As BootstrapCheckBox = New BootstrapCheckBox()
        checkBox.TemplateControl = Me
        checkBox.ApplyStyleSheetSkin(Me.Page)
        checkBox.ApplyStyleSheetThemeInternal()
        checkBox.ID = "admin_br"
        checkBox.Text = ""
        checkBox.ValueType = GetType(Integer)
        checkBox.Checked = False
        checkBox.ValueCheckedString = "1"
        checkBox.ValueUncheckedString = "0"
        AddHandler checkBox.DataBinding, AddressOf Me.__DataBinding__control45
        Return checkBox
    End Function

    ''' <summary>
    ''' Copies the row's admin_br value into the box during template binding when a data item is in
    ''' scope; otherwise the box stays cleared.
    ''' </summary>
    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As EventArgs)
        Dim checkBox As BootstrapCheckBox = CType(sender, BootstrapCheckBox)
        Dim container As DevExpress.Web.GridViewEditItemTemplateContainer = CType(checkBox.BindingContainer, DevExpress.Web.GridViewEditItemTemplateContainer)
        If Me.Page.GetDataItem() IsNot Nothing Then
            checkBox.Value = MyBase.Eval("admin_br")
        End If
    End Sub

    ''' <summary>
    ''' Template body for the admin_br edit cell, using the same start-aligned wrapper div as the
    ''' other check boxes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control44(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""col d-flex justify-content-start""  >" & vbCrLf & "                "))
        Dim checkBox As BootstrapCheckBox = Me.__BuildControl__control45()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "            "))
    End Sub

    ''' <summary>
    ''' Returns {"admin_br": 1 or 0} from the edit template, or an empty dictionary when the check
    ''' box cannot be found.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Function __ExtractValues__control44(ByVal __container As Control) As IOrderedDictionary
        Dim checkBox As BootstrapCheckBox = CType(__container.FindControl("admin_br"), BootstrapCheckBox)
        Dim values As OrderedDictionary = New OrderedDictionary()
        If checkBox IsNot Nothing Then
            values("admin_br") = checkBox.Value
        End If
        Return values
    End Function

    ''' <summary>
    ''' admin_br column with its bindable edit template; shown at VisibleIndex 12, just before
    ''' all_br.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As BootstrapGridViewCheckColumn
        Dim column As BootstrapGridViewCheckColumn = New BootstrapGridViewCheckColumn()
        column.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control44), New ExtractTemplateValuesMethod(AddressOf Me.__ExtractValues__control44))
        column.Caption = "مدير الفرع"
        column.FieldName = "admin_br"
        column.VisibleIndex = 12
        Return column
    End Function

    ''' <summary>
    ''' Adds fourteen columns to the grid. Addition order fixes their place in the collection, while
    ''' display order comes from each VisibleIndex: 0 command, 1 hidden id, 2 to 8 name through
    ''' is_active, 9 role, 10 company, 11 branch, 12 branch admin, 13 all branches.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As BootstrapGridViewColumnCollection)
        Dim commandColumn As BootstrapGridViewCommandColumn = Me.__BuildControl__control5()
        __ctrl.Add(commandColumn)
        Dim idColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control6()
        __ctrl.Add(idColumn)
        Dim nameColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control8()
        __ctrl.Add(nameColumn)
        Dim usernameColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control12()
        __ctrl.Add(usernameColumn)
        Dim passwordColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control16()
        __ctrl.Add(passwordColumn)
        Dim phoneColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control20()
        __ctrl.Add(phoneColumn)
        Dim addressColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control21()
        __ctrl.Add(addressColumn)
        Dim emailColumn As BootstrapGridViewTextColumn = Me.__BuildControl__control22()
        __ctrl.Add(emailColumn)
        Dim activeColumn As BootstrapGridViewCheckColumn = Me.__BuildControl__control23()
        __ctrl.Add(activeColumn)
        Dim companyColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control26()
        __ctrl.Add(companyColumn)
        Dim branchColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control31()
        __ctrl.Add(branchColumn)
        Dim roleColumn As BootstrapGridViewComboBoxColumn = Me.__BuildControl__control36()
        __ctrl.Add(roleColumn)
        Dim allBranchesColumn As BootstrapGridViewCheckColumn = Me.__BuildControl__control40()
        __ctrl.Add(allBranchesColumn)
        Dim branchAdminColumn As BootstrapGridViewCheckColumn = Me.__BuildControl__control43()
        __ctrl.Add(branchAdminColumn)
    End Sub

    ''' <summary>
    ''' Builds the users grid and stores it in the grid field first, so members of the base class
    ''' can reach it; with AutoGenerateColumns False, only the columns built in
    ''' __BuildControl__control4 appear.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlgrid() As BootstrapGridView
        Dim gridView As BootstrapGridView = New BootstrapGridView()
        Me.grid = gridView
        gridView.ApplyStyleSheetSkin(Me.Page)
        gridView.ApplyStyleSheetThemeInternal()
        gridView.ID = "grid"
        gridView.AutoGenerateColumns = False
        ' Must equal the ID set in __BuildControlSqlDataSource1; select, insert, update and delete
        ' for the grid all run through that data source.
        gridView.DataSourceID = "SqlDataSource1"
        ' With id as the key field, the grid identifies each row by id, which supplies the @id
        ' value for the update and delete statements.
        gridView.KeyFieldName = "id"
        ' Makes the grid reachable from page script under the name "grid".
        gridView.ClientInstanceName = "grid"
        Me.__BuildControl__control2(gridView.SettingsText)
        Me.__BuildControl__control3(gridView.ClientSideEvents)
        Me.__BuildControl__control4(gridView.Columns)
        ' Removing each base-class handler before adding it leaves CellEditorInitialize,
        ' InitNewRow and RowValidating each with exactly one subscription on this grid.
        RemoveHandler gridView.CellEditorInitialize, AddressOf MyBase.grid_CellEditorInitialize
        AddHandler gridView.CellEditorInitialize, AddressOf MyBase.grid_CellEditorInitialize
        RemoveHandler gridView.InitNewRow, AddressOf MyBase.grid_InitNewRow
        AddHandler gridView.InitNewRow, AddressOf MyBase.grid_InitNewRow
        RemoveHandler gridView.RowValidating, AddressOf MyBase.grid_RowValidating
        AddHandler gridView.RowValidating, AddressOf MyBase.grid_RowValidating
        Return gridView
    End Function

    ''' <summary>
    ''' Roles source with no parameters: it lists every role by id for the role combo box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_roles() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        Me.SqlDataSource_roles = dataSource
        dataSource.ID = "SqlDataSource_roles"
        dataSource.SelectCommand = "select id,name from roles order by id"
        ' The provider name is read from the connection string entry named "ConnectionString"; all
        ' four data sources in this control use the same entry.
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    ''' <summary>
    ''' Reads Session("comp_id") as an Int32 when the companies query runs; if the session has no
    ''' such entry, -1 is used instead.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As SessionParameter
        Dim parameter As SessionParameter = New SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    ''' <summary>
    ''' Reads Session("user_id") as an Int32 for the companies query, defaulting to -1 when the
    ''' entry is missing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As SessionParameter
        Dim parameter As SessionParameter = New SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As ParameterCollection)
        Dim companyParameter As SessionParameter = Me.__BuildControl__control47()
        __ctrl.Add(companyParameter)
        Dim userParameter As SessionParameter = Me.__BuildControl__control48()
        __ctrl.Add(userParameter)
    End Sub

    ''' <summary>
    ''' Companies source for the company combo box, filtered by the session values added in
    ''' __BuildControl__control46.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_comp() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        Me.SqlDataSource_comp = dataSource
        dataSource.ID = "SqlDataSource_comp"
        ' Example: user_id 0 makes 0=@user_id true, so every company is listed; user_id 7 with
        ' comp_id 3 lists only company 3; with both session entries missing, both become -1 and
        ' only a company with id -1 could match.
        dataSource.SelectCommand = "select id,name from companies where id=@comp_id or 0=@user_id order by id"
        Me.__BuildControl__control46(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    ''' <summary>
    ''' The users select gets its own comp_id parameter with the same session key and default of -1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As SessionParameter
        Dim parameter As SessionParameter = New SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "comp_id"
        parameter.SessionField = "comp_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As SessionParameter
        Dim parameter As SessionParameter = New SessionParameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "user_id"
        parameter.SessionField = "user_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    ''' <summary>
    ''' Adds comp_id and user_id to the users select; they drive the same company-or-user-0 filter
    ''' used for the companies list.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control49(ByVal __ctrl As ParameterCollection)
        Dim companyParameter As SessionParameter = Me.__BuildControl__control50()
        __ctrl.Add(companyParameter)
        Dim userParameter As SessionParameter = Me.__BuildControl__control51()
        __ctrl.Add(userParameter)
    End Sub

    ''' <summary>
    ''' Update parameters from here to __BuildControl__control64 carry only a name, except role_id,
    ''' br_id and id, which are typed Int32; each name matches a placeholder in UpdateCommand.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "name"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "username"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "pw"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "phone"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "address"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "email"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "is_active"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "role_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "br_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "all_br"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "admin_br"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    ''' <summary>
    ''' Fills UpdateParameters in the order of the UpdateCommand placeholders, ending with id for
    ''' the where clause; the grid's edited values and row key supply their values.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(ByVal __ctrl As ParameterCollection)
        Dim nameParameter As Parameter = Me.__BuildControl__control53()
        __ctrl.Add(nameParameter)
        Dim usernameParameter As Parameter = Me.__BuildControl__control54()
        __ctrl.Add(usernameParameter)
        Dim passwordParameter As Parameter = Me.__BuildControl__control55()
        __ctrl.Add(passwordParameter)
        Dim phoneParameter As Parameter = Me.__BuildControl__control56()
        __ctrl.Add(phoneParameter)
        Dim addressParameter As Parameter = Me.__BuildControl__control57()
        __ctrl.Add(addressParameter)
        Dim emailParameter As Parameter = Me.__BuildControl__control58()
        __ctrl.Add(emailParameter)
        Dim activeParameter As Parameter = Me.__BuildControl__control59()
        __ctrl.Add(activeParameter)
        Dim roleParameter As Parameter = Me.__BuildControl__control60()
        __ctrl.Add(roleParameter)
        Dim branchParameter As Parameter = Me.__BuildControl__control61()
        __ctrl.Add(branchParameter)
        Dim allBranchesParameter As Parameter = Me.__BuildControl__control62()
        __ctrl.Add(allBranchesParameter)
        Dim branchAdminParameter As Parameter = Me.__BuildControl__control63()
        __ctrl.Add(branchAdminParameter)
        Dim idParameter As Parameter = Me.__BuildControl__control64()
        __ctrl.Add(idParameter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    ''' <summary>
    ''' Delete needs only the Int32 id, which comes from the grid's KeyFieldName.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(ByVal __ctrl As ParameterCollection)
        Dim idParameter As Parameter = Me.__BuildControl__control66()
        __ctrl.Add(idParameter)
    End Sub

    ''' <summary>
    ''' Insert parameters from here to __BuildControl__control78 carry only a name; unlike the
    ''' update set, role_id and br_id are not typed Int32 here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "name"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "username"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "pw"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "phone"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "address"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "email"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "is_active"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "role_id"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "br_id"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "all_br"
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.Name = "admin_br"
        Return parameter
    End Function

    ''' <summary>
    ''' Fills InsertParameters for every column of the insert statement; id is absent because the
    ''' insert does not list it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As ParameterCollection)
        Dim nameParameter As Parameter = Me.__BuildControl__control68()
        __ctrl.Add(nameParameter)
        Dim usernameParameter As Parameter = Me.__BuildControl__control69()
        __ctrl.Add(usernameParameter)
        Dim passwordParameter As Parameter = Me.__BuildControl__control70()
        __ctrl.Add(passwordParameter)
        Dim phoneParameter As Parameter = Me.__BuildControl__control71()
        __ctrl.Add(phoneParameter)
        Dim addressParameter As Parameter = Me.__BuildControl__control72()
        __ctrl.Add(addressParameter)
        Dim emailParameter As Parameter = Me.__BuildControl__control73()
        __ctrl.Add(emailParameter)
        Dim activeParameter As Parameter = Me.__BuildControl__control74()
        __ctrl.Add(activeParameter)
        Dim roleParameter As Parameter = Me.__BuildControl__control75()
        __ctrl.Add(roleParameter)
        Dim branchParameter As Parameter = Me.__BuildControl__control76()
        __ctrl.Add(branchParameter)
        Dim allBranchesParameter As Parameter = Me.__BuildControl__control77()
        __ctrl.Add(allBranchesParameter)
        Dim branchAdminParameter As Parameter = Me.__BuildControl__control78()
        __ctrl.Add(branchAdminParameter)
    End Sub

    ''' <summary>
    ''' Users source behind the grid: it defines the select, update, insert and delete statements,
    ''' and __BuildControl__control49, 52, 65 and 67 supply their parameters.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        Me.SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        ' Inner joins across companies, branches, users and roles, so a user whose br_id or
        ' role_id has no matching row is not listed. Example: user_id 0 lists all users; otherwise
        ' only users whose branch belongs to the session's comp_id. Rows are sorted by username.
        dataSource.SelectCommand = "select c.id,c.name ,c.username,c.pw ," & vbCrLf &
            "c.gsm phone,c.address,c.email,c.is_active," & vbCrLf &
            "d.name role_name,a.name comp_name,b.name br_name,a.id comp_id,b.id br_id,d.id role_id," & vbCrLf &
            "        c.all_br,c.admin_br" & vbCrLf &
            "from companies a,branches b ,users c,roles d" & vbCrLf &
            "where a.id=b.comp_id " & vbCrLf &
            "and b.id=c.br_id" & vbCrLf &
            "and c.role_id=d.id" & vbCrLf &
            "        and (b.comp_id=@comp_id or 0=@user_id)" & vbCrLf &
            "order by c.username"
        ' md5 is applied in SQL to whatever @pw holds, and @phone is written into column gsm;
        ' comp_id is not updated because a user's company follows from br_id.
        dataSource.UpdateCommand = "update users set name=@name,username=@username,pw=md5(@pw),gsm=@phone,address=@address,email=@email,is_active=@is_active," & vbCrLf &
            "        role_id=@role_id,br_id=@br_id,all_br=@all_br,admin_br=@admin_br where id=@id"
        ' Inserts a user with the same column mapping as the update: the password is stored as
        ' md5(@pw) and the phone as gsm; id is not in the column list.
        dataSource.InsertCommand = "insert into users(name,username,pw,gsm,address,email,is_active,role_id,br_id,all_br,admin_br)" & vbCrLf &
            "         values(@name,@username,md5(@pw),@phone,@address,@email,@is_active,@role_id,@br_id,@all_br,@admin_br)"
        ' Deletes by id alone, so the row key from the grid must reach @id.
        dataSource.DeleteCommand = "delete from users where id=@id"
        ' Parameter sets are attached per statement: select from __BuildControl__control49, update
        ' from 52, delete from 65 and insert from 67.
        Me.__BuildControl__control49(dataSource.SelectParameters)
        Me.__BuildControl__control52(dataSource.UpdateParameters)
        Me.__BuildControl__control65(dataSource.DeleteParameters)
        Me.__BuildControl__control67(dataSource.InsertParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    ''' <summary>
    ''' Branch filter parameters are plain Parameters with a default of -1; nothing in this class
    ''' sets their values.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "comp_id"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control81() As Parameter
        Dim parameter As Parameter = New Parameter()
        parameter.DefaultValue = "-1"
        parameter.Name = "comp_id2"
        parameter.Type = TypeCode.Int32
        Return parameter
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control79(ByVal __ctrl As ParameterCollection)
        Dim companyParameter As Parameter = Me.__BuildControl__control80()
        __ctrl.Add(companyParameter)
        Dim secondCompanyParameter As Parameter = Me.__BuildControl__control81()
        __ctrl.Add(secondCompanyParameter)
    End Sub

    ''' <summary>
    ''' Branches source for the branch combo box, filtered through comp_id and comp_id2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSqlDataSource_branches() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        Me.SqlDataSource_branches = dataSource
        dataSource.ID = "SqlDataSource_branches"
        ' Example: comp_id2 at its default of -1 makes -1=@comp_id2 true, so every branch is
        ' listed; comp_id2 = 0 with comp_id = 4 lists only branches of company 4. id is also
        ' returned a second time under the name br_id.
        dataSource.SelectCommand = "select id,name,id br_id from branches where (comp_id=@comp_id or -1=@comp_id2)  order by id"
        Me.__BuildControl__control79(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    ''' <summary>
    ''' Adds the children in order: a literal taken from the shared string resource, the grid, then
    ''' the roles, companies, users and branches data sources separated by whitespace literals, and
    ''' finally a literal holding the closing div tags.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_users_ascx)
        Dim parser As IParserAccessor = __ctrl
        ' This literal is cut from the string resource, so SetStringResourcePointer must already
        ' have run before this call.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36498, 829, True))
        Dim gridView As BootstrapGridView = Me.__BuildControlgrid()
        parser.AddParsedSubObject(gridView)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim rolesSource As SqlDataSource = Me.__BuildControlSqlDataSource_roles()
        parser.AddParsedSubObject(rolesSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim companiesSource As SqlDataSource = Me.__BuildControlSqlDataSource_comp()
        parser.AddParsedSubObject(companiesSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    "))
        Dim usersSource As SqlDataSource = Me.__BuildControlSqlDataSource1()
        parser.AddParsedSubObject(usersSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
        Dim branchesSource As SqlDataSource = Me.__BuildControlSqlDataSource_branches()
        parser.AddParsedSubObject(branchesSource)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "                    </div>" & vbCrLf & "    </div>" & vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Calls the base initialization, points the control at the cached string resource, and only
    ''' then builds the tree, because the first literal in the tree reads from that resource.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(usercontrols_users_ascx.__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
