<%@ Page Language="VB" AutoEventWireup="false" CodeBehind="TheaterViewSurgeryApprovalStatus.aspx.vb" Inherits="Theater_ViewSurgeryApprovalStatus" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title></title>
    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" src="../jqueryui/js/jquery-1.9.0.js"></script>
    <script type="text/javascript" src="../jqueryui/js/jquery-ui-1.10.0.custom.js"></script>
	<link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <script type="text/javascript" src="../jqueryui/js/jquery.dataTables.js"></script>
    <script type="text/javascript" src="../jqueryui/js/date.js"></script>
    <script type="text/javascript" src="../jqueryui/js/Consultation.js"></script>
    <link type="text/css" href="../css/basic.css" rel="stylesheet" media="screen" /> 
    <link type="text/css" rel="Stylesheet" href="../CSS/bluestyle.css" />
    <link href="../CSS/StyleForms.css" type="text/css" rel="stylesheet" />
    <link href="css/TheatreStyle.css" rel="stylesheet" type="text/css" />
</head>
<body>
    <form id="form1" runat="server">
    <asp:ScriptManager ID="scripmanager1" runat="server">
    </asp:ScriptManager>
    <div id="SummaryDiv" style="border: none; margin-top: 0px;">
        <asp:UpdateProgress ID="UpdateProgress1" runat="server" AssociatedUpdatePanelID="UpdParameter">
            <ProgressTemplate>
                <div class="divNormalMessage">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel ID="UpdParameter" runat="server">
            <ContentTemplate>
                <div id="Divtheatre">
                    
                    <div id="DivSurgeon" runat="server">
                        <div class="HeaderTitles">
                            Summary Of Surgeon(s)</div>
                        <div class="Titles">
                            <asp:Repeater runat="server" ID="rptSurgeon">
                                        <HeaderTemplate>
                                        <table width="100%" id="tblReports" class="" cellpadding="0" cellspacing="1" style="margin-top: -1px;">
                                    </HeaderTemplate>
                                        <ItemTemplate>
                                        <tbody>
                                            <tr bgcolor="#f4f4f4">
                                                <td>
                                                    <%#Container.ItemIndex + 1%>
                                                </td>
                                                <td>
                                                    <%#Container.DataItem("TypeName") %>
                                                </td>
                                                <td>
                                                    <%#StrConv(Container.DataItem("ResType"), VbStrConv.ProperCase)%>
                                                </td>
                                                <td>
                                                    <%#StrConv(Container.DataItem("Status"), VbStrConv.ProperCase)%>
                                                </td>
                                            </tr>
                                        </tbody>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </table>
                                    </FooterTemplate>
                            </asp:Repeater>
                            </div>
                        </div>
                    
                    <div id="DivAnaesthesiologist" runat="server">
                        <div class="HeaderTitles">
                            Summary Of Anaesthesiologist</div>
                        <div class="Titles">
                            <asp:Repeater runat="server" ID="rptAnaesthesiologist">
                                        <HeaderTemplate>
                                        <table width="100%" id="tblReports" class="" cellpadding="0" cellspacing="1" style="margin-top: -1px;">
                                    </HeaderTemplate>
                                        <ItemTemplate>
                                        <tbody>
                                            <tr bgcolor="#f4f4f4">
                                                <td>
                                                    <%#Container.ItemIndex + 1%>
                                                </td>
                                                <td>
                                                    <%#Container.DataItem("TypeName") %>
                                                </td>
                                                <td>
                                                    <%#StrConv(Container.DataItem("ResType"), VbStrConv.ProperCase)%>
                                                </td>
                                                <td>
                                                    <%#StrConv(Container.DataItem("Status"), VbStrConv.ProperCase)%>
                                                </td>
                                            </tr>
                                        </tbody>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </table>
                                    </FooterTemplate>
                            </asp:Repeater>
                            </div>
                        </div>
                    
                    <div id="DivCirculatoryNurse" runat="server">
                        <div class="HeaderTitles">
                            Summary Of Circulatory Nurse</div>
                        <div class="Titles">
                            <asp:Repeater runat="server" ID="rptCirculatoryNurse">
                                        <HeaderTemplate>
                                        <table width="100%" id="tblReports" class="" cellpadding="0" cellspacing="1" style="margin-top: -1px;">
                                    </HeaderTemplate>
                                        <ItemTemplate>
                                        <tbody>
                                            <tr bgcolor="#f4f4f4">
                                                <td>
                                                    <%#Container.ItemIndex + 1%>
                                                </td>
                                                <td>
                                                    <%#Container.DataItem("TypeName") %>
                                                </td>
                                                <td>
                                                    <%#StrConv(Container.DataItem("Status"), VbStrConv.ProperCase)%>
                                                </td>
                                            </tr>
                                        </tbody>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </table>
                                    </FooterTemplate>
                            </asp:Repeater>
                            </div>
                        </div>
                    
                    <div id="DivScrubNurse" runat="server">
                        <div class="HeaderTitles">
                            Summary Of Scrub Nurse</div>
                        <div class="Titles">
                            <asp:Repeater runat="server" ID="RptScrubNurse">
                                        <HeaderTemplate>
                                        <table width="100%" id="tblReports" class="" cellpadding="0" cellspacing="1" style="margin-top: -1px;">
                                    </HeaderTemplate>
                                        <ItemTemplate>
                                        <tbody>
                                            <tr bgcolor="#f4f4f4">
                                                <td>
                                                    <%#Container.ItemIndex + 1%>
                                                </td>
                                                <td>
                                                    <%#Container.DataItem("TypeName") %>
                                                </td>
                                                <td>
                                                    <%#StrConv(Container.DataItem("Status"), VbStrConv.ProperCase)%>
                                                </td>
                                            </tr>
                                        </tbody>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </table>
                                    </FooterTemplate>
                            </asp:Repeater>
                            </div>
                        </div>
                    
                    <div id="DivEquiptment" runat="server">
                        <div class="HeaderTitles">
                            Summary Of Equiptment</div>
                        <div class="Titles">
                            <asp:Repeater runat="server" ID="rptEquiptment">
                                        <HeaderTemplate>
                                        <table width="100%" id="tblReports" class="" cellpadding="0" cellspacing="1" style="margin-top: -1px;">
                                    </HeaderTemplate>
                                        <ItemTemplate>
                                        <tbody>
                                            <tr bgcolor="#f4f4f4">
                                                <td>
                                                    <%#Container.ItemIndex + 1%>
                                                </td>
                                                <td>
                                                    <%#Container.DataItem("TypeName") %>
                                                </td>
                                                <td>
                                                    <%#StrConv(Container.DataItem("Status"), VbStrConv.ProperCase)%>
                                                </td>
                                            </tr>
                                        </tbody>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </table>
                                    </FooterTemplate>
                            </asp:Repeater>
                            </div>
                        </div>
                    
                </div>
            </ContentTemplate>
        </asp:UpdatePanel>
    </div>
    </form>
</body>
</html>
