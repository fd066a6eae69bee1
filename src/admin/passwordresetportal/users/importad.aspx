<%@ Page Language="VB" AutoEventWireup="false" CodeFile="importad.aspx.vb" Inherits="admin_passwordresetportal_users_importad" EnableSessionState ="True" ValidateRequest="True" ViewStateEncryptionMode="Always" %>
<%@ Register Assembly="Telerik.Web.UI" Namespace="Telerik.Web.UI" TagPrefix="telerik" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
<style type="text/css">
.loadingImage
{
    float: left;
    padding-top: 5px;
    padding-left: 5px;
}
.style1
    {
        height: 17px;
        width: 25px;
    }
</style>
<link href="~/App_Themes/stylesheet-8000.css" rel="stylesheet" type="text/css" />
<script type="text/javascript" src="/App_JScript/jquery-1.9.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8136.min.js"></script>
<title></title>
<asp:Literal ID="litHead" runat="server"></asp:Literal>
<telerik:RadCodeBlock ID="RadCodeBlock1" runat="server">
   <script type="text/javascript">
   function pageLoad() {

       //Give the RadComboBox focus - we need a delay for IE8 - seems to be a known issue
       setTimeout(function () {
           document.getElementById('<%= SearchTextBox.ClientID %>').focus();
       }, 1000);
      
    } 


       function showLoadingPanel(sender, eventArgs) {
           //Listboxes must be cleared in javascript and code behind 
           var SearchResultsListBox = $find("<%=SearchResultsListBox.ClientID %>");
            SearchResultsListBox.clearItems();

            var AddNewUserListBox = $find("<%=AddNewUserListBox.ClientID %>");
            AddNewUserListBox.clearItems();
           
           var AjaxPanel = $find("<%= SearchResultsListBox.ClientID %>");

           AjaxPanel.ajaxRequest();

           setTimeout(function () {
               document.getElementById('<%= ADDomainComboBox.ClientID %>').focus();
           },1000);
            
       
          
       }

       function viewSecurityGroupMembership() {
           //Only post back when a Security Group is selected
           if (document.getElementById('SearchResultsListBox').selectedIndex >= 0) {
               return true;
           }
           alert('Please select a Security Group to view its members.');
           return false;
       }

    </script>
</telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
    <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600">
    </telerik:RadScriptManager>
    <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
        <AjaxSettings>
            <telerik:AjaxSetting AjaxControlID="MainPanel">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="MainPanel" />
                </UpdatedControls>
            </telerik:AjaxSetting>
            <telerik:AjaxSetting AjaxControlID="SearchTextBox">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="RadAjaxPanel1" LoadingPanelID="RadAjaxLoadingPanel1" />
                </UpdatedControls>
            </telerik:AjaxSetting>  
            <telerik:AjaxSetting AjaxControlID="SearchForRadioButton">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="SearchForRadioButton" UpdatePanelRenderMode="Inline" />
                    <telerik:AjaxUpdatedControl ControlID="ViewDetailsButton" UpdatePanelRenderMode="Inline" />
                </UpdatedControls>
            </telerik:AjaxSetting>
              <telerik:AjaxSetting AjaxControlID="SearchButton">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="SearchResultsListBox" LoadingPanelID="RadAjaxLoadingPanel1" />
                </UpdatedControls>
            </telerik:AjaxSetting>
               <telerik:AjaxSetting AjaxControlID="AddButton">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="AddNewUserListBox" LoadingPanelID="RadAjaxLoadingPanel1" />
                </UpdatedControls>
            </telerik:AjaxSetting>   
            <telerik:AjaxSetting AjaxControlID="SaveButton">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="SaveButton" LoadingPanelID="RadAjaxLoadingPanel2" UpdatePanelRenderMode="Inline" />
               
                </UpdatedControls>
            </telerik:AjaxSetting>       
         </AjaxSettings>
        </telerik:RadAjaxManager>
    <div id="outerPageContainer" class="outerPageContainer">
        <telerik:RadAjaxPanel ID="MainPanel" runat="server" Width="100%" Height="100%" 
             CssClass="mainPanel">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
            <div id="paddingContainer" class="paddingContainer">
         <div class="title"><asp:Image ID="Image2" runat="server" 
                ImageUrl="~/images/black-user-accounts-16.png" 
                ImageAlign="Baseline" />Import Users From Active 
             Directory</div>

        <telerik:RadTabStrip ID="RadTabStrip1" runat="server" 
                Orientation="HorizontalTop" Width="697px" SelectedIndex="0" 
                MultiPageID="RadMultiPage1" Skin="Metro" CausesValidation="False" >
            <Tabs>
             <telerik:RadTab Text="User Details" ></telerik:RadTab>
                 </Tabs>
        </telerik:RadTabStrip>
    <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->
    <telerik:RadMultiPage ID="RadMultiPage1" runat="server" SelectedIndex="0"  
            Width="695px" CssClass="multiPage">

        <!-- Beginning of Details Tab -->
        <telerik:RadPageView ID="DetailsPage" runat="server" >
                <!-- for background turn footer off and put images in the divs for footer -->
                <div id="content">
                    <table cellpadding="2" cellspacing="3">
                        <tr>
                            <td>
                                <asp:Label ID="Label9" runat="server" Text="Search :"></asp:Label>&nbsp;</td>
                    <td><asp:TextBox ID="SearchTextBox" runat="server" 
                                    Width="470px" MaxLength="50" 
                                    onkeydown="if (event.keyCode == 13) { document.getElementById('SearchButton').click(); return false; }"/></td>
                    <td><asp:ImageButton ID="SearchButton" runat="server" 
                                    ImageUrl="/images/search.gif" OnClientClick="showLoadingPanel(this);" /><br />       
                    </td>
                    </tr>
                    <tr>
                        <td>AD Domain :</td>
                        <td>
                            <telerik:RadComboBox ID="ADDomainComboBox" Runat="server" 
                                Skin="Metro" Width="475px" AutoPostBack="True" CausesValidation="False">
                              </telerik:RadComboBox>
                        </td>
                        </tr>
                    <tr>
                        <td colspan="3">
                            <asp:RadioButtonList ID="SearchForRadioButton" 
                                runat="server" RepeatDirection="Horizontal" 
                                AutoPostBack="True">
                                <asp:ListItem Value="User" Selected="True">User</asp:ListItem>
                                <asp:ListItem Value="Security Group">Security Group</asp:ListItem>
                            </asp:RadioButtonList>
                        </td>
                    </tr>
                     <tr>
                        <td colspan="3">
                         
                          <asp:image ID="VertSpacingImage1" runat="server" 
                                  ImageUrl="~/images/spacer.gif" ImageAlign="TextTop" Width="0px" 
                                  Height="16px" /><asp:ImageButton ID="ViewDetailsButton" 
                                  runat="server" ImageUrl="~/images/grey-view-members-16.png" ImageAlign="TextTop" 
                                  AlternateText="Click to view membership of the selected Security Group" 
                                  Width="16px" Height="16px" CausesValidation="False" 
                                onclientclick="return viewSecurityGroupMembership();" Enabled="False" 
                                style="padding-left: 195px;" />
                        </td>
                    </tr>
                     <tr>
                            <td colspan="2">
                                <telerik:RadListBox runat="server" 
                                    ID="SearchResultsListBox" Width="300px" 
                                    Skin="Metro" SelectionMode="Multiple" Height="300px"
                                    Sort="Ascending"></telerik:RadListBox>
  
                            </td>
                            <td class="style1">
                            <div style="text-align: center;" >
                                <telerik:RadButton runat="server" ID="AddButton" 
                                    Skin="Metro" Width="24px" Height="24px" Text=">>" 
                                    OnClientClicked="addButtonClick" style="margin-bottom: 5px; padding-left: 2px;" ></telerik:RadButton><br /><br />
                                <telerik:RadButton runat="server" ID="RemoveButton" 
                                    Skin="Metro" Width="24px" Height="24px" Text="&lt;&lt;" 
                                    ToolTip="Remove the selected user(s)" style="margin-bottom: 5px; padding-left: 2px;" ></telerik:RadButton>
                                </div></td>
                            <td>
                                    <telerik:RadListBox runat="server" ID="AddNewUserListBox" Width="300px" 
                                    Skin="Metro" SelectionMode="Multiple" Height="300px" Sort="Ascending"></telerik:RadListBox>
                            </td>
                        </tr>
                    </table>
                </td>
                </tr>
                </table>
                </td></tr>
        </table>
        </div>
        </telerik:RadPageView>
        <!-- End of Details Tab -->

      </telerik:RadMultiPage>

        

        <table style="width: 700px; padding-top: 8px;">
            <tr><td><div style="text-align: left"><asp:Label ID="StatusLabel" runat="server" 
                    Text="Status: "></asp:Label></div></td>
            <td><div style="text-align: right">
            <asp:LinkButton ID="SaveButton" runat="server" 
                    CssClass="stLink2">Save</asp:LinkButton>
            <asp:LinkButton ID="CancelButton" runat="server" 
                    CssClass="stLink2" CausesValidation="False">Cancel</asp:LinkButton>
            </div>
                </td>
            </tr>
        </table>
       </div>
       
       <telerik:RadAjaxLoadingPanel ID="RadAjaxLoadingPanel1" runat="server" 
               Width="220px" Height="300px"><asp:Image ID="loadingImage1" runat="server" CssClass="loadingImage" 
               ImageUrl="~/images/loading.gif" /></telerik:RadAjaxLoadingPanel>
       <telerik:RadAjaxLoadingPanel ID="RadAjaxLoadingPanel2" runat="server"><asp:Image ID="loadingImage2" runat="server" CssClass="loadingImage" 
               ImageUrl="~/images/loading.gif" style="margin-top: -3px;" /></telerik:RadAjaxLoadingPanel>
       </div>
       </telerik:RadAjaxPanel>
       </div>
    </form>
</body>
</html>
