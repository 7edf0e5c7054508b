' Sends the browser to another page when a top menu item is clicked, chosen by the item's Name;
' any other name does nothing.
Imports DevExpress.Web.ASPxMenu
Imports DevExpress.Web.Bootstrap
Imports DevExpress.Web.ASPxRoundPanel
Imports DevExpress.Web.ASPxEditors

Partial Class _Default2
    Inherits System.Web.UI.Page

    Protected Sub ASPxRadioButtonList2_ItemClick(source As Object, e As BootstrapMenuItemEventArgs) Handles ASPxRadioButtonList2.ItemClick
        Select Case e.Item.Name
            Case "9"
                ' False leaves the request running through the rest of the page lifecycle instead
                ' of ending it here.
                Response.Redirect("default.aspx?F=1", False)
            Case "8"
                Response.Redirect("OrderList.aspx?F=k3.aspx", False)
        End Select


    End Sub

End Class
