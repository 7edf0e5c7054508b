<%@ Control Language="VB" AutoEventWireup="false" CodeFile="~/userControls/fab1.ascx.vb" Inherits="userControls_fab1" %>
<%@ Register Assembly="DevExpress.Web.Bootstrap.v22.2" Namespace="DevExpress.Web.Bootstrap" TagPrefix="dx" %>
    <meta name="viewport" content="width=device-width, user-scalable=no, maximum-scale=1.0, minimum-scale=1.0" />  

 <asp:PlaceHolder runat="server"><%: System.Web.Optimization.Scripts.Render("~/bundles/js_gv_fab1") %></asp:PlaceHolder>

<div >
    <dx:BootstrapFloatingActionButton ID="fab" runat="server" ClientInstanceName="fab" InitialActionContext="NewRowContext" VerticalMargin="-50" ContainerCssSelector="#container">
        <Items>
            <dx:BootstrapFABAction ActionName="NewRow" Text="إضافة" IconCssClass="fa fa-plus" ContextName="NewRowContext" />
            <dx:BootstrapFABAction ActionName="Cancel" IconCssClass="dxbs-icon dxbs-icon-fab-collapse" ContextName="CancelContext"/>
            <dx:BootstrapFABActionGroup ContextName="FocusedRowContext">
                <Items>
                    <dx:BootstrapFABActionItem ActionName="DeleteRow" IconCssClass="fa fa-trash px-1" />
                    <dx:BootstrapFABActionItem ActionName="EditRow" IconCssClass="fa fa-edit"/>
                </Items>
            </dx:BootstrapFABActionGroup>
             <dx:BootstrapFABActionGroup ContextName="EditingRowContext" Text="الغاء" CollapseIconCssClass="dxbs-icon dxbs-icon-fab-collapse">
                <Items>
                    <dx:BootstrapFABActionItem ActionName="Save" IconCssClass="fa fa-save px-1"/>
                </Items>
            </dx:BootstrapFABActionGroup>
        </Items>
        <ClientSideEvents ActionItemClick="OnActionItemClick" ActionCollapsing="OnActionCollapsing" />
    </dx:BootstrapFloatingActionButton>

</div>
