<%@ Control Language="vb" AutoEventWireup="false" EnableTheming="true" CodeBehind="account_tree2.ascx.vb" Inherits="userControls_account_tree2" %>
<%@ Import Namespace="DevExpress.Web" %>
<%@ Import Namespace="DevExpress.Web.Bootstrap" %>
<%@ Import Namespace="System.Web.UI.WebControls" %>
<%@ Import Namespace="DevExpress.Web.ASPxTreeView" %>
<%@ Register assembly="DevExpress.Web.v22.2, Version=22.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" namespace="DevExpress.Web" tagprefix="dx" %>

  <%@ Register assembly="DevExpress.Web.Bootstrap.v22.2, Version=22.2.8.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" namespace="DevExpress.Web.Bootstrap" tagprefix="dx" %>
<div class="container-fluid " style="direction:rtl;">

   <div class="row bg-info">
        <div class="col-auto border mx-4">
            <div class="row  w-50 align-items-baseline m-2 ">
                <div class="col-auto">فرع الشركة</div>
                <div class="col">
                    <dx:BootstrapComboBox ID="ASPxComboBox1" ClientInstanceName="ASPxComboBox1" runat="server" EnableCallbackMode="True" DataSourceID="SqlDataSource_comps" TextField="name" ValueField="id">
                        <ClientSideEvents SelectedIndexChanged="function(s, e) { 
                              //  alert(s.GetValue());
							if (typeof(ASPxGridView1) != 'undefined')
             
                                ASPxGridView1.PerformCallback();
                                CallbackPanel.PerformCallback(-1);
						
							
							}" />
                    </dx:BootstrapComboBox>

             </div>
            <dx:BootstrapGridView ID="ASPxGridView1" runat="server" ClientInstanceName="ASPxGridView1" AutoGenerateColumns="False" DataSourceID="SqlDataSource1" KeyFieldName="acc_id;acc_type"
                OnInitNewRow="ASPxGridView1_InitNewRow" OnRowInserting="ASPxGridView1_RowInserting" OnDataBinding="ASPxGridView1_DataBinding"
              OnRowUpdating="ASPxGridView1_RowUpdating" OnCustomCallback="ASPxGridView1_CustomCallback" OnDetailRowGetButtonVisibility="ASPxGridView1_DetailRowGetButtonVisibility"
             OnCellEditorInitialize="ASPxGridView1_CellEditorInitialize" OnCommandButtonInitialize="ASPxGridView1_CommandButtonInitialize" OnToolbarItemClick="ASPxGridView1_ToolbarItemClick"   >
                 
                
                
               <SettingsBehavior ConfirmDelete="True" />
                  <ClientSideEvents EndCallback="function(s, e) {
                        var parent_id=s.cpParentValue;
                        //alert(parent_id);
                            if (s.cp_redirect) {  
                              window.open(s.cp_redirect_url, '_blank');
                             delete (s.cp_redirect);  
                            }
                       else if (parent_id!=null&&typeof(parent_id) != 'undefined'&&edited==false)
                        {
                        //alert(parent_id);
                       edited=true;
                    CallbackPanel.PerformCallback(-1); 

                        }
                        else
                        {
                        s.cpParentValue=null;
                        edited=false;
                        }
                      
                       	
    }" RowClick="function(s, e) {
    ASPxGridView1.GetRowValues(e.visibleIndex, 'parent_id;acc_name', OnRowClick);  	
    }" ToolbarItemClick="OnToolbarItemClick" ></ClientSideEvents>
               
                <Columns>
                 
                          <dx:BootstrapGridViewCommandColumn VisibleIndex="0" ShowNewButtonInHeader="True" ShowDeleteButton="False" Visible="false">
</dx:BootstrapGridViewCommandColumn>
                    <dx:BootstrapGridViewTextColumn FieldName ="id" ReadOnly ="True" VisibleIndex ="1" Visible="False" >
                     <SettingsEditForm Visible="False" />
                    </dx:BootstrapGridViewTextColumn>
                     <dx:BootstrapGridViewTextColumn VisibleIndex="2" FieldName="acc_name" Caption="إسم الحساب" >
                          <PropertiesTextEdit>
                        <ValidationSettings>
                            <RequiredField IsRequired="true" />
                        </ValidationSettings>
                    </PropertiesTextEdit>
</dx:BootstrapGridViewTextColumn>
                    <dx:bootstrapgridviewtextcolumn VisibleIndex="6" FieldName="parent_id" Visible="false">
</dx:bootstrapgridviewtextcolumn>
                    <dx:bootstrapgridviewtextcolumn VisibleIndex="5" FieldName="phone" Caption="التلفون">
</dx:bootstrapgridviewtextcolumn>
                    <dx:bootstrapgridviewtextcolumn VisibleIndex="7" FieldName="email" Caption="الإيميل">
</dx:bootstrapgridviewtextcolumn>
                    <dx:bootstrapgridviewtextcolumn VisibleIndex="8" FieldName="address" Caption="العنوان">
</dx:bootstrapgridviewtextcolumn>
                    <dx:bootstrapgridviewtextcolumn VisibleIndex="9" FieldName="vat_no" Caption="الرقم الضريبي">
</dx:bootstrapgridviewtextcolumn>
                    <dx:BootstrapGridViewComboBoxColumn FieldName="parent_id" Caption="الحساب الرئيسي" VisibleIndex="3" >
                         <PropertiesComboBox DataSourceID="SqlDataSource_account_parent" TextField="name" ValueField="id" >
                    <ValidationSettings>
                                <RequiredField IsRequired="true" />
                            </ValidationSettings>
                </PropertiesComboBox>
</dx:BootstrapGridViewComboBoxColumn>
                  <dx:BootstrapGridViewComboBoxColumn Caption="نوع الحساب" VisibleIndex="4" FieldName="acc_type">
                    
                <PropertiesComboBox ValueType="System.Int32">
                    <items>
                        <dx:BootstrapListEditItem text="رئيسي" value="0"></dx:BootstrapListEditItem>
                          <dx:BootstrapListEditItem text="فرعي" value="1"></dx:BootstrapListEditItem>
                        </items>
                             <ValidationSettings>
                                <RequiredField IsRequired="true" />
                            </ValidationSettings>
                </PropertiesComboBox>
</dx:BootstrapGridViewComboBoxColumn>
              
                    <dx:BootstrapGridViewCommandColumn ShowEditButton="true" VisibleIndex="9" name="edit"></dx:BootstrapGridViewCommandColumn>
                </Columns>
                           <FormatConditions>
                <dx:GridViewFormatConditionHighlight ApplyToRow="True" Enabled="False"
                    FieldName="acc_type" Expression="[acc_type] = 1" Format="GreenFillWithDarkGreenText" />
                
            </FormatConditions>
                     <Toolbars> 
                    <dx:BootstrapGridViewToolbar Name="toolbar" Position="Top" ShowInsidePanel="True">
                        <Items> 
                             <dx:BootstrapGridViewToolbarItem Name="New" Text="إضافة حساب" BeginGroup="True" Command="New"> 
                        </dx:BootstrapGridViewToolbarItem> 
                        
                               <dx:BootstrapGridViewToolbarItem Text="طباعة دليل الحسابات" BeginGroup="True" Name="Print" Command="Custom" CssClass="px-1">
                </dx:BootstrapGridViewToolbarItem>
                              
                               <dx:BootstrapGridViewToolbarItem BeginGroup="True" Text="تعديل" Visible="False" Command="Edit"> 
                        </dx:BootstrapGridViewToolbarItem>
                             <dx:BootstrapGridViewToolbarItem Command="Delete" BeginGroup="True" Name="Delete" Text="حذف" Visible="False">
                           
                                </dx:BootstrapGridViewToolbarItem>   
                        </Items> 
                    </dx:BootstrapGridViewToolbar> 
                </Toolbars> 
               
			  

            </dx:BootstrapGridView>
        </div>

         <div class="col-auto border">
                   <dx:BootstrapCallbackPanel ID="ASPxCallbackPanel1" ClientInstanceName="CallbackPanel" runat="server" OnCallback="ASPxCallbackPanel1_Callback" >
                      
                        <ContentCollection>
                            <dx:ContentControl runat="server">

                        <div>
                            
            <dx:BootstrapComboBox ID="ASPxComboBox2" ClientInstanceName="ASPxComboBox2" 
                             EnableMultiColumn="True"
                                    runat="server" EnableCallbackMode="True" CallbackPageSize="10" ValueField="acc_name" TextFormatString="{0} {1} {2}"
                                    DropDownStyle="DropDownList" NullText="بحث...اسم الحساب" OnItemRequestedByValue="ASPxComboBox_OnItemRequestedByValue_SQL" OnItemsRequestedByFilterCondition="ASPxComboBox_OnItemsRequestedByFilterCondition_SQL" >
                                    <ClientSideEvents SelectedIndexChanged="function(s, e) {
	                  //  alert(s.GetValue());
                        ASPxGridView1.PerformCallback(s.GetValue());
                        //search in tree view 
                        stop = false;
                        searchedString = s.GetValue();        
                        Traverce(treeView);
}">
                            
                                    </ClientSideEvents>
                                    <Fields>
                                        <dx:BootstrapListBoxField FieldName="acc_id">
                                            <SettingsMultiColumn Caption="رقم الحساب" />
                                        </dx:BootstrapListBoxField>
                                        <dx:BootstrapListBoxField FieldName="acc_name">
                                            <SettingsMultiColumn Caption="إسم الحساب" />
                                        </dx:BootstrapListBoxField>
                                        <dx:BootstrapListBoxField FieldName="acc_parent">
                                            <SettingsMultiColumn Caption="الحساب الرئيسي" />
                                        </dx:BootstrapListBoxField>
                            
                                    </Fields>
                                    <ClearButton DisplayMode="Always">
                                    </ClearButton>
                                </dx:BootstrapComboBox>
                        </div>
                        
                <dx:ASPxTreeView ID="treeView" runat="server" EnableCallBacks="True" ClientInstanceName="treeView" RightToLeft="True" OnVirtualModeCreateChildren="treeView_VirtualModeCreateChildren" AllowSelectNode="True" Theme="Default"   >
                                  
                                    <ClientSideEvents NodeClick="function(s, e) {
    e.node.SetExpanded(!e.node.GetExpanded());
 ASPxGridView1.PerformCallback(e.node.GetText());
    }" />  
                                       </dx:ASPxTreeView>
                          </dx:ContentControl>
                        </ContentCollection>
                    </dx:BootstrapCallbackPanel>
            
        </div>
    </div>
  
       
    <asp:SqlDataSource ID="SqlDataSource_comps" runat="server" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" SelectCommand="select id,name from companies 
where id=@comp_id or 0=@user_id
order by id">
        <SelectParameters>
            <asp:SessionParameter DefaultValue="0" Name="comp_id" SessionField="comp_id" DbType="Int32" />
                        <asp:SessionParameter DefaultValue="-1" Name="user_id" SessionField="user_id" DbType="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    
            <asp:SqlDataSource ID="SqlDataSource1" runat="server" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" SelectCommand="select a.id_no as acc_id, acc_p_id::text order_id ,a.id order_id2,name acc_name,acc_p_id::text parent_id,
(select b.name from account_tree b where b.id = a.acc_p_id ) acc_parent, 1 acc_type,gsm phone, a.email,a.address address
                ,a.vat_no vat_no
from customers a
where a.comp_id=@comp_id
and a.acc_p_id=@acc_p_id
union
select a.id,  a.id::text order_id
,id as acc_id, name as acc_name, parent_id::text,
(select b.name from account_tree b where b.id = a.parent_id ) acc_parent,0 acc_type
                ,'' phone,'' email,'' address,'' vat_no
  from account_tree a where a.parent_id=@parent_id
               
                order by  order_id,order_id2 desc">

        <SelectParameters>
            <asp:ControlParameter ControlID="ASPxComboBox1" DefaultValue="0" Name="comp_id" PropertyName="Value" Type="Int32" />
            <asp:Parameter DefaultValue="0" Name="acc_p_id" DbType="Int32" />
              <asp:Parameter DefaultValue="0" Name="parent_id" DbType="Int32" />
            
        </SelectParameters>
        

    </asp:SqlDataSource>
            <asp:SqlDataSource ID="SqlDataSource_account_parent" runat="server" ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" SelectCommand="select id,name from account_tree order by id::text">
        
    </asp:SqlDataSource>
</div>
