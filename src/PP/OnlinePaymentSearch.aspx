<%@ Page Language="VB" AutoEventWireup="false" CodeFile="OnlinePaymentSearch.aspx.vb" Inherits="OnlinePaymentSearch" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <meta name="viewport" content="width=device-width, initial-scale=1.0, maximum-scale=1.0, user-scalable=0" />
    <title>Online Payment Status Search</title>
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />

 <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
   
  <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />


<style type="text/css" >

/* Selected */
tr.Selectedrow {
    background-color: #498cf7 !important ;
    color: white;
}
td
{
    font-size :11px ;
}


#tblrptpat th,
    #tblrptpat td {
        font-size: 12px !important;
        border: 1px solid #ccc;
     border-top:none;}
        
.truncate {
     white-space: nowrap;
   overflow: hidden;
   text-overflow: ellipsis;
}

</style>

</head>
<body>
    <form id="form1" runat="server">
    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
    <!-- Headings -->
    <asp:UpdatePanel ID="UpdatePanel1" runat="server">
        <ContentTemplate>
            <div id="SummaryDiv" style="width: 100%; box-sizing: border-box; margin-top: 40px;
                padding: 4px;">
                <asp:UpdateProgress ID="divLoadMessage" runat="server">
                    <ProgressTemplate>
                        <div class="divNormalMessage">
                            Processing.. Please Wait...
                        </div>
                    </ProgressTemplate>
                </asp:UpdateProgress>
            
                        <tr>
                            <td style="width: 5%;">
                                <strong><span style="color: #555555">From :</span></strong>
                            </td>
                            <td>
                                <asp:TextBox ID="txtfrom" runat="server" Style="width: 80px;" TabIndex="1"></asp:TextBox>
                            </td>
                            <td>
                                To
                                <asp:TextBox ID="txtto" runat="server" Style="width: 80px;" TabIndex="2"></asp:TextBox>
                            </td>
                            <td style="width:20%;">
                               Trans. ID
                                <input id="txtTransID" runat="server" type="text" style="width: 67%;"/>
                            </td>
                            <td style="width:12%;">
                            Patient ID
                                <input id="txtPatientNo" runat="server" type="text" style="width: 50%;"/>
                            </td>
                            
                                    <td style="width:16%;">Status
                            <select id="cmbStatus" runat="server">
                                        <option value="A">All</option>
                                        <option value="F">Failed</option>
                                        <option value="N">Payment Initiated</option>
                                        <option value="S">Succes</option>
                                        
                                    </select>
                            </td>
                            <td style="width:17%;">
                            Payment Gateway
                            <asp:DropDownList runat="server" ID="ddlPayGateway">
                            
                                     
                                    </asp:DropDownList>
                            </td>
                            <td>
                                <asp:Button ID="butsearch" runat="server" AccessKey="R" Text="Search [Alt+R]" class="NewButton" />
                            </td>
                            <td>
                                <asp:Button ID="btnClear" runat="server" AccessKey="C" Text="Clear [Alt+C]" class="NewButton" />
                            </td>
                    
                        </tr>
                        <asp:Button ID="BtLoad" runat="server" Text="Button" Style="display: none;" />
                        <asp:HiddenField ID="hiddenipno" runat="server" />
                        <asp:Repeater ID="rptpat" runat="server">
                            <HeaderTemplate>
                            </HeaderTemplate>
                            <ItemTemplate>
                            <tr class="Selectedrow" data-receipt= "<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_PGRECEIPTNO"))) %>" data-paymode="<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_PGPAYMENTMODE"))) %>"
                            data-TxnID= "<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_TRANSACTIONID"))) %>" data-txndate= "<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("txndate"))) %>" data-PayTxnID="<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_PGTXNID"))) %>"
                            data-TxnType= "<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_TRANSTYPE"))) %>" data-PtNo= "<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PT_NO"))) %>" data-PtName= "<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_PTNAME"))) %>"
                            data-Amount= "<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPN_AMOUNT"))) %>" data-PayFrom="<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_FROM"))) %>" data-status="<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_PAYMENTSTATUS"))) %>" 
                            >
                                <td style="max-width: 2%;">
                                    <%# Container.ItemIndex + 1 %>
                                </td>
                                <td style="max-width: 10%;">
                                  
                                    <%# If(Not IsDBNull(Container.DataItem("OPD_DATE")), New GenFunction().GetDateString(CDate(Container.DataItem("OPD_DATE")), "dd/MM/yyyy hh:mm tt"), "") %>
                                   <input type="hidden" id="hidReceiptNo" runat="server" value='<%# Container.DataItem("OPC_PGRECEIPTNO") %>' />
                                   <input type="hidden" id="hidPaymentMode" runat="server" value='<%# Container.DataItem("OPC_PGPAYMENTMODE") %>' />
                                    <input type="hidden" id="hidTxnID" runat="server" value='<%# Container.DataItem("OPC_TRANSACTIONID") %>' />
                                </td>
                                <td style="max-width: 10%;">
                                   
                              <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_PGTXNID"))) %>
                                </td>
                                <td style="max-width: 10%;">
                                     <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_TRANSTYPE"))) %>
                                  
                                </td>
                                <td style="max-width: 5%;">
                                    <asp:Label ID="lblpatno" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PT_NO"))) %>'></asp:Label>
                                </td>
                                <td class="PInfoTd" style="max-width: 25%; text-overflow: ellipsis; overflow: hidden;">
                                      <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_PTNAME"))) %>
                                </td>
                                <td style="max-width: 5%;overflow: hidden;text-align:right;">
                                     <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPN_AMOUNT"))) %>
                                </td>
                                 <td style="max-width: 15%;">
                                     <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Info"))) %>
                                </td>
                                <td style="max-width: 5%;">
                                     <%# HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("OPC_FROM"))) %>
                                </td>
                              
                                <td style="max-width: 13%;">
                           
                                    <%# IIf(Container.DataItem("OPC_PAYMENTSTATUS") = "F", "Failed", IIf(Container.DataItem("OPC_PAYMENTSTATUS") = "S", "Success", "Payment Initiated")) %>
                                </td>
                            </tr>
                        </ItemTemplate>
                        <FooterTemplate>
                            </table>
                        </FooterTemplate>
                    </asp:Repeater>
            </div>
        </ContentTemplate>
        <Triggers>
            <asp:AsyncPostBackTrigger ControlID="BtLoad" EventName="Click" />
        </Triggers>
    </asp:UpdatePanel>
    </form>
</body>
</html>
