<%@ Page Inherits="BeldeRia.Demo.Callback.CallbackDemo" AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head><title>Callback demo</title></head>
<body>
<form id="DemoForm" runat="server">
  <asp:Panel ID="panHeader" runat="server" />
  <br:BaseMenu ID="BaseMenu1" runat="server">
    <br:MenuItem ItemID="Car" Text-Html="Simple Callback" NavigateUrl="CallbackDemo.aspx?demo=Car" />
    <br:MenuItem ItemID="Currency" Text-Html="Currency Converter" NavigateUrl="CallbackDemo.aspx?demo=Currency" />
    <br:MenuItem ItemID="QuickVote" Text-Html="Quick Vote" NavigateUrl="CallbackDemo.aspx?demo=QuickVote" />
    <br:MenuItem ItemID="ServerTime" Text-Html="Server Time" NavigateUrl="CallbackDemo.aspx?demo=ServerTime" />
    <br:MenuItem ItemID="Output" Text-Html="Custom Output" NavigateUrl="CallbackDemo.aspx?demo=Output" />
  </br:BaseMenu>
  <h2><asp:Label ID="FeatureLabel" runat="server" Text="Callback: the page is updated without a full postback" /></h2>
  <div id="panContent" runat="server"></div>
</form>
</body>
</html>
