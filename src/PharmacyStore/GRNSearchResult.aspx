<%@ Page Async="false" Language="VB" AutoEventWireup="false" CodeBehind="GRNSearchResult.aspx.vb" Inherits="PharmacyStore_GRNSearchResult" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <title></title>
    <link href="../CSS/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
    <script src="../JS/Common.js" type="text/javascript"></script>
    <script src="../jqueryui/js/jquery.js" type="text/javascript"></script>
    <script src="../jqueryui/js/jquery-1.9.0.min.js" type="text/javascript"></script>
    <script src="../jqueryui/js/jquery-ui-1.10.0.custom.min.js" type="text/javascript"></script>
    <script src="../JS/jquery.dataTables.js" type="text/javascript"></script>
    <script src="../JS/jquery.dataTables.defaults.js" type="text/javascript"></script>
    <script src="../Jquery/Jquery-1.4.1.min.js" type="text/javascript"></script>
    <script src="../Jquery/iutil.js" type="text/javascript"></script>
    <script type="text/javascript">
        $(document).ready(function () {

            // Datepicker
        });
        $(function () {
            $.datepicker.setDefaults($.datepicker.regional[""]);

        });
        function loadcalendar() {


        }


        function FuncClose() {
            window.open('SlideSummary.aspx', "_self").close();
        }

      
           

       
    
     
       
    
    </script>
</head>
<body>
    <form id="form1" runat="server">
    <div class="spacerdiv"></div>
     <div id="divGRNSchedule" runat="server" class="" style="width: 100%; padding-top: 0%; overflow:hidden;">
                            <div align="center">
    <div class="headdiv" align="center">
    <div class="lfthead">GRN# <asp:Label ID="grndisplay" runat="server" Text=""></asp:Label></div>
    <div class="cnthead"><asp:Label ID="datedisply" runat="server" Text=""></asp:Label></div>
    <div class="rgthead">Pur.# <asp:Label ID="purdisply" runat="server" Text=""></asp:Label></div>
    </div>
    </div>
    <div>  
           <div id="DivdetailedGRN" runat="server" style=" height: 272px; overflow:auto;">
             <asp:ScriptManager ID="ScriptManager1" runat="server">
             </asp:ScriptManager>
             <asp:UpdatePanel ID="UpdatePanel2" runat="server">
             <ContentTemplate>            
             <div class="spacerdiv"></div>   
             <asp:Repeater ID="rptGRNWiseSearch2" runat="server">
                <HeaderTemplate>
                <table class="tblBatch">
                </HeaderTemplate>
                <ItemTemplate>
                         <tbody>
                                <tr>
                                    <td style="width: 10%;">
                                        <%# Container.DataItem("ITC_BATCHNO")%>
                                    </td>                                 
                                    <td style="width: 10%;">
                                       <%#DataBinder.Eval(Container.DataItem, "ITD_EXPDATE", "{0:dd/MM/yyyy}")%> 
                                    </td>
                                    <td style="width: 10%;text-align:right;">
                                     
                                        <asp:Label ID="qtylbl" runat="server" Text='<%# String.Format("{0:0}", Eval("PDN_QTY")) %>'></asp:Label>/
                                         <asp:Label ID="purtype" runat="server" Text='<%# Container.DataItem("ITC_PURTYPE")%>'></asp:Label>                                
                                    </td>
                                    <td style="width: 10%;text-align:right;"">
                                     
                                       <asp:Label ID="freelbl" runat="server" Text='<%# String.Format("{0:0}", Eval("PDN_FREE")) %>'></asp:Label>/
                                         <asp:Label ID="freetype" runat="server" Text='<%# Container.DataItem("ITC_FRETYPE")%>'></asp:Label>                                  
                                    </td>
                                        <td style="width: 10%; text-align:right;">
                                        <asp:Label ID="ratelbl" runat="server" Text='<%# String.Format("{0:n2}", Eval("PDN_RATE")) %>'></asp:Label>                                          
                                    </td>  
                                       <td style="width: 10%; text-align:right;">
                                     <asp:Label ID="taxlbl" runat="server" Text='<%# String.Format("{0:n2}", Eval("PDN_TAXAMT")) %>'></asp:Label>  
                                    </td>
                                    <td style="width: 10%;">
                                     <asp:Label ID="valuelbl" runat="server" CssClass="FLR" Text=""></asp:Label>    
                                    </td>
                                        <td style="width: 10%; text-align:right;">
                                            
                                          <asp:Label ID="mrplbl" runat="server" Text='<%# String.Format("{0:n2}", Eval("ITN_MRP")) %>'></asp:Label>/
                                          <asp:Label ID="mrptype" runat="server" Text='<%# Container.DataItem("ITC_MRPTYPE")%>'></asp:Label>  
                                          
                                    </td>
                                </tr>
                    </ItemTemplate>
                    <FooterTemplate>
                            </table>                             
                    </FooterTemplate>
            </asp:Repeater>
                     
             </ContentTemplate>
             </asp:UpdatePanel>
                 </div>
    </div>
    </div>
    </form>
    
    
</body>
</html>
