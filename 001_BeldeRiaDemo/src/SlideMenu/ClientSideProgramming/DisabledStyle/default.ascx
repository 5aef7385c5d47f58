<%@ Control Inherits="BeldeRia.Demo.SlideMenu.ClientSideProgramming.DisabledStyle" AutoEventWireup="false" %>
<br:SlideMenu ID="SlideMenu1" runat="server" SlidePaneHeight="100">
  <br:MenuItem ItemID="Products" Text-Html="Products">
    <br:MenuItem runat="server" ItemID="Menu" Text-Html="Menu" />
    <br:MenuItem runat="server" ItemID="SlideMenu" Text-Html="SlideMenu" />
  </br:MenuItem>
  <br:MenuItem ItemID="Support" Text-Html="Support">
    <br:MenuItem runat="server" ItemID="Forum" Text-Html="Forum" />
  </br:MenuItem>
</br:SlideMenu>
<br:BaseMenu ID="BaseMenu1" runat="server">
  <br:MenuItem ItemID="Home" Text-Html="Home" />
  <br:MenuItem ItemID="Help" Text-Html="Help" />
</br:BaseMenu>
