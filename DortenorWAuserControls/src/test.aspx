<%@ Page Language="VB" MasterPageFile="~/Main.master" AutoEventWireup="true" CodeFile="test.aspx.vb" Inherits="_Test" %>
<%@ Register src="userControls/add_account.ascx" tagname="add_account" tagprefix="uc1" %>
<%@ Register src="userControls/user_setting.ascx" tagname="user_setting" tagprefix="uc2" %>
<%@ Register src="userControls/users.ascx" tagname="users" tagprefix="uc3" %>
<%@ Register src="userControls/fab1.ascx" tagname="fab1" tagprefix="uc4" %>
<%@ Register src="userControls/account_tree2.ascx" tagname="account_tree2" tagprefix="uc5" %>
<%@ Register src="userControls/footer_bill.ascx" tagname="footer_bill" tagprefix="uc6" %>
<%@ Register src="userControls/invoice.ascx" tagname="invoice" tagprefix="uc7" %>
<%@ Register src="userControls/transactions_opening.ascx" tagname="transactions_opening" tagprefix="uc8" %>
<%@ Register src="userControls/roles2.ascx" tagname="roles2" tagprefix="uc9" %>
<%@ Register src="userControls/info_keyboard.ascx" tagname="info_keyboard" tagprefix="uc10" %>


<%@ Register src="userControls/add_cash_account.ascx" tagname="add_cash_account" tagprefix="uc11" %>
<%@ Register src="userControls/header_bill_global.ascx" tagname="header_bill_global" tagprefix="uc12" %>
<%@ Register src="userControls/add_curr_price_tr.ascx" tagname="add_curr_price_tr" tagprefix="uc13" %>
<%@ Register src="userControls/header_bill.ascx" tagname="header_bill" tagprefix="uc14" %>
<%@ Register src="userControls/roles.ascx" tagname="roles" tagprefix="uc15" %>
<%@ Register src="userControls/account_tree.ascx" tagname="account_tree" tagprefix="uc16" %>
<%@ Register src="userControls/items.ascx" tagname="items" tagprefix="uc17" %>
<%@ Register src="userControls/comp_branch.ascx" tagname="comp_branch" tagprefix="uc18" %>
<%@ Register src="userControls/transactions_doc_in.ascx" tagname="transactions_doc_in" tagprefix="uc19" %>
<%@ Register src="userControls/reports/doc_print.ascx" tagname="doc_print" tagprefix="uc20" %>
<%@ Register src="userControls/currency.ascx" tagname="currency" tagprefix="uc21" %>
<%@ Register src="userControls/add_curr_price.ascx" tagname="add_curr_price" tagprefix="uc22" %>

<asp:Content ID="Content1" ContentPlaceHolderID="MainContent" runat="Server">
    

    
<uc3:users ID="uc_test" runat="server" />


    
    

</asp:Content>
