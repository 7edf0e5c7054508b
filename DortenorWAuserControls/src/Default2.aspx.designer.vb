Option Strict On
Option Explicit On


Partial Public Class _Default2

    '''<summary>
    '''xmlDataSource1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents xmlDataSource1 As Global.System.Web.UI.WebControls.XmlDataSource

    '''<summary>
    '''xmlDataSource2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents xmlDataSource2 As Global.System.Web.UI.WebControls.XmlDataSource

    '''<summary>
    '''xmlDataSource3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents xmlDataSource3 As Global.System.Web.UI.WebControls.XmlDataSource

    '''<summary>
    '''xmlDataSource4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents xmlDataSource4 As Global.System.Web.UI.WebControls.XmlDataSource

    '''<summary>
    '''xmlDataSource5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents xmlDataSource5 As Global.System.Web.UI.WebControls.XmlDataSource

    '''<summary>
    '''ASPxRadioButtonList2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ASPxRadioButtonList2 As Global.DevExpress.Web.Bootstrap.BootstrapMenu

    '''<summary>
    '''app_support control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents app_support As Global.DevExpress.Web.ASPxLabel

    '''<summary>
    '''update_link control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents update_link As Global.DevExpress.Web.Bootstrap.BootstrapButton

    '''<summary>
    '''app_ver control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents app_ver As Global.DevExpress.Web.ASPxLabel

    '''<summary>
    '''info_keyboard control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents info_keyboard As Global.ASP.usercontrols_info_keyboard_ascx
End Class
