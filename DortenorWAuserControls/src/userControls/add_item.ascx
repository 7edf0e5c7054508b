<%@ Control Language="VB" AutoEventWireup="true" Inherits="userControls_add_item" %>
<%@ Import Namespace="DevExpress.Web.Bootstrap" %>
<%@ Import Namespace="DevExpress.Data.Filtering" %>

<div>
        <dx:BootstrapCallbackPanel ID="ASPxCallbackPanel2" runat="server" ClientInstanceName="ASPxCallbackPanel2_add_item">
          <ClientSideEvents EndCallback="function(s, e) {
            if(item_click)
            {
            item_click=false;
            ASPxGridView1.Refresh();
            if(index!= -1) 
            {
            ASPxGridView1.AddNewRow();
            var editor_add_item = ASPxGridView1.GetEditor('item_id');
            
            ASPxGridView1.StartEditRow(index );
            }
            }
}" />
<ContentCollection>
    <dx:ContentControl>

<dx:BootstrapPopupControl ID="ASPxPopupControl2" runat="server" ClientInstanceName="pcMain_add_item" HeaderText="إضافة الصنف" AllowDragging="True" CloseAction="CloseButton" PopupHorizontalAlign="WindowCenter" PopupVerticalAlign="WindowCenter" ShowFooter="False" EnableHierarchyRecreation="True" PopupAnimationType="Fade" Modal="True" >
                                <ContentCollection>
<dx:ContentControl>


                <dx:ASPxPanel ID="ASPxPanel1" runat="server" DefaultButton="account_money">
                    <PanelCollection>
                        <dx:PanelContent >
                            <dx:ASPxHiddenField ID="hf_comp_id" runat="server" ClientInstanceName="hf_comp_id"  /> 
                            <br />
                                <dx:BootstrapTextBox ID="acc_name_add" runat="server" ClientInstanceName="acc_name_add" ReadOnly="True" NullText="إسم الصنف" HelpText="إسم الصنف" >
                                <ValidationSettings>
                                <RequiredField IsRequired="true" />

                            </ValidationSettings>


                                </dx:BootstrapTextBox>
                            <br />
                                <dx:BootstrapComboBox ID="acc_parent_add" runat="server" ClientInstanceName="acc_parent_add_item" HelpText="نوع الصنف" ValueField="id" TextField="name"  >
                                <ValidationSettings ValidationGroup="entryGroup_item">
                                <RequiredField IsRequired="true" />

                            </ValidationSettings>


                                </dx:BootstrapComboBox>
                            <br />
                                <dx:BootstrapButton ID="btn_add" ClientInstanceName="btn_add" runat="server" AutoPostBack="False" UseSubmitBehavior="False" Text="إضافة">
                                    <ClientSideEvents Click="function(s, e) {
                                   
	 if(ASPxClientEdit.ValidateGroup('entryGroup_item')) {
add_item(acc_name_add.GetValue(),acc_parent_add_item.GetValue());
            }
}" />
<SettingsBootstrap RenderOption="Primary"></SettingsBootstrap>
                                <CssClasses Icon="fa fa-plus-circle"></CssClasses>
                                </dx:BootstrapButton>
                            

                             </dx:PanelContent>
                        </PanelCollection>
                    </dx:ASPxPanel>

</dx:ContentControl>
                                </ContentCollection>
</dx:BootstrapPopupControl>

                        </dx:ContentControl>
                    </ContentCollection>
                </dx:BootstrapCallbackPanel>
    <asp:SqlDataSource ID="SqlDataSource_item_type" runat="server" 
                    ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
                    SelectCommand ="select id,name from item_type where comp_id=@comp_id">
        <SelectParameters>
        <asp:SessionParameter Name="comp_id" SessionField="comp_id" DefaultValue="-1" Type="Int32" />
        </SelectParameters>
                </asp:SqlDataSource>

</div>
