<%@ Page Inherits="BeldeRia.Demo.Menu.Features.CrossFrame.BannerForm" AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head><title>Banner</title></head>
<body>
<form id="BannerForm" runat="server">
  <br:BaseMenu ID="Basemenu1" runat="server">
    <br:MenuItem ItemID="Home" Text-Html="Home" RaiseServerEvent="true" />
    <br:MenuItem ItemID="Products" Text-Html="Products" RaiseServerEvent="true">
      <br:MenuItem runat="server" ItemID="Menu" Text-Html="Menu" RaiseServerEvent="true" />
    </br:MenuItem>
  </br:BaseMenu>
  <asp:Label ID="Label1" runat="server" Text="Click a menu item." />
</form>
</body>
</html>
