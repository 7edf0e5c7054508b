<%@ Control Language="vb" AutoEventWireup="false" CodeBehind="currency.ascx.vb" Inherits="userControls_currency" %>
<%@ Register src="header_bill_global.ascx" tagname="header_bill_global" tagprefix="uc1" %>
<%@ Register assembly="DevExpress.Web.Bootstrap.v22.2, Version=22.2.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" namespace="DevExpress.Web.Bootstrap" tagprefix="dx" %>
<%@ Register assembly="DevExpress.Web.v22.2, Version=22.2.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a" namespace="DevExpress.Web" tagprefix="dx" %>
   <uc1:header_bill_global ID="header_bill_global" runat="server" />
							</div>
     	                 </div> 
				<div class="row  w-100 h-100 pt-5" 
					id="container"
					>

					<div class="col-md-12 w-100 h-100 m-0 p-0" dir="rtl"  >
              
                       
                         
    <dx:BootstrapGridView ID="ASPxGridView1" runat="server"  AutoGenerateColumns="False" 
            CssClasses-HeaderRow="bg-light" 
            DataSourceID="SqlDataSource1" KeyFieldName="id" 
            ClientInstanceName="ASPxGridView1" Width="50%" 
            OnCellEditorInitialize="ASPxGridView1_CellEditorInitialize" 
            OnDataBound="ASPxGridView1_DataBound">
        <ClientSideEvents FocusedRowChanged="function(s, e) { OnGridFocusedRowChanged(); }" />
        <SettingsText CommandNew="إضافة عملة جديدة" />
        <Columns>

            <dx:BootstrapGridViewBandColumn HeaderCellCssClasses-HeaderCell="text-center text-bold" 
                Caption="العملات" VisibleIndex="0">
                <Columns>
                    <dx:BootstrapGridViewCommandColumn ShowEditButton="True" ShowNewButtonInHeader="True" 
                        VisibleIndex="1">
                    </dx:BootstrapGridViewCommandColumn>
                    <dx:BootstrapGridViewTextColumn FieldName="id" ReadOnly="True" Visible="False" 
                        VisibleIndex="0">
                        <SettingsEditForm Visible="False" />
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn VisibleIndex="2" Caption="إسم العملة" 
                        FieldName="name">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn VisibleIndex="4" Caption="كود العملة" 
                        FieldName="code_name">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn FieldName="curr_type" VisibleIndex="3" 
                        Visible="False">
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewTextColumn VisibleIndex="5" Caption="الفكة" 
                        FieldName="fils_name">
                    </dx:BootstrapGridViewTextColumn>
                </Columns>
            </dx:BootstrapGridViewBandColumn>
        </Columns>
        </dx:BootstrapGridView>

 </div>
                    <div class="col-md-12 w-100 m-0 px-0 my-3" dir="rtl">
    <dx:BootstrapGridView ID="ASPxGridView2" runat="server" AutoGenerateColumns="False" 
            ClientInstanceName="ASPxGridView2" 
            CssClasses-HeaderRow="bg-light" DataSourceID="SqlDataSource2" 
            KeyFieldName="id" Width="50%" 
            OnInitNewRow="ASPxGridView2_InitNewRow" 
            OnCustomCallback="ASPxGridView2_CustomCallback" 
            OnCellEditorInitialize="ASPxGridView2_CellEditorInitialize" 
            OnRowDeleted="ASPxGridView2_RowDeleted" 
            OnRowInserted="ASPxGridView2_RowInserted" 
            OnRowUpdated="ASPxGridView2_RowUpdated">
        <SettingsText CommandNew="إضافة سعر جديد" />
        <Columns>

            <dx:BootstrapGridViewBandColumn HeaderCellCssClasses-HeaderCell="text-center text-bold" 
                Caption="أسعار العملات" VisibleIndex="0">
                <Columns>
                    <dx:BootstrapGridViewCommandColumn ShowEditButton="True" ShowNewButtonInHeader="True" 
                        VisibleIndex="1">
                    </dx:BootstrapGridViewCommandColumn>
                    <dx:BootstrapGridViewTextColumn FieldName="id" ReadOnly="True" Visible="False" 
                        VisibleIndex="0">
                        <SettingsEditForm Visible="False" />
                    </dx:BootstrapGridViewTextColumn>
                    <dx:BootstrapGridViewComboBoxColumn FieldName="curr_id" VisibleIndex="2" 
                        Caption="العملة">
                        <PropertiesComboBox DataSourceID="SqlDataSource_curr" TextField="name" 
                            ValueField="id">
                            <ValidationSettings>
                                <RequiredField IsRequired="True" />
                            </ValidationSettings>
                        </PropertiesComboBox>
                    </dx:BootstrapGridViewComboBoxColumn>
                    <dx:BootstrapGridViewSpinEditColumn FieldName="price" VisibleIndex="3" 
                        Caption="سعر العملة">
                        <PropertiesSpinEdit DisplayFormatString="g">
                            <ValidationSettings>
                                <RequiredField IsRequired="True" />
                            </ValidationSettings>
                        </PropertiesSpinEdit>
                    </dx:BootstrapGridViewSpinEditColumn>
                    <dx:BootstrapGridViewDateColumn FieldName="f_date" VisibleIndex="4" 
                        Caption="من تاريخ">
                        <PropertiesDateEdit>
                            <ValidationSettings>
                                <RequiredField IsRequired="True" />
                            </ValidationSettings>
                        </PropertiesDateEdit>
                    </dx:BootstrapGridViewDateColumn>
                    <dx:BootstrapGridViewDateColumn FieldName="t_date" VisibleIndex="5" 
                        Caption="إلى تاريخ">
                    </dx:BootstrapGridViewDateColumn>
                    <dx:BootstrapGridViewCommandColumn ShowDeleteButton="True" VisibleIndex="6">
                    </dx:BootstrapGridViewCommandColumn>
                </Columns>
            </dx:BootstrapGridViewBandColumn>
        </Columns>
        </dx:BootstrapGridView>
</div>

                    

    <asp:SqlDataSource ID="SqlDataSource_curr" runat="server" 
        SelectCommand="select id,name from currency where id<>0 order by id" 
        ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>'>
    </asp:SqlDataSource>

    <asp:SqlDataSource ID="SqlDataSource2" runat="server" 
        DeleteCommand="delete from currency_price where id=@id" 
        InsertCommand="insert into currency_price(curr_id,price,f_date,t_date) values(@curr_id,@price,@f_date,@t_date)" 
        ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' 
        SelectCommand="select * from currency_price where curr_id=@curr_id or 0=@curr_id order by id" 
        
        
        
        
        UpdateCommand="update currency_price set curr_id=@curr_id,price=@price,f_date=@f_date,t_date=@t_date where id=@id">
        <SelectParameters>
            <asp:Parameter DefaultValue="-1" Name="curr_id" Type="Int32" />
        </SelectParameters>
        <UpdateParameters>
            <asp:Parameter Name="curr_id" Type="Int32" />
            <asp:Parameter Name="price" />
            <asp:Parameter Name="f_date" />
            <asp:Parameter Name="t_date" />
            <asp:Parameter Name="id" Type="Int32" />
        </UpdateParameters>
        <InsertParameters>
            <asp:Parameter Name="curr_id" />
            <asp:Parameter Name="price" />
            <asp:Parameter Name="f_date" />
            <asp:Parameter Name="t_date" />
        </InsertParameters>
        <DeleteParameters>
            <asp:Parameter Name="id" />
        </DeleteParameters>
    </asp:SqlDataSource>

    <asp:SqlDataSource ID="SqlDataSource1" runat="server" 
        InsertCommand="insert into currency(name,code_name,fils_name) values(@name,@code_name,@fils_name)" 
        ProviderName='<%$ ConnectionStrings:ConnectionString.ProviderName %>' 
        SelectCommand="select * from currency order by id" 
        UpdateCommand="update currency set name=@name,code_name=@code_name,fils_name=@fils_name where id=@id">
        <UpdateParameters>
            <asp:Parameter Name="name" />
            <asp:Parameter Name="code_name" />
            <asp:Parameter Name="fils_name" />
            <asp:Parameter Name="id" Type="Int32" />
        </UpdateParameters>
        <InsertParameters>
            <asp:Parameter Name="name" />
            <asp:Parameter Name="code_name" />
            <asp:Parameter Name="fils_name" />
        </InsertParameters>
    </asp:SqlDataSource>
</div></div>
