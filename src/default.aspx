<%@ Page Language="VB" AutoEventWireup="false" CodeFile="default.aspx.vb" Inherits="admin_default" ViewStateEncryptionMode="Always" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">    
    <link href="~/App_Themes/stylesheet-8000.css" rel="stylesheet" type="text/css"  />
<script type="text/javascript" src="/App_JScript/jquery-1.9.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8000.min.js"></script>
<title></title>
        <asp:Literal ID="litHead" runat="server" />
    <style type="text/css">
        .style5
        {
            width: 4px;
        }
        .style16
        {
            width: 30%;
            vertical-align: top;
        }
        .style17
        {
            width: 70%;
            vertical-align: top;
        }
    </style>


    
</head>
<body>
    <form id="form1" runat="server">
        <telerik:RadStyleSheetManager ID="RadStyleSheetManager1" runat="server"></telerik:RadStyleSheetManager>
        <telerik:RadScriptManager ID="RadScriptManager1" AsyncPostBackTimeout="3600" runat="server"></telerik:RadScriptManager>
    <telerik:RadAjaxManager AsyncPostBackTimeout="3600" ID="RadAjaxManager1" runat="server">
       <AjaxSettings>
            <telerik:AjaxSetting AjaxControlID="SpeedTestButton">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="WebTimeStart" />
                </UpdatedControls>
            </telerik:AjaxSetting >
        </AjaxSettings>
    </telerik:RadAjaxManager>
       <div id="outerPageContainer" class="outerPageContainer">
         <telerik:RadAjaxPanel Width="100%" Height="100%" CssClass="mainPanel" ID="MainPanel" runat="server" style="overflow: auto;">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
            <div id="paddingContainer" class="paddingContainer">
    <div class="title"><asp:Image runat="server" ID="Image1" ImageUrl="~/images/black-system-settings-16.png" ImageAlign="Baseline" /><asp:Image runat="server" ID="Image3" ImageUrl="~/images/black-information-16.png" ImageAlign="Baseline" />&nbsp;About</div>
                        <div class="line" style="width: 545px;"></div> 
                </td>
                <td class="style5">&nbsp;</td>
                <td class="style17">
                    <div class="title"><asp:Image runat="server" ID="Image2" ImageUrl="~/images/black-reporting-16.png" ImageAlign="Baseline" />&nbsp;Build Details</div>
                    
                    <div class="line" style="width: 570px;"></div> 

                    <table style="border: 0px; padding: 0px;">
                        <tr>
                            <td class="style16">
                                Main Build Number : <strong><asp:Label runat="server" ID="BuildNoLabel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Browser Extension API Build Number : <strong><asp:Label runat="server" ID="BrowserBuildNo" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Mobile Client Build Number : <strong><asp:Label runat="server" ID="MobileBuildNo" Text=""></asp:Label></strong></td>
                        </tr>
                         <tr>
                            <td class="style16">
                                Password Reset Portal Build Number : <strong><asp:Label runat="server" ID="ResetPortalLabel" Text=""></asp:Label></strong></td>
                        </tr>
                         <tr>
                            <td class="style16">
                                Remote Site Locations Build Number : <strong><asp:Label runat="server" ID="RemoteSitesLabel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Web Server Name : <strong><asp:Label runat="server" ID="WebServerName" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Database Server Name : <strong><asp:Label runat="server" ID="DatabaseServerName" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                FIPS Encryption : <strong><asp:Label runat="server" ID="FIPSLabel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Authentication Model : <strong><asp:Label runat="server" ID="AuthenticationModel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Total Users : <strong><asp:Label runat="server" ID="UsersLabel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Total Security Administrators : <strong><asp:Label runat="server" ID="SecurityAdministratorsLabel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Total Shared Password Lists : <strong> <asp:Label runat="server" ID="SharedPasswordListsLabel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Total Shared Passwords : <strong>   <asp:Label runat="server" ID="SharedPasswordsLabel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Total Expired Passwords : <strong> <asp:Label runat="server" ID="ExpiredSharedPasswordsLabel" Text=""></asp:Label></strong></td>
                        </tr>
                        <tr>
                            <td class="style16">
                                Total Auditing Events : <strong> <asp:Label runat="server" ID="AuditEventsLabel" Text=""></asp:Label>
                            </td>
                        </tr>
                    </table>
                </td>
            </tr>
        </table>

        <asp:LinkButton CssClass="stLink2" CausesValidation="false" ID="SpeedTestButton" OnClientClick="updateClientTime();" runat="server" Visible="false">Speed Test</asp:LinkButton>


        <div id="MaintenanceModeDiv" runat="server">
             <div class="line" style="width: 820px;"></div> 
             <div class="title"><asp:Image runat="server" ID="Image4" ImageUrl="~/images/black-upgrade-16.png" ImageAlign="Baseline" />&nbsp;<asp:Label ID="MaintenanceModeLabel" runat="server" Text="Maintenance Mode" ></asp:Label>
                
                <asp:LinkButton CssClass="stLink2" CausesValidation="false" ID="MaintenanceModeButton" runat="server">Disable Maintenance Mode</asp:LinkButton>
             <br /><br />
            <div class="line" style="width: 820px;"></div>   
        </div>
        <div id="EnableMaintenanceModeDiv" runat="server">
             <div class="line" style="width: 820px;"></div> 
             <div class="title"><asp:Image runat="server" ID="Image5" ImageUrl="~/images/black-upgrade-16.png" ImageAlign="Baseline" />&nbsp;Maintenance Mode
                
                <asp:LinkButton CssClass="stLink2" CausesValidation="false" style="float: left;" ID="EnableMaintenanceButton" runat="server">Enable Maintenance Mode</asp:LinkButton>
            <div id="MissingRoleDiv" runat="server" Visible="false" style="padding-top: 3px;">
                 &nbsp;&nbsp;&nbsp;<asp:Image runat="server" ID="Image6" ImageUrl="~/images/red-info-16.png" ImageAlign="AbsBottom" />&nbsp;You do not have the required Security Administrator Role to enable Maintenance Mode.
            </div>

             <br />
            <br />
            <div class="line" style="width: 820px;"></div>   
         </div>

        <table style="border: 0px; padding: 0px;">
            <tr>
                <td style="vertical-align: top;">
                     <div id="ActiveUsersDiv" runat="server" style="width: 280px;">
                         <div class="title"><asp:Image runat="server" ID="Image7" ImageUrl="~/images/black-preferences-16.png" ImageAlign="Baseline" />&nbsp;Active Users</div>  
                        To view the active users on the Passwordstate web site, please click on the button below.

                        <br /><br /><br /><br />
                        <asp:LinkButton CssClass="stLink2" CausesValidation="false" style="float: left;" ID="ActiveUsersButton" runat="server">View Active Users</asp:LinkButton>
                         <br />
                        <br />
                     </div>
                </td>
                <td style="vertical-align: top; width: 10px;"></td>
                <td style="vertical-align: top;">
                    <div id="QueuedEmailssDiv" runat="server" style="width: 280px;">
                        <div class="title"><asp:Image runat="server" ID="Image8" ImageUrl="~/images/black-preferences-16.png" ImageAlign="Baseline" />&nbsp;Queued Emails</div>  
                        To view the queued emails 'waiting' for the Alerts service to process, please click the button below.

                        <br /><br /><br /><br />
                        <asp:LinkButton CssClass="stLink2" CausesValidation="false" style="float: left;" ID="QueuedEmailsButton" runat="server">View Queued Emails</asp:LinkButton>
                         <br />
                        <br />
                     </div>
                </td>
                <td style="vertical-align: top; width: 10px;"></td>
                <td style="vertical-align: top;">
                    <div id="HealthReportsDiv" runat="server" style="width: 280px;">
                        <div class="title"><asp:Image runat="server" ID="Image9" ImageUrl="~/images/black-health-16.png" ImageAlign="Baseline" />&nbsp;Health Report</div>  
                        To view if there are any recommendations regarding the 'health' of Passwordstate, please click the button below.

                        <br /><br /><br />
                        <asp:LinkButton CssClass="stLink2" CausesValidation="false" style="float: left;" ID="HealthReportButton" runat="server">View Health Report</asp:LinkButton>
                         <br />
                        <br />
                     </div>
                </td>
            </tr>
        </table>
         <div class="line" style="width: 820px;"></div> 
            </div>
        </div>
        </telerik:RadAjaxPanel>
        </div>
        <asp:TextBox runat="server" ID="WebTimeStart" style="display: none;"></asp:TextBox>
        <asp:LinkButton runat="server" ID="SpeedTestButton2" CausesValidation="false" style="display: none;"></asp:LinkButton>        
        
    </form>
</body>
</html>
