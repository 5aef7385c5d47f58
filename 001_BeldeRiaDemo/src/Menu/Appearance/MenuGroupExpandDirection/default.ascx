<%@ Control Inherits="BeldeRia.Demo.Menu.Appearance.ExpandDirectionSample" AutoEventWireup="false" %>
<p>Open the submenu:
  <asp:DropDownList ID="cbDir" runat="server" AutoPostBack="true">
    <asp:ListItem Value="Auto" Text="Automatically" />
    <asp:ListItem Value="Right" Text="To the right" />
    <asp:ListItem Value="Left" Text="To the left" />
    <asp:ListItem Value="Below" Text="Below" />
    <asp:ListItem Value="Above" Text="Above" />
  </asp:DropDownList></p>
<br:BaseMenu ID="Basemenu1" runat="server">
  <br:MenuItem ItemID="Direction" Text-Html="Automatically">
    <br:MenuItem runat="server" ItemID="One" Text-Html="One" />
    <br:MenuItem runat="server" ItemID="Two" Text-Html="Two" />
  </br:MenuItem>
</br:BaseMenu>
