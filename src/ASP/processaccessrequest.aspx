<%@ Page Language="VB" AutoEventWireup="false" CodeFile="~/passwords/shared/processaccessrequest.aspx.vb" Inherits="passwords_shared_processaccessrequest" ViewStateEncryptionMode="Always" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <link href="~/App_Themes/stylesheet-8000.css" type="text/css" rel="stylesheet" />
    <link href="~/App_Themes/Menu.Metro.css" type="text/css" rel="stylesheet" />
    <script type="text/javascript" src="/App_JScript/jquery-1.12.4.min.js"></script>
    <script type="text/javascript" src="/App_JScript/cs_library-8537.min.js"></script>

    <title></title>
    <asp:Literal ID="litHead" runat="server"></asp:Literal>
    <telerik:RadCodeBlock runat="server">
        <link href="<%=Telerik.Web.SkinRegistrar.GetWebResourceUrl(Me.Page, GetType(Telerik.Web.UI.RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png")%>" type="text/css" rel="Stylesheet" />
    </telerik:RadCodeBlock>
    <telerik:RadCodeBlock ID="RadCodeBlock1" runat="server">
        <script type="text/javascript">

</script>
    </telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
        <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600" />
        <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
            <AjaxSettings>
                <telerik:AjaxSetting AjaxControlID="RadAjaxManager1">
                    <UpdatedControls>
                        <telerik:AjaxUpdatedControl ControlID="RadGrid1" UpdatePanelRenderMode="Inline" />
                    </UpdatedControls>
                </telerik:AjaxSetting>    
                <telerik:AjaxSetting AjaxControlID="RadGrid1">
                    <UpdatedControls>
                        <telerik:AjaxUpdatedControl ControlID="RadGrid1" />
                    </UpdatedControls>
                </telerik:AjaxSetting>    
            </AjaxSettings>
        </telerik:RadAjaxManager>
        <div id="outerPageContainer" class="outerPageContainer">
            <telerik:RadAjaxPanel ID="MainPanel" runat="server" Width="100%"  CssClass="mainPanel" Height="100%"  Style="overflow: auto;">
                <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
                    <div id="paddingContainer" class="paddingContainer">
                        <div class="title">
                            <asp:Image ID="Image2" runat="server" ImageUrl="~/images/black-request-access-16.png" ImageAlign="Baseline" />&nbsp;Process Access Request
                        </div>
                        <div class="line" style="width: 350px;"></div>

                        Below are the user's access request details. Please modify, approve or deny as appropriate.
                        <br /><br />

                        <telerik:RadTabStrip ID="RadTabStrip1" runat="server" Orientation="HorizontalTop" SelectedIndex="0" MultiPageID="RadMultiPage1" Skin="Metro" Width="630px" CausesValidation="false">
                            <Tabs>
                                <telerik:RadTab runat="server" Text="Access Request Settings"></telerik:RadTab>
                            </Tabs>
                        </telerik:RadTabStrip>
                        <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->
                        <telerik:RadMultiPage ID="RadMultiPage1" runat="server" SelectedIndex="0" CssClass="multiPage" Width="630px">

                            <telerik:RadPageView ID="AccessRequestView" runat="server" Selected="true" BackColor="White">
                                <div style="padding: 10px;">

                                    <table cellpadding="0" cellspacing="0">
                                     <tr>
                                        <td style="height: 25px; width: 130px; vertical-align: top;"><strong>User :</strong></td>
                                        <td style="vertical-align: top;">
                                            <asp:Label ID="UserLabel" runat="server" /></td>
                                    </tr>
                                    <tr>
                                        <td style="height: 25px; width: 130px; vertical-align: top;"><strong>Password List :</strong></td>
                                        <td style="vertical-align: top;">
                                            <asp:Image ID="PasswordListImage" runat="server" BorderWidth="0" Style="vertical-align: text-top;" title="" />
                                            <asp:Label ID="PasswordList" runat="server" />&nbsp;<asp:Label ID="Description1" runat="server" /></td>
                                    </tr>
                                    <tr id="PasswordTitleTR" runat="server">
                                        <td style="height: 25px; width: 120px; vertical-align: top;"><strong>Password Title :</strong></td>
                                        <td style="vertical-align: top;">
                                            <asp:Label ID="Title" runat="server" />&nbsp;<asp:Label ID="Description2" runat="server" /></td>
                                    </tr>
                                    <tr>
                                        <td style="height: 30px; width: 120px; vertical-align: top;"><strong>Access Type :</strong></td>
                                        <td style="vertical-align: top;">
                                            <asp:RadioButtonList ID="AccessType" runat="server" RepeatDirection="Horizontal" style="padding: 0px !important; margin-left: -10px !important;">
                                                <asp:ListItem Value="V" Text="View"></asp:ListItem>
                                                <asp:ListItem Value="M" Text="Modify"></asp:ListItem>
                                                <asp:ListItem Value="A" Text="Administrator"></asp:ListItem>
                                            </asp:RadioButtonList>
                                        </td>
                                    </tr>
                                    <tr>
                                        <td style="height: 30px; width: 120px; vertical-align: top;"><strong>Start Date :</strong></td>
                                        <td style="vertical-align: top;">
                                             <telerik:RadDateTimePicker ID="AccessCommencesAt" runat="server" Width="200px" Skin="Metro">
                                                <DateInput ID="DateInput1" runat="server" DateFormat="yyyy-MM-dd hh:mm tt"></DateInput>
                                            </telerik:RadDateTimePicker> (Leave blank for no specific start)   
                                        </td>
                                    </tr>
                                    <tr>
                                        <td style="height: 30px; width: 120px; vertical-align: top;"><strong>Expiration Date :</strong></td>
                                        <td style="vertical-align: top;">
                                             <telerik:RadDateTimePicker ID="AccessExpiresAt" runat="server" Width="200px" Skin="Metro">
                                                <DateInput ID="DateInput2" runat="server" DateFormat="yyyy-MM-dd hh:mm tt"></DateInput>
                                            </telerik:RadDateTimePicker> <asp:Label ID="ExpiryDateLabel" runat="server" Text="(Leave blank for no specific end)" />  
                                        </td>
                                    </tr>
                                    <tr>
                                        <td style="height: 30px; width: 120px; vertical-align: top;"><strong>Reason :</strong><span class="requiredField">*</span></td>
                                        <td style="vertical-align: top;"><asp:TextBox ID="Reason" runat="server" Rows="7" Width="380px" TextMode="MultiLine" /></td>
                                    </tr>
                                </table>

                                    <div id="ResetPasswordAccessExpiresDIV" runat="server" style="padding-left: 10px;">
                                         <br />
                                         <asp:CheckBox ID="ResetPasswordAccessExpires" runat="server" Text="Automatically generate new Password when this access expires (uses the Password List's Password       Generator options, and will execute any associated Password Reset Tasks if there are any)" /><br /><br />
                                    </div>
                                </div>
                            </telerik:RadPageView>
                        </telerik:RadMultiPage>

                        <table border="0" style="width: 633px; padding-top: 5px;">
                        <tr><td align="right">
                            <asp:LinkButton ID="ApproveButton" runat="server" CssClass="stLink2">Approve Request</asp:LinkButton>
                            <asp:LinkButton ID="DenyButton" runat="server" CssClass="stLink2" CausesValidation="false">Deny Request</asp:LinkButton>                            
                            <asp:LinkButton ID="CancelButton" runat="server" CssClass="stLink2" CausesValidation="false">Cancel</asp:LinkButton>
                            </td>
                        </tr>
                        </table>

                    </div>
                </div>
            </telerik:RadAjaxPanel>
        </div>
    </form>
</body>
</html>
