<%@ Control Language="VB" AutoEventWireup="false" Inherits="userControls_add_curr_price_tr" %>

<div style="position: relative; width: 100%;" class="row">

    <dx:BootstrapCallbackPanel ID="ASPxCallbackPanel_curr_list" ClientInstanceName="ASPxCallbackPanel_curr_list" runat="server" OnCallback="ASPxCallbackPanel_add_curr_Callback">
        <ClientSideEvents EndCallback="function(s, e) {
	//alert(index);
            
        //ASPxGridView1.UpdateEdit(); //duplicate issue
           // remarks.SetText(acc_name_add.GetValue());
}" />

        <ContentCollection>
            <dx:ContentControl runat="server">

                <dx:BootstrapPopupControl ID="pcMain_curr_list" ClientInstanceName="pcMain_curr_list" HeaderText=" سعر الصرف" runat="server" AllowDragging="True" CloseAction="CloseButton"
                    PopupHorizontalAlign="WindowCenter" PopupVerticalAlign="WindowCenter" ShowFooter="False" EnableHierarchyRecreation="True" PopupAnimationType="Fade" Modal="True">
                    <CssClasses Control="col" />
                    <ClientSideEvents
                        PopUp="function(s, e) {	
}"
                        Shown="function(s, e) {
}" />
                    <ContentCollection>
                        <dx:ContentControl runat="server">
                <dx:ASPxPanel ID="ASPxPanel1" runat="server" DefaultButton="account_money">
                    <PanelCollection>
                        <dx:PanelContent runat="server">
                            <dx:ASPxHiddenField ID="hf_bill_id" runat="server" ClientInstanceName="hf_bill_id">
                            </dx:ASPxHiddenField> 
                            
                            <dx:BootstrapGridView ID="ASPxGridView_curr_list" ClientInstanceName="ASPxGridView_curr_list" runat="server" AutoGenerateColumns="False"
                                SettingsBehavior-AllowSort="False" KeyFieldName="id;price" DataSourceID="SqlDataSource1" OnRowUpdating="ASPxGridView_curr_list_RowUpdating">

                                <ClientSideEvents
                                    EndCallback="function(s, e) {
	if(s.cpCurrencyUpdated)
            {
          //  alert(s.cpCurrencyUpdated);
            delete s.cpCurrencyUpdated;
            ASPxGridView1.Refresh();
            }
//focus price
if (s.IsEditing()) {
                var form = s.GetPopupEditForm();
                form.PopUp.AddHandler(function (sender, eventArgs) {
                    var editor = ASPxGridView_curr_list.GetEditor('price');
                   // editor.Focus();
                });
            }

}" />

                                <SettingsEditing Mode="PopupEditForm" />
                                <SettingsBehavior AllowFocusedRow="True" EnableRowHotTrack="True" />
                                <SettingsDataSecurity AllowDelete="False" AllowInsert="False" AllowEdit="True" />
                                <SettingsText CommandCancel="إلغاء" CommandUpdate="حفظ" PopupEditFormCaption="تعديل سعر الصرف" />
                                <Columns>
                                    <dx:BootstrapGridViewTextColumn FieldName="id" ReadOnly="True" Visible="false" VisibleIndex="1">
                                        <SettingsEditForm Visible="False" />
                                    </dx:BootstrapGridViewTextColumn>
                                    <dx:BootstrapGridViewTextColumn Caption="العملة" FieldName="name" VisibleIndex="2" ReadOnly="True">
                                    </dx:BootstrapGridViewTextColumn>

                                    <dx:BootstrapGridViewSpinEditColumn Caption="السعر" FieldName="price" VisibleIndex="3">
                                        <PropertiesSpinEdit DisplayFormatString="g" />
                                    </dx:BootstrapGridViewSpinEditColumn>
                                    <dx:BootstrapGridViewCommandColumn ShowEditButton="True" VisibleIndex="0" />
                                </Columns>
                            </dx:BootstrapGridView>
                             <asp:SqlDataSource ID="SqlDataSource1" runat="server" 
                                 ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' 
          SelectCommand="select  a.curr_id as id,b.name  
          ,a.curr_price price from tr_p_temps a,currency b 
                         where a.bill_id=@bill_id and a.curr_id=b.id and a.curr_id<>0
                    and user_id=@user_id and session_id=@session_id
                         union
                         select  a.p_curr_id as id,b.name  ,a.p_curr_price price 
                         from tr_p_temps a,currency b 
                         where a.bill_id=@bill_id and a.p_curr_id=b.id and a.p_curr_id<>0 
            and user_id=@user_id and session_id=@session_id
                         order by 1 desc ">
                                 <SelectParameters>
                                     <asp:Parameter DefaultValue="-1" Name="bill_id" Type="Int32" />
                                     <asp:SessionParameter Name="user_id" SessionField="user_id" Type="Int32" 
                                         DefaultValue="-1" />
                                     <asp:SessionParameter Name="session_id" SessionField="session_id" 
                                         DefaultValue="-1" />
                                 </SelectParameters>
                             </asp:SqlDataSource>

                             </dx:PanelContent>
                    </PanelCollection>
                </dx:ASPxPanel>
                
            </dx:ContentControl>
                    </ContentCollection>
                </dx:BootstrapPopupControl>
 
                
                        </dx:ContentControl>
        </ContentCollection>
    </dx:BootstrapCallbackPanel>

</div>
