' Defines a page theme that skins no controls and only links one stylesheet, style_gv.css from its
' own theme folder, into the pages that use it.
Imports DortenorWA.userControls
Imports Microsoft.VisualBasic
Namespace Global.ASP
Public Class [MyStyle]
    Inherits System.Web.UI.PageTheme

    Protected Overrides ReadOnly Property AppRelativeTemplateSourceDirectory() As String
        Get
            Return "/App_Themes/MyStyle/"
        End Get
    End Property

    Private __controlSkins As System.Collections.Specialized.HybridDictionary
    Private __linkedStyleSheets As String()
    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        ' Size zero: this theme registers no control skins, so ControlSkins returns an empty
        ' dictionary.
        Me.__controlSkins = New System.Collections.Specialized.HybridDictionary(0)
        ' The ~ path is application-relative; ASP.NET resolves it before linking the file into the
        ' page.
        Me.__linkedStyleSheets = New String() {"~/App_Themes/MyStyle/style_gv.css"}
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

End Class
End Namespace
