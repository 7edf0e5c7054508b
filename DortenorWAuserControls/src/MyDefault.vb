' Defines a page theme that gives nine DevExpress Bootstrap control types default property values,
' with most of the settings aimed at the grid view. The constructor fills a dictionary that maps a
' skin key (a control type plus an empty skin ID) to a delegate. ASP.NET reads that dictionary
' through ControlSkins and, for each themed control whose type matches a key, calls the delegate
' with that control. Each delegate casts the control to its type, sets properties and returns it.
' The grid delegate hands out the work to small helpers, each taking one settings sub-object, and
' the theme links no stylesheets of its own.
Imports DortenorWA.userControls
Imports Microsoft.VisualBasic
Imports DevExpress.Web
Namespace Global.ASP
Public Class [MyDefault]
    Inherits System.Web.UI.PageTheme

    ''' <summary>
    ''' Base directory used to resolve relative paths for this theme; it has to match the folder the
    ''' theme lives in under App_Themes.
    ''' </summary>
    Protected Overrides ReadOnly Property AppRelativeTemplateSourceDirectory() As String
        Get
            Return "/App_Themes/MyDefault/"
        End Get
    End Property

    ''' <summary>
    ''' Skin lookup table, filled in the constructor and handed to ASP.NET by ControlSkins; keys are
    ''' the shared skin keys below and values are ControlSkin objects wrapping the build methods.
    ''' </summary>
    Private __controlSkins As System.Collections.Specialized.HybridDictionary
    Private __linkedStyleSheets As String()
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Each key is built once, from a control type and an empty skin ID, so it matches only
    ''' controls of that exact type that leave SkinID unset; the constructor must register each skin
    ''' under the same key for the lookup to find it.
    ''' </summary>
    Private Shared __BuildControl__control2_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapGridView), "")
    Private Shared __BuildControl__control21_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapDateEdit), "")
    Private Shared __BuildControl__control22_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapButton), "")
    Private Shared __BuildControl__control23_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapRadioButtonList), "")
    Private Shared __BuildControl__control25_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapComboBox), "")
    Private Shared __BuildControl__control26_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapFormLayout), "")
    Private Shared __BuildControl__control27_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapHyperLink), "")
    Private Shared __BuildControl__control28_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapSpinEdit), "")
    Private Shared __BuildControl__control29_skinKey As Object = System.Web.UI.PageTheme.CreateSkinKey(GetType(DevExpress.Web.Bootstrap.BootstrapCallbackPanel), "")

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        ' An initial size of nine matches the nine skins registered below.
        Me.__controlSkins = New System.Collections.Specialized.HybridDictionary(9)
        ' Nothing here means this theme adds no linked stylesheets to the page.
        Me.__linkedStyleSheets = Nothing
        ' Each entry pairs a control type with the method that applies its defaults; adding a skin
        ' needs a shared key, an entry here and a build method, all for the same type.
        Me.__controlSkins(__BuildControl__control2_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapGridView), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control2))
        Me.__controlSkins(__BuildControl__control21_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapDateEdit), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control21))
        Me.__controlSkins(__BuildControl__control22_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapButton), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control22))
        Me.__controlSkins(__BuildControl__control23_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapRadioButtonList), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control23))
        Me.__controlSkins(__BuildControl__control25_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapComboBox), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control25))
        Me.__controlSkins(__BuildControl__control26_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapFormLayout), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control26))
        Me.__controlSkins(__BuildControl__control27_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapHyperLink), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control27))
        Me.__controlSkins(__BuildControl__control28_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapSpinEdit), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control28))
        Me.__controlSkins(__BuildControl__control29_skinKey) = New System.Web.UI.ControlSkin(GetType(DevExpress.Web.Bootstrap.BootstrapCallbackPanel), New System.Web.UI.ControlSkinDelegate(AddressOf Me.__BuildControl__control29))
        If Not __initialized Then
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property ControlSkins() As System.Collections.IDictionary
        Get
            Return Me.__controlSkins
        End Get
    End Property

    Protected Overrides ReadOnly Property LinkedStyleSheets() As String()
        Get
            Return Me.__linkedStyleSheets
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control3(ByVal __ctrl As DevExpress.Web.ASPxGridViewContextMenuSettings)

        __ctrl.Enabled = True

    End Sub

    ''' <summary>
    ''' Behavior defaults are a focused row, hover highlighting and a confirmation before deleting;
    ''' control7 sets further properties on the same SettingsBehavior object.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)

        __ctrl.AllowFocusedRow = True
        __ctrl.EnableRowHotTrack = True
        __ctrl.ConfirmDelete = True

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control5(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewSettings)

        __ctrl.ShowHeaderFilterButton = False
        __ctrl.ShowTitlePanel = False

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control6(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewTextSettings)

        __ctrl.ToolbarShowGroupPanel = "false"

    End Sub

    ''' <summary>
    ''' Sorting compares the formatted display text instead of raw values, and grouped rows start
    ''' expanded.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control7(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewBehaviorSettings)

        __ctrl.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        __ctrl.AutoExpandAllGroups = True

    End Sub

    ''' <summary>
    ''' Insert, delete and edit are all allowed by default for grids that take this skin.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewDataSecuritySettings)

        __ctrl.AllowInsert = True
        __ctrl.AllowDelete = True
        __ctrl.AllowEdit = True

    End Sub

    ''' <summary>
    ''' The grid's search reads its text from an editor with this ID instead of its own search box,
    ''' so the ID must stay in step with that editor's ID on each page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control9(ByVal __ctrl As DevExpress.Web.ASPxGridViewSearchPanelSettings)

        __ctrl.CustomEditorID = "tbToolbarSearch"

    End Sub

    ''' <summary>
    ''' When the browser window's inner width is under the limit of 600, data cells are hidden and
    ''' shown instead in an adaptive detail layout with one column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewAdaptivitySettings)

        __ctrl.AdaptivityMode = DevExpress.Web.GridViewAdaptivityMode.HideDataCellsWindowLimit
        __ctrl.HideDataCellsAtWindowInnerWidth = 600
        __ctrl.AdaptiveDetailColumnCount = 1

    End Sub

    ''' <summary>
    ''' Excel export keeps the on-screen layout and formatting and lays out right to left, in line
    ''' with the right-aligned classes used elsewhere in this theme.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control11(ByVal __ctrl As DevExpress.Web.ASPxGridViewExportSettings)

        __ctrl.ExcelExportMode = DevExpress.Export.ExportType.WYSIWYG
        __ctrl.RightToLeft = DevExpress.Utils.DefaultBoolean.True

    End Sub

    ''' <summary>
    ''' CSS classes for parts of the grid: the focused row, the panel heading, the grid's root
    ''' element and the footer row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control12(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCssClasses)

        __ctrl.FocusedRow = "td table-primary"
        __ctrl.PanelHeading = "p-0 p-0 w-100 text-right"
        __ctrl.Control = "GridClass"
        __ctrl.FooterRow = "fw-bold bg-light"

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)

        __ctrl.Text = "إضافة"
        __ctrl.IconCssClass = "fa fa-plus"

    End Sub

    ''' <summary>
    ''' Save and cancel are rendered as real buttons with their own classes, while new, edit and
    ''' delete keep the default render mode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control15(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)

        __ctrl.Text = " حفظ "
        __ctrl.CssClass = "bg-primary text-light mx-2"
        __ctrl.IconCssClass = "fa fa-save px-1"
        __ctrl.RenderMode = DevExpress.Web.GridCommandButtonRenderMode.Button

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control16(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)

        __ctrl.Text = "إلغاء"
        __ctrl.IconCssClass = "fa fa-close"
        __ctrl.RenderMode = DevExpress.Web.GridCommandButtonRenderMode.Button

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control17(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)

        __ctrl.Text = "تعديل"
        __ctrl.IconCssClass = "fa fa-edit"

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control18(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)

        __ctrl.Text = "حذف"
        __ctrl.IconCssClass = "fa fa-trash px-1"

    End Sub

    ''' <summary>
    ''' The preview-changes button has an empty caption and renders as an image only.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control19(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)

        __ctrl.Text = ""
        __ctrl.RenderMode = DevExpress.Web.GridCommandButtonRenderMode.Image

    End Sub

    ''' <summary>
    ''' Hide-preview also renders as an image, with a refresh icon class next to its caption.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control20(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonSettings)

        __ctrl.Text = "تحديث"
        __ctrl.IconCssClass = "fa fa-refresh"
        __ctrl.RenderMode = DevExpress.Web.GridCommandButtonRenderMode.Image

    End Sub

    ''' <summary>
    ''' Applies one helper to each of seven command buttons; each helper sets only the properties it
    ''' names, so anything it leaves out keeps the grid's own default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control13(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapGridViewCommandButtonsSettings)

        Me.__BuildControl__control14(__ctrl.NewButton)
        Me.__BuildControl__control15(__ctrl.UpdateButton)
        Me.__BuildControl__control16(__ctrl.CancelButton)
        Me.__BuildControl__control17(__ctrl.EditButton)
        Me.__BuildControl__control18(__ctrl.DeleteButton)
        Me.__BuildControl__control19(__ctrl.PreviewChangesButton)
        Me.__BuildControl__control20(__ctrl.HidePreviewButton)

    End Sub

    ''' <summary>
    ''' Grid skin: casts the control, then applies each settings group through its helper. The
    ''' helpers write separate properties, so their order does not change the result; control4 and
    ''' control7 both write to SettingsBehavior and together make up its defaults.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control2(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        ' The cast fails for any control of another type; the key registered for this method
        ' limits it to BootstrapGridView controls.
        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapGridView = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapGridView)

        ' Check columns show their checkboxes in batch edit mode even when a cell is not being
        ' edited.
        __ctrl.SettingsEditing.BatchEditSettings.AlwaysShowCheckboxesInCheckColumns = True
        Me.__BuildControl__control3(__ctrl.SettingsContextMenu)
        Me.__BuildControl__control4(__ctrl.SettingsBehavior)
        Me.__BuildControl__control7(__ctrl.SettingsBehavior)
        Me.__BuildControl__control5(__ctrl.Settings)
        Me.__BuildControl__control6(__ctrl.SettingsText)
        Me.__BuildControl__control8(__ctrl.SettingsDataSecurity)
        Me.__BuildControl__control9(__ctrl.SettingsSearchPanel)
        Me.__BuildControl__control10(__ctrl.SettingsAdaptivity)
        Me.__BuildControl__control11(__ctrl.SettingsExport)
        Me.__BuildControl__control12(__ctrl.CssClasses)
        Me.__BuildControl__control13(__ctrl.SettingsCommandButton)

        ' The delegate has to return a control; the same instance comes back, now carrying the
        ' skin's values.
        Return __ctrl

    End Function

    ''' <summary>
    ''' Editing and display share the format yyyy-MM-dd (four-digit year, two-digit month and day),
    ''' so a typed value reads back in the form it is shown. The drop-down button gets a calendar
    ''' icon class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control21(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapDateEdit = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapDateEdit)

        __ctrl.EditFormatString = "yyyy-MM-dd"
        __ctrl.DisplayFormatString = "yyyy-MM-dd"
        __ctrl.CssClasses.IconDropDownButton = "fa fa-calendar"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control22(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapButton = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapButton)


        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control24(ByVal __ctrl As DevExpress.Web.Bootstrap.BootstrapCustomControlSettings)

        __ctrl.IsCustom = True

    End Sub

    ''' <summary>
    ''' Lays the items out in one horizontal row and right-aligns caption and items through the
    ''' t_right and text-right classes, then sets IsCustom in the Bootstrap settings through
    ''' control24.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control23(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapRadioButtonList = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapRadioButtonList)

        __ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
        __ctrl.CssClasses.Caption = "t_right"
        __ctrl.CssClasses.Item = "t_right text-right"
        Me.__BuildControl__control24(__ctrl.SettingsBootstrap)

        Return __ctrl

    End Function

    ''' <summary>
    ''' Only the list items get the t_right class; the editor box keeps its default styling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control25(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapComboBox = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapComboBox)

        __ctrl.CssClasses.Item = "t_right"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control26(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapFormLayout = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapFormLayout)


        Return __ctrl

    End Function

    ''' <summary>
    ''' Links take the text-info class on their root element.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control27(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapHyperLink = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapHyperLink)

        __ctrl.CssClasses.Control = "text-info"

        Return __ctrl

    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapSpinEdit = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapSpinEdit)


        ' An increment of one is set as the default for every themed spin editor.
        __ctrl.Increment = 1D

        Return __ctrl

    End Function

    ''' <summary>
    ''' The root element gets zero padding and margin, so the panel adds no spacing around its
    ''' content.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control29(ByVal ctrl As System.Web.UI.Control) As System.Web.UI.Control

        Dim __ctrl As DevExpress.Web.Bootstrap.BootstrapCallbackPanel = CType((ctrl), DevExpress.Web.Bootstrap.BootstrapCallbackPanel)

        __ctrl.CssClasses.Control = "p-0 m-0"

        Return __ctrl

    End Function

End Class
End Namespace
