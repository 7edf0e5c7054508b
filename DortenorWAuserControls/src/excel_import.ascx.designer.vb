Imports DortenorWA.userControls
Namespace Global.ASP
    Public Class usercontrols_excel_import_ascx
        Inherits Global.userControls_excel_import

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/userControls/excel_import.ascx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
        End Sub

        '''<summary>
        '''Profile property.
        '''</summary>
        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        '''<summary>
        '''ApplicationInstance property.
        '''</summary>
        Protected ReadOnly Property ApplicationInstance() As global_asax
            Get
                Return CType(Me.Context.ApplicationInstance, global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxButton1() As Global.DevExpress.Web.Bootstrap.BootstrapButton
            Dim button As New Global.DevExpress.Web.Bootstrap.BootstrapButton()
            Me.ASPxButton1 = button
            button.ApplyStyleSheetSkin(Me.Page)
            button.ApplyStyleSheetThemeInternal()
            button.ID = "ASPxButton1"
            button.Text = "فتح نموذج ملف الإكسل"
            button.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Primary
            button.CssClasses.Icon = "fa fa-file-excel"
            RemoveHandler button.Command, AddressOf Me.ASPxButton1_Command
            AddHandler button.Command, AddressOf Me.ASPxButton1_Command
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapUploadButtonProperties)
            __ctrl.Text = "رفع الملف"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapUploadAdvancedModeSettings)
            __ctrl.EnableFileList = True
            __ctrl.EnableDragAndDrop = True
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapUploadControlValidationSettings)
            __ctrl.MaxFileSize = 4194304L
            Dim settings As Global.DevExpress.Web.Bootstrap.BootstrapUploadControlValidationSettings = __ctrl
            Dim extensions(1) As String
            extensions(0) = ".xlsx"
            extensions(1) = ".xls"
            settings.AllowedFileExtensions = extensions
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As Global.DevExpress.Web.UploadControlClientSideEvents)
            __ctrl.FileUploadComplete = "function(s, e) {" & vbCrLf & "//ASPxGridView1.Refresh();" & vbTab & vbCrLf & "ASPxGridView1.PerformCallback(1);" & vbCrLf & vbCrLf & "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapBrowseButtonProperties)
            __ctrl.Text = "إختر الملف"
            __ctrl.SettingsBootstrap.RenderOption = Global.DevExpress.Web.Bootstrap.BootstrapRenderOption.Info
            __ctrl.IconCssClass = "fa fa-file-excel-o"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxUploadControl2() As Global.DevExpress.Web.Bootstrap.BootstrapUploadControl
            Dim upload As New Global.DevExpress.Web.Bootstrap.BootstrapUploadControl()
            Me.ASPxUploadControl2 = upload
            upload.ApplyStyleSheetSkin(Me.Page)
            upload.ApplyStyleSheetThemeInternal()
            upload.ID = "ASPxUploadControl2"
            upload.UploadMode = Global.DevExpress.Web.UploadControlUploadMode.Auto
            upload.AutoStartUpload = True
            Me.__BuildControl__control2(upload.UploadButton)
            Me.__BuildControl__control3(upload.AdvancedModeSettings)
            Me.__BuildControl__control4(upload.ValidationSettings)
            Me.__BuildControl__control5(CType(upload, Global.DevExpress.Web.ASPxUploadControl).ClientSideEvents)
            Me.__BuildControl__control6(upload.BrowseButton)
            RemoveHandler upload.FileUploadComplete, AddressOf Me.ASPxUploadControl2_FileUploadComplete
            AddHandler upload.FileUploadComplete, AddressOf Me.ASPxUploadControl2_FileUploadComplete
            Return upload
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxLabel1() As Global.DevExpress.Web.ASPxLabel
            Dim label As New Global.DevExpress.Web.ASPxLabel()
            Me.ASPxLabel1 = label
            label.ApplyStyleSheetSkin(Me.Page)
            label.ApplyStyleSheetThemeInternal()
            label.ID = "ASPxLabel1"
            label.RightToLeft = Global.DevExpress.Utils.DefaultBoolean.True
            label.ClientInstanceName = "label_result"
            label.Text = ""
            label.Font.Bold = True
            label.ForeColor = System.Drawing.Color.Red
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewClientSideEvents)
            __ctrl.EndCallback = "function(s, e) {" & vbCrLf & "if(s.cpFailure)" & vbCrLf & "{" & vbCrLf & "label_result.SetText('*فشلت العملية...قم بإصلاح البيانات ثم ارفع الملف مرة أخرى');" & vbCrLf & "ASPxGridView1.SetVisible(true);" & vbCrLf & "}" & vbTab & vbCrLf & "}"
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "إسم الصنف"
            column.FieldName = "f1"
            column.VisibleIndex = 0
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "مجموعة الصنف"
            column.FieldName = "f2"
            column.VisibleIndex = 1
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "الكمية الإفتتاحية"
            column.FieldName = "f3"
            column.VisibleIndex = 2
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "سعر التكلفة للوحدة"
            column.FieldName = "f4"
            column.VisibleIndex = 3
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn
            Dim column As New Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn()
            column.Caption = "الخطأ"
            column.FieldName = "error"
            column.VisibleIndex = 4
            column.CssClasses.DataCell = "text-danger"
            Return column
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Global.DevExpress.Web.Bootstrap.BootstrapGridViewColumnCollection)
            Dim nameColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control9()
            __ctrl.Add(nameColumn)
            Dim groupColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control10()
            __ctrl.Add(groupColumn)
            Dim quantityColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control11()
            __ctrl.Add(quantityColumn)
            Dim costColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control12()
            __ctrl.Add(costColumn)
            Dim errorColumn As Global.DevExpress.Web.Bootstrap.BootstrapGridViewTextColumn = Me.__BuildControl__control13()
            __ctrl.Add(errorColumn)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlASPxGridView1() As Global.DevExpress.Web.Bootstrap.BootstrapGridView
            Dim grid As New Global.DevExpress.Web.Bootstrap.BootstrapGridView()
            Me.ASPxGridView1 = grid
            grid.ApplyStyleSheetSkin(Me.Page)
            grid.ApplyStyleSheetThemeInternal()
            grid.ID = "ASPxGridView1"
            grid.DataSourceID = "SqlDataSource1"
            grid.AutoGenerateColumns = False
            grid.ClientInstanceName = "ASPxGridView1"
            grid.EnableCallBacks = True
            Me.__BuildControl__control7(grid.ClientSideEvents)
            Me.__BuildControl__control8(grid.Columns)
            RemoveHandler grid.CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
            AddHandler grid.CustomCallback, AddressOf Me.ASPxGridView1_CustomCallback
            Return grid
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As System.Web.UI.WebControls.SessionParameter
            Dim parameter As New System.Web.UI.WebControls.SessionParameter()
            parameter.DefaultValue = "-1"
            parameter.Name = "user_id"
            parameter.SessionField = "user_id"
            parameter.Type = System.TypeCode.Int32
            Return parameter
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As System.Web.UI.WebControls.ParameterCollection)
            Dim parameter As System.Web.UI.WebControls.SessionParameter = Me.__BuildControl__control15()
            __ctrl.Add(parameter)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSqlDataSource1() As System.Web.UI.WebControls.SqlDataSource
            Dim dataSource As New System.Web.UI.WebControls.SqlDataSource()
            Me.SqlDataSource1 = dataSource
            dataSource.ID = "SqlDataSource1"
            dataSource.SelectCommand = "select * from excel_log where user_id=@user_id"
            Me.__BuildControl__control14(dataSource.SelectParameters)
            dataSource.ProviderName = System.Convert.ToString(System.Web.Compilation.ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), System.Globalization.CultureInfo.CurrentCulture)
            Return dataSource
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_excel_import_ascx)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(27650, 316, False))
            Dim button As Global.DevExpress.Web.Bootstrap.BootstrapButton = Me.__BuildControlASPxButton1()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <div class=""col w-50"" dir=""rtl"">" & vbCrLf & "    "))
            Dim upload As Global.DevExpress.Web.Bootstrap.BootstrapUploadControl = Me.__BuildControlASPxUploadControl2()
            parser.AddParsedSubObject(upload)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "   </div>" & vbCrLf & "    " & vbCrLf & "    "))
            Dim label As Global.DevExpress.Web.ASPxLabel = Me.__BuildControlASPxLabel1()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "   <div class=""col"">" & vbCrLf & "    "))
            Dim grid As Global.DevExpress.Web.Bootstrap.BootstrapGridView = Me.__BuildControlASPxGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Dim dataSource As System.Web.UI.WebControls.SqlDataSource = Me.__BuildControlSqlDataSource1()
            parser.AddParsedSubObject(dataSource)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
