Option Strict On
Option Explicit On

Imports DortenorWA.userControls
Imports System.Globalization
Imports System.Web.Compilation
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.Web
Imports DevExpress.Web.Bootstrap

Namespace Global.ASP
Partial Public Class usercontrols_bill_edit_ascx
    Inherits Global.userControls_bill_edit

    <DebuggerNonUserCode>
    Private Function __BuildControlhf_item_price() As ASPxHiddenField
        Dim hiddenField As ASPxHiddenField = New ASPxHiddenField()
        hf_item_price = hiddenField
        hiddenField.ApplyStyleSheetSkin(Me.Page)
        hiddenField.ApplyStyleSheetThemeInternal()
        hiddenField.ID = "hf_item_price"
        hiddenField.ClientInstanceName = "hf_item_price"
        Return hiddenField
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhf_tax_id() As ASPxHiddenField
        Dim hiddenField As ASPxHiddenField = New ASPxHiddenField()
        hf_tax_id = hiddenField
        hiddenField.ApplyStyleSheetSkin(Me.Page)
        hiddenField.ApplyStyleSheetThemeInternal()
        hiddenField.ID = "hf_tax_id"
        hiddenField.ClientInstanceName = "hf_tax_id"
        Return hiddenField
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control214() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "user_id"
        param.SessionField = "user_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control215() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "session_id"
        param.SessionField = "session_id"
        param.DefaultValue = "-1"
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control216() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "round_"
        param.SessionField = "round_"
        param.DefaultValue = "5"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control213(__ctrl As ParameterCollection)
        Dim userIdParam As SessionParameter = __BuildControl__control214()
        __ctrl.Add(userIdParam)
        Dim sessionIdParam As SessionParameter = __BuildControl__control215()
        __ctrl.Add(sessionIdParam)
        Dim roundParam As SessionParameter = __BuildControl__control216()
        __ctrl.Add(roundParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_gv() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        SqlDataSource_gv = dataSource
        dataSource.ID = "SqlDataSource_gv"
        dataSource.SelectCommand = "select a.no_ id,a.item_id,round(a.qty,@round_) qty" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & ",round(a.price,@round_) price," & vbCrLf &
            "round(a.price*a.u_val,@round_) item_price," & vbCrLf &
            "round(a.qty*a.price*a.u_val,@round_) item_total," & vbCrLf &
            "(select name from units where id=a.unit_id) unit_id," & vbCrLf &
            "(select barcode from unit_item  where item_id=a.item_id and unit_id=a.unit_id) barcode," & vbCrLf &
            "        a.u_val,a.tax_id,round(a.tax_type_id*a.t_val,@round_) t_val" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & ",a.remark," & vbCrLf &
            "        a.discount_id,round(a.d_val,@round_) d_val," & vbCrLf &
            "c.id curr_name,c.name curr,1 selected,a.e_date,COALESCE(a.e_date::text,'') item_date," & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & "round(a.u_cost2,@round_) u_cost2" & vbCrLf &
            "from items_temp a,currency c" & vbCrLf &
            "where  a.curr_id=c.id" & vbCrLf &
            "and a.user_id=@user_id and a.session_id=@session_id " & vbCrLf &
            " order by a.no_ "
        __BuildControl__control213(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control218() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.DefaultValue = "0"
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control217(__ctrl As ParameterCollection)
        Dim compIdParam As SessionParameter = __BuildControl__control218()
        __ctrl.Add(compIdParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_items() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        SqlDataSource_items = dataSource
        dataSource.ID = "SqlDataSource_items"
        dataSource.SelectCommand = "select id,name,id item_id,COALESCE(barcode,'') barcode from items where comp_id=@comp_id and is_active=1 order by name "
        __BuildControl__control217(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_tax() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        SqlDataSource_tax = dataSource
        dataSource.ID = "SqlDataSource_tax"
        dataSource.SelectCommand = "select id,name,id tax_id from tax where is_active=1 order by id"
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control220() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "comp_id"
        param.DefaultValue = "0"
        param.SessionField = "comp_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control221() As Parameter
        Dim param As Parameter = New Parameter()
        param.Name = "fund_name"
        param.DefaultValue = "0"
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control219(__ctrl As ParameterCollection)
        Dim compIdParam As SessionParameter = __BuildControl__control220()
        __ctrl.Add(compIdParam)
        Dim fundNameParam As Parameter = __BuildControl__control221()
        __ctrl.Add(fundNameParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_accounts() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        SqlDataSource_accounts = dataSource
        dataSource.ID = "SqlDataSource_accounts"
        dataSource.SelectCommand = "select id,name,id cus_name,acc_no,gsm" & vbCrLf &
            "from customers " & vbCrLf &
            "where comp_id=@comp_id" & vbCrLf &
            "and name!=@fund_name"
        __BuildControl__control219(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control223() As Parameter
        Dim param As Parameter = New Parameter()
        param.DefaultValue = "0"
        param.Name = "item_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control222(__ctrl As ParameterCollection)
        Dim itemIdParam As Parameter = __BuildControl__control223()
        __ctrl.Add(itemIdParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_units() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        SqlDataSource_units = dataSource
        dataSource.ID = "SqlDataSource_units"
        dataSource.SelectCommand = "select b.id,b.name,b.name unit_id from unit_item a,units b " & vbCrLf &
            "        where a.unit_id=b.id and  a.item_id=@item_id"
        __BuildControl__control222(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control225() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "comp_id"
        param.SessionField = "comp_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control226() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "bill_tr_id"
        param.SessionField = "bill_tr_id"
        param.DefaultValue = "-1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control227() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "tr_type"
        param.SessionField = "tr_type"
        param.DefaultValue = "1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control224(__ctrl As ParameterCollection)
        Dim compIdParam As SessionParameter = __BuildControl__control225()
        __ctrl.Add(compIdParam)
        Dim billTrIdParam As SessionParameter = __BuildControl__control226()
        __ctrl.Add(billTrIdParam)
        Dim trTypeParam As SessionParameter = __BuildControl__control227()
        __ctrl.Add(trTypeParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource1() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        SqlDataSource1 = dataSource
        dataSource.ID = "SqlDataSource1"
        dataSource.SelectCommand = "select a.id id, COALESCE((select id::text from customers " & vbCrLf &
            "        where id=a.cus_id and comp_id=a.comp_id),a.param2)" & vbCrLf &
            "        b_id,a.date_,a.due_date,a.amount," & vbCrLf &
            "  a.d_amount,a.d_val" & vbCrLf &
            "        ,a.tax_amount,a.remarks,a.cash_id," & vbCrLf &
            "(select name from customers where id=a.cash_id and comp_id=d.id) fund_name," & vbCrLf &
            "c.name curr_name,a.bill_no2,a.bill_no2 p_ref_no,a.tr_type,a.is_back,a.bill_type,c.id curr,a.id p_id," & vbCrLf &
            "        a.br_id,a.cus_id,COALESCE(a.cus_id::text,a.param2) cus_name,a.discount_id,a.cc_cus_id" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & ",a.cost2,a.cost_id,a.paid_amount" & vbCrLf &
            "from bills a,currency c,companies d " & vbCrLf &
            "where  a.comp_id=d.id" & vbCrLf &
            "and a.curr_id=c.id" & vbCrLf &
            "and d.id=@comp_id and a.id=@bill_tr_id and a.tr_type=@tr_type"
        __BuildControl__control224(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control229() As Parameter
        Dim param As Parameter = New Parameter()
        param.DefaultValue = "0"
        param.Name = "item_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control228(__ctrl As ParameterCollection)
        Dim itemIdParam As Parameter = __BuildControl__control229()
        __ctrl.Add(itemIdParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_end_date2() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        SqlDataSource_end_date2 = dataSource
        dataSource.ID = "SqlDataSource_end_date2"
        dataSource.SelectCommand = "select b.id,b.name,b.name item_date from unit_item a,units b " & vbCrLf &
            "        where a.unit_id=b.id and  a.item_id=@item_id"
        __BuildControl__control228(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control231() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "bill_tr_id"
        param.SessionField = "bill_tr_id"
        param.DefaultValue = "-1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control232() As Parameter
        Dim param As Parameter = New Parameter()
        param.DefaultValue = "0"
        param.Name = "item_no"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control233() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "br_id"
        param.SessionField = "br_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control234() As Parameter
        Dim param As Parameter = New Parameter()
        param.Name = "tr_type"
        param.DefaultValue = "1"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control235() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "user_id"
        param.SessionField = "user_id"
        param.DefaultValue = "0"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control236() As SessionParameter
        Dim param As SessionParameter = New SessionParameter()
        param.Name = "session_id"
        param.SessionField = "session_id"
        param.DefaultValue = "-1"
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control237() As Parameter
        Dim param As Parameter = New Parameter()
        param.DefaultValue = "0"
        param.Name = "item_id"
        param.Type = TypeCode.Int32
        Return param
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control230(__ctrl As ParameterCollection)
        Dim billTrIdParam As SessionParameter = __BuildControl__control231()
        __ctrl.Add(billTrIdParam)
        Dim itemNoParam As Parameter = __BuildControl__control232()
        __ctrl.Add(itemNoParam)
        Dim brIdParam As SessionParameter = __BuildControl__control233()
        __ctrl.Add(brIdParam)
        Dim trTypeParam As Parameter = __BuildControl__control234()
        __ctrl.Add(trTypeParam)
        Dim userIdParam As SessionParameter = __BuildControl__control235()
        __ctrl.Add(userIdParam)
        Dim sessionIdParam As SessionParameter = __BuildControl__control236()
        __ctrl.Add(sessionIdParam)
        Dim itemIdParam As Parameter = __BuildControl__control237()
        __ctrl.Add(itemIdParam)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlSqlDataSource_end_date() As SqlDataSource
        Dim dataSource As SqlDataSource = New SqlDataSource()
        SqlDataSource_end_date = dataSource
        dataSource.ID = "SqlDataSource_end_date"
        dataSource.SelectCommand = "select br_id,item_name,item_qty,COALESCE(item_date::text,'') item_date " & vbCrLf &
            "          from get_item_qty_e_date(@bill_tr_id,@item_no,@br_id,@tr_type,false,false,@user_id,@session_id) where item_name=@item_id "
        __BuildControl__control230(dataSource.SelectParameters)
        dataSource.ProviderName = Convert.ToString(ConnectionStringsExpressionBuilder.GetConnectionStringProviderName("ConnectionString"), CultureInfo.CurrentCulture)
        Return dataSource
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(__ctrl As usercontrols_bill_edit_ascx)
        Dim placeHolder As PlaceHolder = __BuildControl__control2()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(placeHolder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Dim scriptManager As ScriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf &
            "<div align=""center"" class=""container-fluid p-0 m-0 h-100"">" & vbCrLf & vbCrLf &
            vbTab & "<div class=""row  w-100 h-100 p-0 m-0""" & vbCrLf &
            vbTab & vbTab & "id=""container"">" & vbCrLf & vbCrLf &
            vbTab & vbTab & "<div class=""col-12 w-100 m-0 p-0"" dir=""rtl"" >" & vbCrLf & vbCrLf & vbCrLf &
            vbTab & vbTab & vbTab))
        Dim callbackPanel As BootstrapCallbackPanel = __BuildControlASPxCallbackPanel1()
        parser.AddParsedSubObject(callbackPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim hfMain As ASPxHiddenField = __BuildControlhf()
        parser.AddParsedSubObject(hfMain)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim hfTrId As ASPxHiddenField = __BuildControlhf_tr_id()
        parser.AddParsedSubObject(hfTrId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim hfBTrId As ASPxHiddenField = __BuildControlhf_b_tr_id()
        parser.AddParsedSubObject(hfBTrId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim hfOpt As ASPxHiddenField = __BuildControlhf_opt()
        parser.AddParsedSubObject(hfOpt)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim hfChange As ASPxHiddenField = __BuildControlhf_change()
        parser.AddParsedSubObject(hfChange)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim hfTrType As ASPxHiddenField = __BuildControlhf_tr_type()
        parser.AddParsedSubObject(hfTrType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim hfEndDate As ASPxHiddenField = __BuildControlhf_end_date()
        parser.AddParsedSubObject(hfEndDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim hfItemPrice As ASPxHiddenField = __BuildControlhf_item_price()
        parser.AddParsedSubObject(hfItemPrice)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim hfTaxId As ASPxHiddenField = __BuildControlhf_tax_id()
        parser.AddParsedSubObject(hfTaxId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab & vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim sdsGv As SqlDataSource = __BuildControlSqlDataSource_gv()
        parser.AddParsedSubObject(sdsGv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim sdsItems As SqlDataSource = __BuildControlSqlDataSource_items()
        parser.AddParsedSubObject(sdsItems)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim sdsTax As SqlDataSource = __BuildControlSqlDataSource_tax()
        parser.AddParsedSubObject(sdsTax)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & vbTab))
        Dim sdsAccounts As SqlDataSource = __BuildControlSqlDataSource_accounts()
        parser.AddParsedSubObject(sdsAccounts)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim sdsUnits As SqlDataSource = __BuildControlSqlDataSource_units()
        parser.AddParsedSubObject(sdsUnits)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim sdsBill As SqlDataSource = __BuildControlSqlDataSource1()
        parser.AddParsedSubObject(sdsBill)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim sdsEndDate2 As SqlDataSource = __BuildControlSqlDataSource_end_date2()
        parser.AddParsedSubObject(sdsEndDate2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbTab & vbTab & vbTab))
        Dim sdsEndDate As SqlDataSource = __BuildControlSqlDataSource_end_date()
        parser.AddParsedSubObject(sdsEndDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf &
            vbTab & vbTab & "</div>" & vbCrLf &
            vbTab & "</div>" & vbCrLf & vbCrLf &
            "</div>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
