<%@ Control Language="vb" AutoEventWireup="true" CodeBehind="transactions_doc_in.ascx.vb" Inherits="userControls_transactions_doc_in" %>
<%@ Register Assembly="DevExpress.Web.Bootstrap.v22.2" Namespace="DevExpress.Web.Bootstrap" TagPrefix="dx" %>
<%@ Register Assembly="DevExpress.Web.v22.2" Namespace="DevExpress.Web" TagPrefix="dx" %>
<%@ Register Src="~/userControls/header_bill.ascx" TagPrefix="uc1" TagName="header_bill" %>
<%@ Register Src="~/userControls/add_cash_account.ascx" TagPrefix="uc" TagName="add_cash_account" %>
<%@ Register Src="~/userControls/add_account.ascx" TagPrefix="uc2" TagName="add_account" %>
<%@ Register Src="~/userControls/add_curr_price.ascx" TagPrefix="uc3" TagName="add_curr_price" %>
<%@ Register Src="~/userControls/add_curr_price_tr.ascx" TagPrefix="uc4" TagName="add_curr_price_tr" %>
<asp:PlaceHolder runat="server"><%: System.Web.Optimization.Scripts.Render("~/bundles/js_query_min") %><%: System.Web.Optimization.Scripts.Render("~/bundles/js_doc_edit") %></asp:PlaceHolder>
<div align="center" class="container-fluid p-0 m-0 h-100">

	<div class="row  w-100 h-100 p-0 m-0"
		id="container">

		<div class="col w-100 m-0 p-0" dir="rtl">


			<dx:BootstrapCallbackPanel ClientInstanceName="ASPxCallbackPanel1" runat="server" ID="ASPxCallbackPanel1" OnCallback="ASPxCallbackPanel1_Callback">
                <ClientSideEvents EndCallback="function(s, e) {
	//alert('finish');
          
           // alert(s.cpAmount);
					 if (s.cp_info == true) {
        delete s.cp_info;
        show_bill_info();//bill_info
    }
                   else if (s.cp_redirect) {  
        window.open(s.cp_redirect_url, '_blank');  
        delete (s.cp_redirect);  
    }
       if (s.cp_redirect2) {  
        window.location.href=s.cp_redirect_url2;  
          //  window.location.reload();
        delete (s.cp_redirect2);  
    }
   else if(s.cp_add_account)
{
 
add_account_screen(s.cp_add_account,s.cp_comp_id);//in doc_edit.js
delete (s.cp_add_account);	
delete (s.cp_comp_id);						
}
else if(s.cp_add_curr)
{
 
add_curr_price_screen(s.cp_add_curr,s.cp_comp_id,s.cp_add_curr_date); //in doc_edit.js
delete (s.cp_add_curr);	
delete (s.cp_comp_id);	
delete (s.cp_add_curr_date);						
}
            
}" />

				<ContentCollection>
					<dx:ContentControl runat="server">

						<dx:BootstrapTextBox runat="server" ClientVisible="False" ID="h_comp_id" ClientInstanceName="h_comp_id" />
						<div class="row fixed-top m-0 p-0 card">
							<div class="col-12">
							<uc1:header_bill runat="server" ID="header_bill" />
									</div>

							</div>
							
						<dx:BootstrapFormLayout runat="server" ID="ASPxFormLayout1" DataSourceID="SqlDataSource1" OnLayoutItemDataBound="ASPxFormLayout1_LayoutItemDataBound" ClientInstanceName="ASPxFormLayout1" ShowItemCaptionColon="False" OnDataBinding="ASPxFormLayout1_DataBinding">
							<CssClasses Control="p-0 m-0 py-5" ItemControl="p-0 m-0" Item="p-0 m-0" ItemCaption="p-0 m-0" ItemHelpText="p-0 m-0" />
							<Items>
								<dx:BootstrapLayoutItem FieldName="id" Visible="False" ColSpanMd="12">
									<ContentCollection>
										<dx:ContentControl runat="server">
											<dx:BootstrapSpinEdit runat="server" ID="ASPxFormLayout1_E1" Number="0"></dx:BootstrapSpinEdit>
										</dx:ContentControl>
									</ContentCollection>
								</dx:BootstrapLayoutItem>

								<dx:BootstrapLayoutGroup Caption="سند قبض" ColSpanMd="12" ColSpanSm="12" Name="form_title" Decoration="Default" HorizontalAlign="Right" >
									<CssClasses Group="p-0 m-0" GroupContainer="p-0 m-0" GroupContent="p-0 m-0" />
									<Items>

										<dx:BootstrapLayoutItem Caption="رقم السند" FieldName="p_ref_no" ColSpanMd="3" ColSpanSm="3" >
											<ContentCollection>
												<dx:ContentControl runat="server">
													<dx:BootstrapSpinEdit runat="server" ID="doc_ref_no" ClientInstanceName="doc_ref_no" >
                                                        <SpinButtons ShowIncrementButtons="False" />
                                                        <ValidationSettings ValidationGroup="entryGroup">
                                                                     <RequiredField IsRequired="true"  />
                                                                 
                                                                  </ValidationSettings>
													</dx:BootstrapSpinEdit>
												</dx:ContentControl>
											</ContentCollection>
										</dx:BootstrapLayoutItem>

										<dx:BootstrapLayoutItem Caption="التاريخ" FieldName="date_" ColSpanMd="3" ColSpanSm="3" CaptionSettings-HorizontalAlign="Center" HorizontalAlign="Center" >
											<ContentCollection>
												<dx:ContentControl runat="server">
													<dx:BootstrapDateEdit runat="server" ID="date_" ClientInstanceName="date_" EditFormatString="yyyy-MM-dd" DisplayFormatString="yyyy-MM-dd">

														<ClientSideEvents DateChanged="function(s, e) {
if(ASPxClientEdit.ValidateGroup('entryGroup')) {
                   // ASPxClientEdit.ClearGroup('entryGroup');
                  // ASPxCallbackPanel1.PerformCallback(2);//update total	
    update_gv_total(false);
            }
	
}" />
                                                          
                                                                  <ValidationSettings ValidationGroup="entryGroup">
                                                                     <RequiredField IsRequired="true"  />
                                                                 
                                                                  </ValidationSettings>
													</dx:BootstrapDateEdit>
												</dx:ContentControl>
											</ContentCollection>
										</dx:BootstrapLayoutItem>


                                        		<dx:BootstrapLayoutItem Caption="ح/ الصندوق:-" FieldName="fund_name" ColSpanMd="3" ColSpanSm="3" Name="fund_name_">
											<ContentCollection>
												<dx:ContentControl runat="server">
													<dx:BootstrapComboBox runat="server" ID="fund_name" DataSourceID="SqlDataSource_account_cash" ValueType="System.String" ClientInstanceName="fund_name" TextField="fund_name" ValueField="fund_name">
                                                                  <ValidationSettings ValidationGroup="entryGroup">
                                                                     <RequiredField IsRequired="true"  />
                                                                 
                                                                  </ValidationSettings>
                                                            </dx:BootstrapComboBox>
													<asp:SqlDataSource ID="SqlDataSource_account_cash" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>" 
                                 SelectCommand="select id,name,name fund_name from customers 
                                 where substring(acc_p_id::text,1,3) in ('121','122')  and comp_id=@comp_id
">
                                 <SelectParameters>
                             <asp:SessionParameter DefaultValue="0" Name="comp_id" SessionField="comp_id" Type="Int32" />
                         </SelectParameters>
                             </asp:SqlDataSource>
												</dx:ContentControl>
											</ContentCollection>
										</dx:BootstrapLayoutItem>


										<dx:BootstrapLayoutItem  Caption="" FieldName="p_cc_cus_id" ColSpanMd="3" ColSpanSm="3" CaptionSettings-HorizontalAlign="Center"  CaptionSettings-Position="Top"  ShowCaption="False">
											<ContentCollection>
												<dx:ContentControl runat="server">
													<dx:BootstrapComboBox runat="server" ID="cc_cus_id" DataSourceID="SqlDataSource_cc_customers" ClientInstanceName="cc_cus_id" TextField="name" ValueField="cc_cus_id" NullText="مركز التكلفة">
                                                            <ClearButton  DisplayMode="Always" />
                                                        <CaptionSettings  Hidden="true" />
                                                        </dx:BootstrapComboBox>
													<asp:SqlDataSource ID="SqlDataSource_cc_customers" runat="server" 
                                 CancelSelectOnNullParameter="True" 
                                  SelectCommand="select id,name ,id cc_cus_id from cc_customers where comp_id=@comp_id and is_active=1" 
                                 ConnectionString="<%$ ConnectionStrings:ConnectionString %>">
                                 <SelectParameters>
                             <asp:SessionParameter DefaultValue="0" Name="comp_id" SessionField="comp_id" Type="Int32" />
                         </SelectParameters>
                             </asp:SqlDataSource>
												</dx:ContentControl>
											</ContentCollection>
										</dx:BootstrapLayoutItem>


										<dx:BootstrapLayoutItem  Caption="نوع السند"  FieldName="tr_type"   BeginRow="True"   ColSpanMd="3"  ColSpanSm="3"   >

											<ContentCollection>
												<dx:ContentControl runat="server">
													<dx:BootstrapRadioButtonList runat="server" ID="ASPxRadioButtonList2" ClientInstanceName="ASPxRadioButtonList2" DataSourceID="SqlDataSource_tran_type"
														TextField="name"
														ValueField="id"
														ValueType="System.Int32"
														RepeatDirection="Horizontal" AutoPostBack="False">
														<ClientSideEvents SelectedIndexChanged="function(s, e) {
                                                  //alert('changed');

//alert(focus);
ASPxCallbackPanel1.PerformCallback(4);
//window.setTimeout(function () { ASPxCallbackPanel1.PerformCallback(4); }, 1500);
/*if(focus)
{
 //update doc_ser/tr_id..
//after 1 sec to avoid duplicate after focus then change doc type
window.setTimeout(function () { ASPxCallbackPanel1.PerformCallback(4); }, 1000);
focus=false;
}
else
{
//ASPxCallbackPanel1.PerformCallback(4);
window.setTimeout(function () { ASPxCallbackPanel1.PerformCallback(4); }, 100);
}
*/
}" />
													</dx:BootstrapRadioButtonList>
													<asp:SqlDataSource ID="SqlDataSource_tran_type" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
														SelectCommand="select * from tran_type where id in (5,6)
"></asp:SqlDataSource>
													<dx:BootstrapSpinEdit runat="server" ID="amount" ClientInstanceName="amount" Number="0" Visible="False">
														<SpinButtons ShowIncrementButtons="True" />
													</dx:BootstrapSpinEdit>
												</dx:ContentControl>
											</ContentCollection>
										</dx:BootstrapLayoutItem>

										<dx:BootstrapLayoutItem  Caption="العملة" FieldName="curr" ColSpanMd="3" ColSpanSm="3" CaptionSettings-HorizontalAlign="Center" HorizontalAlign="Center">
											<ContentCollection>
												<dx:ContentControl runat="server">
													<dx:BootstrapComboBox runat="server" ValueType="System.Int32" ClientInstanceName="curr" ID="curr" DataSourceID="SqlDataSource_curr" TextField="name" ValueField="curr" ValidationSettings-RequiredField-IsRequired="True">
                                                              <Buttons>
														<dx:BootstrapEditButton ToolTip="سعر الصرف" IconCssClass="fa fa-dollar" Position="Right" ClientVisible="False">
														   <SettingsBootstrap RenderOption="Warning" />
														</dx:BootstrapEditButton>
													</Buttons>
														
														 <ValidationSettings ValidationGroup="entryGroup">
                                                                     <RequiredField IsRequired="true"  />
                                                                 
                                                                  </ValidationSettings>
														<ClientSideEvents SelectedIndexChanged="function(s, e) {
	if(ASPxClientEdit.ValidateGroup('entryGroup')) {
                   // ASPxClientEdit.ClearGroup('entryGroup');
 //ASPxCallbackPanel1.PerformCallback(2);//update total	
update_gv_total(false);

            }
}" ButtonClick="function(s, e) {
                                                //alert('click-'+tr_id.GetValue());
hf_bill_id.Set('cpVal','-3');

ASPxCallbackPanel_curr_list.PerformCallback(-1);
// pcMain_curr_list.Show();
  
}" />
													</dx:BootstrapComboBox>
													<asp:SqlDataSource ID="SqlDataSource_curr" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
														SelectCommand="select id,name,id curr_name,id curr from currency order by id"></asp:SqlDataSource>
												</dx:ContentControl>
											</ContentCollection>
										</dx:BootstrapLayoutItem>

										<dx:BootstrapLayoutItem Caption="الدفع" FieldName="pay_id" ColSpanMd="3" ColSpanSm="3" CaptionSettings-HorizontalAlign="Center" HorizontalAlign="Center">

											<ContentCollection>
												<dx:ContentControl runat="server">
													<dx:BootstrapRadioButtonList runat="server" ID="ASPxRadioButtonList3" ClientInstanceName="ASPxRadioButtonList3" DataSourceID="SqlDataSource_pay_type"
														TextField="name"
														ValueField="id"
														ValueType="System.Int32"
														RepeatDirection="Horizontal" AutoPostBack="False">
														<ClientSideEvents SelectedIndexChanged="function(s, e) {
                                                  //alert('changed');

//alert(focus);
ASPxCallbackPanel1.PerformCallback(14);
//window.setTimeout(function () { ASPxCallbackPanel1.PerformCallback(4); }, 1500);

}" />
													</dx:BootstrapRadioButtonList>
													<asp:SqlDataSource ID="SqlDataSource_pay_type" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
														SelectCommand="select * from pay_type 
"></asp:SqlDataSource>

												</dx:ContentControl>
											</ContentCollection>

										</dx:BootstrapLayoutItem>

										<dx:BootstrapLayoutItem Caption="البيان" FieldName="p_remarks" ColSpanMd="9" ColSpanSm="9" HorizontalAlign="Left" CaptionSettings-HorizontalAlign="Left">
											<ContentCollection>
												<dx:ContentControl runat="server">
													<dx:BootstrapTextBox runat="server" ID="remarks" ClientInstanceName="remarks">
													</dx:BootstrapTextBox>
												</dx:ContentControl>
											</ContentCollection>
										</dx:BootstrapLayoutItem>


										<dx:BootstrapLayoutItem  Caption=""  FieldName="p_id" ColSpanMd="12" ColSpanSm="12"   ShowCaption="False">
											<ContentCollection>
												<dx:ContentControl runat="server">

													<dx:BootstrapTextBox runat="server" ID="tr_id" ClientVisible="False" ClientInstanceName="tr_id">
													</dx:BootstrapTextBox>

												</dx:ContentControl>
											</ContentCollection>
										</dx:BootstrapLayoutItem>

                                        <dx:BootstrapLayoutGroup Caption="من حسابات:" ColSpanMd="12" HorizontalAlign="Left" Name="form_accounts"  >
                                            <CssClasses Group="p-0 m-0" GroupContainer="p-0 m-0" GroupHeader="p-0 m-0" GroupContent="p-0 m-0" />
                        <Items>
             				     <dx:BootstrapLayoutItem ColSpanMd="12" Caption="" ShowCaption="False">
								<ContentCollection>
								    <dx:ContentControl runat="server">


                            <dx:BootstrapGridView runat="server" AutoGenerateColumns="False" 
                                ClientInstanceName="ASPxGridView1" DataSourceID="SqlDataSource_gv" 
                                ID="ASPxGridView1" KeyFieldName="id" EnableRowsCache="False" 
                                OnBatchUpdate="ASPxGridView1_BatchUpdate" 
                                oncelleditorinitialize="ASPxGridView1_CellEditorInitialize" 
                                oninitnewrow="ASPxGridView1_InitNewRow" 
                                onrowvalidating="ASPxGridView1_RowValidating" 
                                onrowdeleting="ASPxGridView1_RowDeleting" 
                                onstartrowediting="ASPxGridView1_StartRowEditing" 
                                onrowdeleted="ASPxGridView1_RowDeleted" 
                                oncustomcolumndisplaytext="ASPxGridView1_CustomColumnDisplayText">
								<ClientSideEvents Init="OnInit" BatchEditStartEditing="OnBatchEditStartEditing" BatchEditEndEditing="OnBatchEditEndEditing" BatchEditRowDeleting="BatchEditRowDeleting" FocusedCellChanging="FocusedCellChanging" BatchEditChangesSaving="BatchEditChangesSaving" RowClick="onRowClick" EndCallback="function(s, e) {
           
	 /*console.log('Endcall_gv:'+isNewClicked+':'+s.cpHasErrors+':'+s.cpAddAccount+':'+save_update
            +':'+s.cpNew
            );
            */
           //alert('Endcall_gv:'+s.cp_add_curr);
            if (s.cpAddAccount) {  
         
            //ASPxGridView1.CancelEdit();
             //restore_values(ASPxGridView1);
             //alert('addAccount='+s.cpCusName);
            
ASPxCallbackPanel1.PerformCallback(s.cpCusName);//add unkown account	
        delete s.cpAddAccount;  
            screen_id=1;
            }
            else if ( s.cpHasErrors)
            {
            //alert('restore_values');
            //restore_values(ASPxGridView1);
            }
            
          if(save_update)//to avoid double refresh
            {
           // alert('save_update');
            save_update=false;
            if(ASPxClientEdit.ValidateGroup('entryGroup')) {
                  
               save=true;//to avoid new row in init gv
                                                        
	            ASPxCallbackPanel1.PerformCallback(1);	
                }
            }

            if(print_update)//to avoid double refresh
            {
          
            print_update=false;
            if(ASPxClientEdit.ValidateGroup('entryGroup')) {
                  
               save=true;//to avoid new row in init gv
                                                        
	            ASPxCallbackPanel1.PerformCallback(13);	
                }
            }
          //   SetButtonsVisibility(s);
      if (isNewClicked == true) {
                isNewClicked = false;
            //alert('isNewClicked');
            //ASPxGridView1.AddNewRow();
            window.setTimeout(function () { ASPxGridView1.AddNewRow(); }, 0);
               // hf2.Set('isNewClicked', true);
            fire_update = false;//reset update//2023-08
            parent.lost_flag=true;//2023-08//for confirm change
            }

            //bootstrap issue
else if (s.cpNew) {  
ASPxGridView1.CancelEdit();
fire_update = false;//reset update//2023-08
parent.lost_flag=true;//2023-08//for confirm change
        delete s.cpNew;  

if(print_==false&& info_ == false)
{
ASPxGridView1.AddNewRow();
}
else if(print_==true)
{
print_ =false;
ASPxCallbackPanel1.PerformCallback(5);//print
}
else if (info_==true) {
                info_ = false;
                ASPxCallbackPanel1.PerformCallback(20);//save&bill_info
            }

 }

if(print_==true)
{
print_ =false;
ASPxCallbackPanel1.PerformCallback(5);//print
}
else if (info_==true) {
                info_ = false;
                ASPxCallbackPanel1.PerformCallback(20);//save&bill_info
}

 if(s.cp_add_curr) //for insert_row and update_row
{
 
add_curr_price_screen(s.cp_add_curr,s.cp_comp_id,s.cp_add_curr_date); //in doc_edit.js
delete (s.cp_add_curr);	
delete (s.cp_comp_id);	
delete (s.cp_add_curr_date);						
}
 if(s.cp_show_curr_price)
  {
    //curr_price_list.SetVisible(s.cp_show_curr_price);
	curr.SetButtonVisible(0,s.cp_show_curr_price);

     delete (s.cp_show_curr_price);       
  }     
            
            
}" />
                                <SettingsBehavior AllowFocusedRow="False" ConfirmDelete="True" />
                                <Columns>
                                <dx:BootstrapGridViewCommandColumn  VisibleIndex="0" ShowNewButtonInHeader="False" CssClasses-Cell="myClass">
                                <FooterTemplate>


                                    <dx:BootstrapButton runat="server" ID= "btnAdd" Text="" CssClasses-Icon ="fa fa-plus" OnLoad="btnAdd_Load"
                                          ClientInstanceName="btnAdd" AutoPostBack="False" 
                                         >
                                        <ClientSideEvents Click="function(s,e) { new_row();}" />
                                         <SettingsBootstrap RenderOption="Secondary" />
                            </dx:BootstrapButton>

                                    </FooterTemplate>
                                    </dx:BootstrapGridViewCommandColumn>
                                    <dx:BootstrapGridViewTextColumn FieldName="id" ReadOnly="true" 
                                        VisibleIndex="1" Visible="False">
                                        <SettingsEditForm Visible="False" 
                                            />
                                    </dx:BootstrapGridViewTextColumn>
                                    <dx:BootstrapGridViewTextColumn FieldName="b_id" ReadOnly="true" 
                                        VisibleIndex="2" Visible="False">
                                         <SettingsEditForm Visible="False" 
                                            />
                                    </dx:BootstrapGridViewTextColumn>
                                    <dx:BootstrapGridViewDateColumn Caption="التاريخ" FieldName="date_" 
                                        ReadOnly="True" VisibleIndex="4" Visible="False">
                                    </dx:BootstrapGridViewDateColumn>
                                    <dx:BootstrapGridViewTextColumn Caption="التفاصيل" FieldName="remarks" Width="40%"
                                        VisibleIndex="7">
										<PropertiesTextEdit>
                                            <ClientSideEvents LostFocus="OnLostFocus" />
                                        </PropertiesTextEdit>
                                    </dx:BootstrapGridViewTextColumn>
                                   
                                    <dx:BootstrapGridViewComboBoxColumn Caption="إسم الحساب" 
                                        FieldName="cus_name" 
                                        VisibleIndex="3" Width="25%" >
                                        <FooterTemplate>
                                            <dx:BootstrapButton runat="server" ID="btnRefresh" Text="" ClientInstanceName="btnRefresh" AutoPostBack="False" CssClasses-Icon="fa fa-refresh" OnLoad="btnRefresh_Load">
                                                <ClientSideEvents Click="function(s,e) { 
                                                    
																refresh_gv();
                                                    
                                                    }" />
                                                <SettingsBootstrap RenderOption="Secondary" />
                                            </dx:BootstrapButton>
                                        </FooterTemplate>
                                        <PropertiesComboBox DataSourceID="SqlDataSource_accounts" EnableCallbackMode="True" TextField="name" TextFormatString="{1}" ValueField="cus_name" DropDownStyle="DropDownList" OnCustomFiltering="cusName_CustomFiltering">
<ItemTemplate>
																				<div class="border-bottom t_right p-0 m-0" dir="rtl">



																					<div class="p-0 m-0" dir="rtl">
																						<h5 class="mt-0"><%#: Eval("name")%> </h5>
																						<%#: Eval("acc_no")%>  <%#: Eval("gsm")%>
																					</div>

																				</div>
																			</ItemTemplate>
<ValidationSettings>
<RequiredField IsRequired="True"></RequiredField>
</ValidationSettings>
<ClientSideEvents SelectedIndexChanged="function(s, e) {
         if(s.GetSelectedIndex()==-1) { 
	//add account

			ASPxCallbackPanel1.PerformCallback(s.GetValue());//add  account															
			}
                        else{
                        ASPxGridView1.batchEditApi.MoveFocusForward();
                        }
                     }" />

<Fields>
<dx:BootstrapListBoxField FieldName="acc_no">
<SettingsMultiColumn Caption="رقم الحساب" />
</dx:BootstrapListBoxField>
<dx:BootstrapListBoxField FieldName="name">
<SettingsMultiColumn Caption="إسم الحساب" />
</dx:BootstrapListBoxField>
<dx:BootstrapListBoxField FieldName="gsm">
<SettingsMultiColumn Caption="التلفون" />
</dx:BootstrapListBoxField>
</Fields>
</PropertiesComboBox>
</dx:BootstrapGridViewComboBoxColumn>
<dx:BootstrapGridViewComboBoxColumn Caption="العملة" 
                                        VisibleIndex="6" Width="10%" 
                                        FieldName="curr_name">
                                        <PropertiesComboBox DataSourceID="SqlDataSource_curr" 
                                            TextField="name" ValueField="curr_name">
                                        </PropertiesComboBox>
                                    </dx:BootstrapGridViewComboBoxColumn>
                                       <dx:BootstrapGridViewComboBoxColumn Caption="مركز التكلفة" Visible="False"
                                        VisibleIndex="6" Width="15%" 
                                        FieldName="cc_cus_id">
                                        <PropertiesComboBox DataSourceID="SqlDataSource_cc_cus" 
                                            TextField="name" ValueField="cc_cus_id">
                                        </PropertiesComboBox>
                                    </dx:BootstrapGridViewComboBoxColumn>
                                    <dx:BootstrapGridViewTextColumn Caption="رقم الشيك" 
                                        FieldName="cheque_no" 
                                        VisibleIndex="6" Visible="False">
                                        
                                    </dx:BootstrapGridViewTextColumn>

                                     <dx:BootstrapGridViewDateColumn Caption="تاريخ الشيك" 
                                        FieldName="cheque_date" 
                                        VisibleIndex="6" Visible="False" PropertiesDateEdit-EditFormatString="yyyy-MM-dd">
                                        <PropertiesDateEdit ClientInstanceName="date_" DisplayFormatString="yyyy-MM-dd" 
                                            EditFormat="Date" EditFormatString="yyyy-MM-dd">
                                        </PropertiesDateEdit>
                                    </dx:BootstrapGridViewDateColumn>

                                    <dx:BootstrapGridViewSpinEditColumn Caption="المبلغ" FieldName="amount" 
                                        VisibleIndex="5" Width="20%">
                                        <FooterTemplate>
											<%= Resources.Resource.total %>
											<dx:ASPxLabel ID="labelSum" runat="server" ClientInstanceName="labelSum" Text='<%# format_number(GetTotalSummaryValue()) %>'></dx:ASPxLabel>
											<%# curr.Text %>
										</FooterTemplate>
                                        <PropertiesSpinEdit DisplayFormatString="g">
                                            <ValidationSettings>
                                                <RequiredField IsRequired="True" />
                                            </ValidationSettings>
                                        </PropertiesSpinEdit>
                                    </dx:BootstrapGridViewSpinEditColumn>
                                   <dx:BootstrapGridViewTextColumn Caption="curr_price" FieldName="curr_price" 
                                        VisibleIndex="8" Visible="False">
                                       
                                    </dx:BootstrapGridViewTextColumn>
                                   
                                    <dx:BootstrapGridViewCommandColumn ShowDeleteButton="True"  VisibleIndex="9" CssClasses-Cell="myClass"  ButtonRenderMode="Image"  Name="command"  >
                                     </dx:BootstrapGridViewCommandColumn>
                                </Columns>
									   <SettingsEditing BatchEditSettings-ShowConfirmOnLosingChanges="False" Mode="Batch" 
                                       NewItemRowPosition="Bottom" />
									<Settings ShowStatusBar="Hidden" ShowFooter="True" />
                                <TotalSummary>
                                            <dx:ASPxSummaryItem FieldName="curr_price" SummaryType="Sum" Tag="C2_Sum" />
                                </TotalSummary>
                            </dx:BootstrapGridView>
							   <asp:SqlDataSource ID="SqlDataSource_cc_cus" runat="server" 
                                 CancelSelectOnNullParameter="True" 
                                  SelectCommand="select id,name,id cc_cus_id
from cc_customers 
where comp_id=@comp_id
" 
                                 ConnectionString="<%$ ConnectionStrings:ConnectionString %>">
                                 <SelectParameters>
                             <asp:SessionParameter Name="comp_id" DefaultValue="0" SessionField="comp_id" 
                                            Type="Int32" />
                         </SelectParameters>
                             </asp:SqlDataSource>

								<asp:SqlDataSource ID="SqlDataSource_accounts" runat="server" 
                                 CancelSelectOnNullParameter="True" 
                                  SelectCommand="select id,name,id cus_name,acc_no,gsm
from customers 
where comp_id=@comp_id
and name!=@fund_name" 
                                 ConnectionString="<%$ ConnectionStrings:ConnectionString %>">
                                 <SelectParameters>
                                 <asp:SessionParameter Name="comp_id" DefaultValue="0" SessionField="comp_id" 
                                            Type="Int32" />  
                                               <asp:ControlParameter Name="fund_name" DefaultValue="0" ControlID="fund_name" PropertyName="Text" />  
                         </SelectParameters>
                             </asp:SqlDataSource>

										           </dx:ContentControl>
								</ContentCollection>
							</dx:BootstrapLayoutItem>
				
							</Items>
						</dx:BootstrapLayoutGroup>


							</Items>
							<SettingsItemCaptions HorizontalAlign="Left" />
									</dx:BootstrapLayoutGroup>

							</Items>
							<SettingsItemCaptions HorizontalAlign="Left" />

							<SettingsItems HorizontalAlign="Left"></SettingsItems>

						</dx:BootstrapFormLayout>



                        <uc:add_cash_account ID="add_cash_account" runat="server" />

                        <uc2:add_account ID="add_account" runat="server" OnAccountAdded="UserControlChild1_AccountAdded" />


                        <uc3:add_curr_price ID="add_curr_price" runat="server" />



                        <uc4:add_curr_price_tr runat="server" ID="add_curr_price_tr" />

					</dx:ContentControl>
				</ContentCollection>
			</dx:BootstrapCallbackPanel>

			<dx:ASPxHiddenField runat="server" ClientInstanceName="hf" ID="hf">
			</dx:ASPxHiddenField>
			<dx:ASPxHiddenField runat="server" ClientInstanceName="hf_opt" ID="hf_opt">
			</dx:ASPxHiddenField>
			<dx:ASPxHiddenField runat="server" ClientInstanceName="hf_bill_id_" ID="hf_bill_id_">
			</dx:ASPxHiddenField>

			<asp:SqlDataSource ID="SqlDataSource_gv" runat="server" 
                            CancelSelectOnNullParameter="True" 
        SelectCommand="select a.no_ id, b.id b_id,b.id::text cus_name,a.date_,
round((case when a.cus_id=b.id then a.out else 0 end),@round_) cr_amount,
round((case when a.t_cus_id=b.id then a.out else 0 end),@round_) db_amount
				,round(a.out,@round_) amount
,a.remarks,
(select name from customers where id=a.cash_id and comp_id=d.id) fund_name,
c.id curr_name,c.name curr,a.p_ref_no,a.p_date,a.p_curr_id,
				round(a.p_amount,@round_) p_amount,a.tr_type,
 round((case when (a.t_cus_id=b.id) then -1*a.out*
(case when a.curr_price=0 then 1 else
a.curr_price end )
/(case when a.p_curr_price=0 then 1 else
a.p_curr_price end ) else  (a.in_*a.out*(case when a.curr_price=0 then 1 else
a.curr_price end )/(case when a.p_curr_price=0 then 1 else
a.p_curr_price end )) end),@round_) curr_price,a.cc_cus_id,a.cheque_no,a.cheque_date
from tr_p_temps a,customers b,currency c,companies d 
where (a.cus_id=b.id or a.t_cus_id=b.id)
and b.comp_id=d.id
and a.bill_id=-3
and a.curr_id=c.id
and a.user_id=@user_id and a.session_id=@session_id and a.tr_type=@tr_type
and d.id=@comp_id
 order by a.no_ " ConnectionString="<%$ ConnectionStrings:ConnectionString %>">
                                        <SelectParameters>
                                                        <asp:SessionParameter DefaultValue="0" Name="user_id" 
                                    SessionField="user_id" Type="Int32" />
                                                        <asp:SessionParameter DefaultValue="-1" Name="session_id" 
                                    SessionField="session_id" />
                                                        <asp:SessionParameter DefaultValue="-1" Name="tr_type" 
                                    SessionField="tr_type" Type="Int32" />
                                                        <asp:SessionParameter DefaultValue="-1" Name="comp_id" 
                                    SessionField="comp_id" Type="Int32" />
                                        		 <asp:SessionParameter DefaultValue="5" Name="round_" 
                                    SessionField="round_" Type="Int32" /> 
                             		</SelectParameters>
                                            </asp:SqlDataSource>

			<asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString%>" CancelSelectOnNullParameter="True" 
				SelectCommand="select a.no_ id, b.id b_id,a.date_,a.in_,a.out,a.remarks,a.cash_id,
(select name from customers where id=a.cash_id and comp_id=d.id) fund_name,a.cash_id fund_name2,
c.name curr_name,a.p_ref_no,a.p_date,a.p_curr_id,a.p_amount,a.tr_type,a.p_remarks,c.id curr,a.p_id
        ,a.p_cc_cus_id,a.pay_id
from tr_p_temps a,customers b,currency c,companies d 
where a.cus_id=b.id and b.comp_id=d.id
and a.bill_id=-3
and a.p_curr_id=c.id
and d.id=@comp_id and a.p_id=@tr_id and a.tr_type=@tr_type">
				<SelectParameters>
					 <asp:SessionParameter Name="comp_id" DefaultValue="-1" SessionField="comp_id" 
                                            Type="Int32" />   
					     <asp:SessionParameter Name="tr_id" DefaultValue="-1" 
                        SessionField="doc_tr_id" Type="Int32" /> 
					    <asp:SessionParameter   Name="tr_type" DefaultValue="5" 
                                            SessionField="tr_type" Type="Int32" />            
				</SelectParameters>
			</asp:SqlDataSource>
			<p style="direction: rtl; display: none; font-style: normal; font-size: 14px; color: mediumblue">
				<%= Resources.Resource.shortcuts2 %>
			</p>

		</div>
	</div>

</div>
