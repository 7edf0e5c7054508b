' Builds the visible control tree of a backup user control on top of the base class
' userControls_backup_db, which supplies the fields each builder fills and the event handlers
' wired here. FrameworkInitialize points the control at a shared string resource and then calls
' __BuildControlTree, which adds static markup, a header user control and a Bootstrap form layout
' in render order. The layout nests a captioned group holding a save button and an upload control,
' followed by an item holding a bold red result label. The button's Click and the upload's
' FileUploadComplete both go to handlers in the base class.
Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_backup_db_ascx
        Inherits Global.userControls_backup_db

        ''' <summary>
        ''' Set once the first instance has read the string resource, so later constructions skip
        ''' the read and reuse the shared value below.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Shared by every instance of the class and handed to SetStringResourcePointer in
        ''' FrameworkInitialize.
        ''' </summary>
        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/backup_db.ascx"
            If Not __initialized Then
                ' Runs only on the first construction of this type; every later instance takes the
                ' cached resource from the shared field.
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Casts the request's profile to DefaultProfile; CType throws InvalidCastException if the
        ''' context holds a profile of another type.
        ''' </summary>
        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Casts the running application object to global_asax, so base code gets typed access; a
        ''' different application type makes CType throw.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlheader_bill_global() As usercontrols_header_bill_global_ascx
            ' Stored in the base class field header_bill_global before it is initialized against
            ' this page, so base code reaches the same instance that is added to the tree.
            Dim control As New usercontrols_header_bill_global_ascx()
            header_bill_global = control
            control.InitializeAsUserControl(Me.Page)
            control.ID = "header_bill_global"
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlbtn_save() As DevExpress.Web.Bootstrap.BootstrapButton
            Dim control As New DevExpress.Web.Bootstrap.BootstrapButton()
            ' Assigning the base field first lets btn_save_Click and other base code refer to this
            ' exact button.
            btn_save = control
            control.ApplyStyleSheetSkin(Me.Page)
            control.ApplyStyleSheetThemeInternal()
            control.ID = "btn_save"
            control.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
            control.Text = "حفظ نسحة احتياطية"
            ' Removing before adding keeps exactly one subscription to btn_save_Click, even if
            ' this builder runs again on the same control; RemoveHandler on a handler that is not
            ' attached does nothing.
            RemoveHandler control.Click, AddressOf MyBase.btn_save_Click
            AddHandler control.Click, AddressOf MyBase.btn_save_Click
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control7() As DevExpress.Web.ContentControl
            Dim control As New DevExpress.Web.ContentControl()
            control.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = control
            ' The literals are whitespace from the markup around the button, so the rendered HTML
            ' keeps that spacing; the button is added between them.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                " & vbCrLf & "                                "))
            Dim button As DevExpress.Web.Bootstrap.BootstrapButton = __BuildControlbtn_save()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control6(__ctrl As DevExpress.Web.ContentControlCollection)
            ' The content control wraps the button so the layout item can host it inside its
            ' ContentCollection.
            Dim control As DevExpress.Web.ContentControl = __BuildControl__control7()
            __ctrl.Add(control)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control5() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            item.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            ' A span of 12 fills the whole Bootstrap 12-column row from the medium breakpoint up,
            ' so the upload item added after it starts on the next row.
            item.ColSpanMd = 12
            __BuildControl__control6(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control11(__ctrl As DevExpress.Web.Bootstrap.BootstrapUploadButtonProperties)
            __ctrl.Text = "اختر الملف"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control12(__ctrl As DevExpress.Web.Bootstrap.BootstrapUploadAdvancedModeSettings)
            ' Shows the chosen files in a list and accepts files dropped onto the control as well
            ' as picked through the browse button.
            __ctrl.EnableFileList = True
            __ctrl.EnableDragAndDrop = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control13(__ctrl As DevExpress.Web.Bootstrap.BootstrapUploadControlValidationSettings)
            ' 4194304 bytes is 4 × 1024 × 1024, that is 4 MiB; a 5,000,000-byte file exceeds it
            ' and fails validation.
            __ctrl.MaxFileSize = 4194304L
            Dim settings As DevExpress.Web.Bootstrap.BootstrapUploadControlValidationSettings = __ctrl
            ' With a one-element array, only names ending in .backup pass; for example data.backup
            ' is accepted and data.bak is not.
            Dim extensions(0) As String
            extensions(0) = ".backup"
            settings.AllowedFileExtensions = extensions
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control14(__ctrl As DevExpress.Web.Bootstrap.BootstrapBrowseButtonProperties)
            ' The browse button doubles as the restore action, drawn with the Bootstrap warning
            ' style to set it apart from the primary save button.
            __ctrl.Text = "إسترجاع نسخة إحتياطية"
            __ctrl.SettingsBootstrap.RenderOption = DevExpress.Web.Bootstrap.BootstrapRenderOption.Warning
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control15(__ctrl As DevExpress.Web.UploadControlClientSideEvents)
            ' Names a client-side script function that the browser calls after each upload
            ' finishes; a function of that name has to exist in the page's script.
            __ctrl.FileUploadComplete = "onUploadControlFileUploadComplete"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlASPxUploadControl2() As DevExpress.Web.Bootstrap.BootstrapUploadControl
            Dim control As New DevExpress.Web.Bootstrap.BootstrapUploadControl()
            ' Assigned to the base field so ASPxUploadControl2_FileUploadComplete and other base
            ' code work with this instance.
            ASPxUploadControl2 = control
            control.ApplyStyleSheetSkin(Me.Page)
            control.ApplyStyleSheetThemeInternal()
            control.ID = "ASPxUploadControl2"
            ' Auto mode together with AutoStartUpload sends the file as soon as it is chosen or
            ' dropped, with no separate upload click.
            control.UploadMode = DevExpress.Web.UploadControlUploadMode.Auto
            control.AutoStartUpload = True
            __BuildControl__control11(control.UploadButton)
            __BuildControl__control12(control.AdvancedModeSettings)
            __BuildControl__control13(control.ValidationSettings)
            __BuildControl__control14(control.BrowseButton)
            __BuildControl__control15(control.ClientSideEvents)
            ' Same remove-then-add pattern as the save button, so the base handler runs once per
            ' completed upload.
            RemoveHandler control.FileUploadComplete, AddressOf MyBase.ASPxUploadControl2_FileUploadComplete
            AddHandler control.FileUploadComplete, AddressOf MyBase.ASPxUploadControl2_FileUploadComplete
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control10() As DevExpress.Web.ContentControl
            Dim control As New DevExpress.Web.ContentControl()
            control.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = control
            ' The line break places the upload control below whatever precedes it inside the item.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                <br />" & vbCrLf & "                                "))
            Dim upload As DevExpress.Web.Bootstrap.BootstrapUploadControl = __BuildControlASPxUploadControl2()
            parser.AddParsedSubObject(upload)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control9(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim control As DevExpress.Web.ContentControl = __BuildControl__control10()
            __ctrl.Add(control)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control8() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            ' The caption is empty and also hidden, so the item takes no label space next to the
            ' upload control.
            item.Caption = ""
            item.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            __BuildControl__control9(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control4(__ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
            ' Items render in the order added: the full-width save item first, then the upload
            ' item.
            Dim firstItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control5()
            __ctrl.Add(firstItem)
            Dim secondItem As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control8()
            __ctrl.Add(secondItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control3() As DevExpress.Web.Bootstrap.BootstrapLayoutGroup
            Dim group As New DevExpress.Web.Bootstrap.BootstrapLayoutGroup()
            ' The group's caption appears as the heading over both the save and upload items.
            group.Caption = "نسخة احتياطية"
            __BuildControl__control4(group.Items)
            Return group
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlresult_out() As DevExpress.Web.ASPxLabel
            Dim control As New DevExpress.Web.ASPxLabel()
            ' Stored in result_out so base code can set its text after an action;
            ' ClientInstanceName exposes it to client script under the same name.
            result_out = control
            control.ApplyStyleSheetSkin(Me.Page)
            control.ApplyStyleSheetThemeInternal()
            control.ID = "result_out"
            control.ClientInstanceName = "result_out"
            control.Font.Bold = True
            control.ForeColor = System.Drawing.Color.Red
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control18() As DevExpress.Web.ContentControl
            Dim control As New DevExpress.Web.ContentControl()
            control.ApplyStyleSheetSkin(Me.Page)
            Dim parser As System.Web.UI.IParserAccessor = control
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim label As DevExpress.Web.ASPxLabel = __BuildControlresult_out()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control17(__ctrl As DevExpress.Web.ContentControlCollection)
            Dim control As DevExpress.Web.ContentControl = __BuildControl__control18()
            __ctrl.Add(control)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control16() As DevExpress.Web.Bootstrap.BootstrapLayoutItem
            Dim item As New DevExpress.Web.Bootstrap.BootstrapLayoutItem()
            ' The name lets code find this item within the layout's item collection.
            item.Name = "result"
            item.ShowCaption = DevExpress.Utils.DefaultBoolean.False
            __BuildControl__control17(item.ContentCollection)
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control2(__ctrl As DevExpress.Web.Bootstrap.BootstrapLayoutItemCollection)
            ' The group is added before the result item, so the label renders below the save and
            ' upload controls.
            Dim group As DevExpress.Web.Bootstrap.BootstrapLayoutGroup = __BuildControl__control3()
            __ctrl.Add(group)
            Dim item As DevExpress.Web.Bootstrap.BootstrapLayoutItem = __BuildControl__control16()
            __ctrl.Add(item)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlASPxFormLayout1() As DevExpress.Web.Bootstrap.BootstrapFormLayout
            Dim control As New DevExpress.Web.Bootstrap.BootstrapFormLayout()
            ' Assigned to ASPxFormLayout1 before its items are built, so the base field refers to
            ' the populated layout.
            ASPxFormLayout1 = control
            control.ApplyStyleSheetSkin(Me.Page)
            control.ApplyStyleSheetThemeInternal()
            control.ID = "ASPxFormLayout1"
            ' Builds the whole item hierarchy into the layout's Items before the layout itself
            ' joins the page tree.
            __BuildControl__control2(control.Items)
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As usercontrols_backup_db_ascx)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' Opens the control with markup held in the shared string resource, located by
            ' position and length rather than as an inline literal; this depends on
            ' FrameworkInitialize setting the resource pointer first.
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(79650, 468, False))
            Dim header As usercontrols_header_bill_global_ascx = __BuildControlheader_bill_global()
            parser.AddParsedSubObject(header)
            ' Closes two div elements that must already be open before the header, then opens the
            ' right-to-left container row and column that hold the form layout.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf & "     " & vbTab & "                </div>" & vbCrLf & "    <div class=""row  w-100 h-100 pt-4"" " & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "id=""container""" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & ">" & vbCrLf & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""col w-100 m-0 p-0"" dir=""rtl""  >" & vbCrLf & vbCrLf & vbCrLf & "                         " & vbCrLf & "                       " & vbCrLf & "  " & vbCrLf & "    "))
            Dim layout As DevExpress.Web.Bootstrap.BootstrapFormLayout = __BuildControlASPxFormLayout1()
            parser.AddParsedSubObject(layout)
            ' Closes the column and container row opened above, plus one further div that has to
            ' be open from earlier markup.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "</div>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            ' The base initialization runs first, then the resource pointer is set, and only then
            ' is the tree built.
            MyBase.FrameworkInitialize()
            ' Must come before __BuildControlTree, because the first child added there reads its
            ' markup from this resource.
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
