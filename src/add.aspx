<%@ Page Language="VB" AutoEventWireup="false" ValidateRequest="true" ViewStateEncryptionMode="Always" CodeBehind="add.aspx.vb" Inherits="admin_sitelocations_add" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <link rel="stylesheet" href="~/App_Themes/stylesheet-8000.css" type="text/css" />
<script type="text/javascript" src="/App_JScript/jquery-1.12.4.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8397.min.js"></script>
    <title></title><asp:Literal ID="litHead" runat="server"></asp:Literal>
</head>
<body>
    <form id="form1" runat="server">
    <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600"></telerik:RadScriptManager>
    <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
        <AjaxSettings>
            <telerik:AjaxSetting AjaxControlID="GenerateNewKeyButton">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="InTransitKey" UpdatePanelRenderMode="Inline" />
                </UpdatedControls>
            </telerik:AjaxSetting>
        </AjaxSettings>
    </telerik:RadAjaxManager>
    <br />
    
    <div id="outerPageContainer" class="outerPageContainer">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
            <div id="paddingContainer" class="paddingContainer">
         <div class="title"><asp:Image ID="Image2" runat="server" ImageUrl="~/images/black-building-16.png" ImageAlign="Baseline" />&nbsp;Add New Remote Site Location</div> 
    <div class="line" style="width: 300px;"></div>  

        To add a new Remote Site Location to Passwordstate, please fill in the details below.<br /><br />

    <telerik:RadTabStrip ID="RadTabStrip1" runat="server" 
            Orientation="HorizontalTop" SelectedIndex="0" MultiPageID="RadMultiPage1" Skin="Metro" 
            CausesValidation="false" Width="895px">
            <Tabs>
                <telerik:RadTab Text="Remote Site Location"></telerik:RadTab>
                <telerik:RadTab Text="Allowed IP Ranges"></telerik:RadTab>
            </Tabs>
        </telerik:RadTabStrip>
    <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->
    <telerik:RadMultiPage ID="RadMultiPage1" runat="server" SelectedIndex="0" CssClass="multiPage" Width="895px">

        <!-- Beginning of Remote Site Location Tab -->
        <telerik:RadPageView ID="DetailsPage" runat="server">
        <div style="padding: 15px;">
            
            Please specify appropriate details below for this Remote Site.<br /><br />
            
                <table>
                    <tr>
                        <td style="height: 25px; width: 250px; vertical-align: top;"><asp:Label ID="Label1" runat="server" Text="Site Location Name : "></asp:Label><span class="requiredField">*</span>
                        </td>
                        <td style="height: 25px; vertical-align: top;"><asp:TextBox ID="SiteLocation" runat="server" Width="460px" MaxLength="100"></asp:TextBox><br />
                        </td>
                    </tr>
                    <tr>
                        <td style="height: 25px; width: 250px; vertical-align: top;"><asp:Label ID="Label2" runat="server" Text="In-Transit Encryption Key : "></asp:Label><span class="requiredField">*</span>
                        </td>
                        <td style="height: 25px; vertical-align: top;"><asp:TextBox ID="InTransitKey" runat="server" Width="460px"></asp:TextBox> <asp:LinkButton ID="GenerateNewKeyButton" CssClass="stLink2" runat="server" CausesValidation="false">Generate New Key</asp:LinkButton>
                        </td>
                    </tr>
                    <tr>
                        <td style="height: 30px; width: 250px; vertical-align: top;"><asp:Label ID="Label5" runat="server" Text="Agent Poll Frequency : "></asp:Label>
                        </td>
                        <td style="height: 30px; vertical-align: top;">
                             <telerik:RadComboBox ID="PollFrequency" runat="server" Skin="Metro" Width="45px" DropDownWidth="280px" DropDownCssClass="multipleRowsColumns" style="margin-top: -4px;">
                                <Items>
                                    <telerik:RadComboBoxItem Text="05" Value="5" />
                                    <telerik:RadComboBoxItem Text="10" Value="10" />
                                    <telerik:RadComboBoxItem Text="15" Value="15" />
                                    <telerik:RadComboBoxItem Text="30" Value="30" />
                                    <telerik:RadComboBoxItem Text="60" Value="60" />
                                    <telerik:RadComboBoxItem Text="120" Value="120" />
                                    <telerik:RadComboBoxItem Text="240" Value="240" />
                                    <telerik:RadComboBoxItem Text="480" Value="480" />
                                </Items>
                            </telerik:RadComboBox>
                                &nbsp;Minutes
                        </td>
                    </tr>
                     <tr>
                        <td style="height: 35px; width: 250px; vertical-align: top;"><asp:Label ID="Label4" runat="server" Text="Maintenance Window : "></asp:Label><span class="requiredField">*</span>
                        </td>
                        <td style="height: 35px; vertical-align: top;">
                             <telerik:RadComboBox ID="MaintenanceStart" runat="server" Skin="Metro" Width="45px" DropDownWidth="280px" DropDownCssClass="multipleRowsColumns" style="margin-top: -4px;">
                                <Items>
                                    <telerik:RadComboBoxItem Text="00" Value="00" />
                                    <telerik:RadComboBoxItem Text="01" Value="01" />
                                    <telerik:RadComboBoxItem Text="02" Value="02" />
                                    <telerik:RadComboBoxItem Text="03" Value="03" />
                                    <telerik:RadComboBoxItem Text="04" Value="04" />
                                    <telerik:RadComboBoxItem Text="05" Value="05" />
                                    <telerik:RadComboBoxItem Text="06" Value="06" />
                                    <telerik:RadComboBoxItem Text="07" Value="07" />
                                    <telerik:RadComboBoxItem Text="08" Value="08" />
                                    <telerik:RadComboBoxItem Text="09" Value="09" />
                                    <telerik:RadComboBoxItem Text="10" Value="10" />
                                    <telerik:RadComboBoxItem Text="11" Value="11" />
                                    <telerik:RadComboBoxItem Text="12" Value="12" />
                                    <telerik:RadComboBoxItem Text="13" Value="13" />
                                    <telerik:RadComboBoxItem Text="14" Value="14" />
                                    <telerik:RadComboBoxItem Text="15" Value="15" />
                                    <telerik:RadComboBoxItem Text="16" Value="16" />
                                    <telerik:RadComboBoxItem Text="17" Value="17" />
                                    <telerik:RadComboBoxItem Text="18" Value="18" />
                                    <telerik:RadComboBoxItem Text="19" Value="19" />
                                    <telerik:RadComboBoxItem Text="20" Value="20" />
                                    <telerik:RadComboBoxItem Text="21" Value="21" Selected="true" />
                                    <telerik:RadComboBoxItem Text="22" Value="22" />
                                    <telerik:RadComboBoxItem Text="23" Value="23" />
                                </Items>
                            </telerik:RadComboBox>
                                                &nbsp;Start Hour&nbsp;
                                            <telerik:RadComboBox ID="MaintenanceFinish" runat="server" Skin="Metro" Width="45px" DropDownWidth="280px" DropDownCssClass="multipleRowsColumns" style="margin-top: -4px;">
                                <Items>
                                    <telerik:RadComboBoxItem Text="00" Value="00" />
                                    <telerik:RadComboBoxItem Text="01" Value="01" />
                                    <telerik:RadComboBoxItem Text="02" Value="02" />
                                    <telerik:RadComboBoxItem Text="03" Value="03" />
                                    <telerik:RadComboBoxItem Text="04" Value="04" />
                                    <telerik:RadComboBoxItem Text="05" Value="05" />
                                    <telerik:RadComboBoxItem Text="06" Value="06" />
                                    <telerik:RadComboBoxItem Text="07" Value="07" />
                                    <telerik:RadComboBoxItem Text="08" Value="08" />
                                    <telerik:RadComboBoxItem Text="09" Value="09" />
                                    <telerik:RadComboBoxItem Text="10" Value="10" />
                                    <telerik:RadComboBoxItem Text="11" Value="11" />
                                    <telerik:RadComboBoxItem Text="12" Value="12" />
                                    <telerik:RadComboBoxItem Text="13" Value="13" />
                                    <telerik:RadComboBoxItem Text="14" Value="14" />
                                    <telerik:RadComboBoxItem Text="15" Value="15" />
                                    <telerik:RadComboBoxItem Text="16" Value="16" />
                                    <telerik:RadComboBoxItem Text="17" Value="17" />
                                    <telerik:RadComboBoxItem Text="18" Value="18" />
                                    <telerik:RadComboBoxItem Text="19" Value="19" />
                                    <telerik:RadComboBoxItem Text="20" Value="20" />
                                    <telerik:RadComboBoxItem Text="21" Value="21" />
                                    <telerik:RadComboBoxItem Text="22" Value="22" Selected="true" />
                                    <telerik:RadComboBoxItem Text="23" Value="23" />
                                </Items>
                            </telerik:RadComboBox>
                                                &nbsp;Finish Hour
                        <br />
                        Please schedule Account & Host Discovery Jobs outside of this Maintenance Window.
                        </td>
                    </tr>
                     <tr>
                        <td style="height: 25px; width: 250px; vertical-align: top;"><asp:Label ID="Label3" runat="server" Text="Remote Session Launcher Gateway URL : "></asp:Label>
                        </td>
                        <td style="height: 25px; vertical-align: top;"><asp:TextBox ID="GatewayURL" runat="server" Width="460px" MaxLength="100"></asp:TextBox><br />
                        Specify in the format of <strong>https://client1.example:7273</strong>
                        </td>
                    </tr>
                    <tr>
                        <td style="height: 25px; width: 250px; vertical-align: top;"><asp:Label ID="Label6" runat="server" Text="Purge Recorded Sessions : "></asp:Label>
                        </td>
                        <td style="height: 25px; vertical-align: top;"><asp:TextBox ID="PurgeSessionRecordings" runat="server" Width="460px" MaxLength="100" Text="0"></asp:TextBox><br />
                        Older than the specifed number of days - leaving as 0 will disable purging.
                        </td>
                    </tr>
               </table>

        </div>
        </telerik:RadPageView>
        <!-- End of Remote Site Location Tab -->

          <!-- Beginning of Allowed IP Ranges Tab -->
        <telerik:RadPageView ID="RadPageView1" runat="server">
            <div style="padding: 15px;">
                    If you would like to restrict which IP Addresses the installed Agent can name to the API for this Remote Site Location, you can <strong>specify the Allowed IP Ranges below</strong>.<br /><br />
                    <strong>Note 1:</strong> You can specify ranges in the format of 192.168.1.*, 192.168.*.*, 192.*.*.*, 192.168.1.1-192.168.2.254, or you can specify individual IP Addresses such as 192.168.1.50<br />
                    <strong>Note 2:</strong> Specify one IP Address or range per line<br />

                    <fieldset style="height: 100%;">
                        <legend class="title">Agent Allowed IP Ranges</legend>
                        Specify the Allowed IP Ranges for the installed Agent accessing the API below.<br /><br />

                        <table cellpadding="0" cellspacing="0">
                            <tr>
                                <td valign="top" style="height: 35px;"><asp:TextBox ID="AllowedIPRanges" runat="server" Width="770px" TextMode="MultiLine" Rows="7" ></asp:TextBox>
                                </td>
                            </tr>
                        </table>
                    </fieldset>
            </div>
        </telerik:RadPageView>
        <!-- End of Allowed IP Ranges Tab -->
      </telerik:RadMultiPage>

         <table style="width: 898px; padding-top: 8px;">
              <tr>
                  <td align="right">
                    <asp:LinkButton ID="SaveButton" CssClass="stLink2" runat="server">Save</asp:LinkButton>
                    <asp:LinkButton ID="CancelButton" CssClass="stLink2" runat="server" CausesValidation="false">Cancel</asp:LinkButton>
            </td></tr>
        </table>
        <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" 
            ControlToValidate="SiteLocation" Display="None" ErrorMessage="Site Location Name is a required field"></asp:RequiredFieldValidator>
        <asp:RegularExpressionValidator ID="RegularExpressionValidator49" runat="server" 
        ControlToValidate="PurgeSessionRecordings" ErrorMessage="Please enter a positive integer value for the Purge Recorded Sessions setting" ValidationExpression="\b\d+\b" Display="None" ></asp:RegularExpressionValidator>
        <asp:ValidationSummary ID="ValidationSummary1" runat="server" Height="67px" ShowMessageBox="True" ShowSummary="False" />
        </div>
        </div>
        </div>
    </form>
</body>
</html>
