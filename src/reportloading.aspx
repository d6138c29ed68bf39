<%@ Page EnableViewStateMac="true" ViewStateEncryptionMode="Always" Language="VB" AutoEventWireup="false" CodeBehind="reportloading.aspx.vb" Inherits="reportloading" EnableSessionState="True"  %>

<%@ Register assembly="Telerik.Web.UI" namespace="Telerik.Web.UI" tagprefix="telerik" %>
<%@ Register Assembly="System.Web.Extensions, Version=4.0.0.0, Culture=neutral, PublicKeyToken=31BF3856AD364E35" Namespace="System.Web.UI" TagPrefix="asp" %>
<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <link rel="stylesheet" type="text/css" href="~/App_Themes/stylesheet-8000.css" />
    <title></title>
    <asp:Literal id="litHead" runat="server"></asp:Literal>
    <telerik:RadCodeBlock ID="RadCodeBlock1" runat="server">
    <style type="text/css">    
        body
        {
            background-color: #e4e9f0;
        }
        .RadButton .rbPrimary 
        {
            color: #fff;
            font-weight: bold;
            border-color: #006dd7;
        }
    </style>
    
    <script type="text/javascript">
        function Close_Window() {
            window.close();
        }
    </script>

</telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
    <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600"></telerik:RadScriptManager>
    <asp:Timer ID="Timer1" runat="server" Interval="1000" Enabled="True" >
    </asp:Timer>
    <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">


    </telerik:RadAjaxManager>


            <asp:Image ID="Image1" runat="server" AlternateText="Loading..." ImageAlign="AbsMiddle" ImageUrl="/images/loading2.gif" /> Report Generating. Please wait....
    </form>
</body>
</html>
