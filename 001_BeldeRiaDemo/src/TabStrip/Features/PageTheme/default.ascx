<%@ Control Inherits="BeldeRia.Demo.TabStrip.PageTheme" AutoEventWireup="false" %>
<p>Skin of the first tab strip:
  <asp:DropDownList ID="listSkin" runat="server" AutoPostBack="true">
    <asp:ListItem Value="Default" />
    <asp:ListItem Value="MSDN" />
    <asp:ListItem Value="Office2003" />
    <asp:ListItem Value="WindowsXP" />
    <asp:ListItem Value="Phthalo_Green" />
  </asp:DropDownList></p>
<br:TabStrip ID="TabStrip1" runat="server" MenuSkinID="Default">
  <br:MenuItem ItemID="Home" Text-Html="Home" />
  <br:MenuItem ItemID="Products" Text-Html="Products" />
</br:TabStrip>
<p>Custom skin of the second tab strip:
  <asp:Button ID="btnLoadRedSkin" runat="server" Text="Red skin" />
  <asp:Button ID="btnLoadBlueSkin" runat="server" Text="Blue skin" /></p>
<br:TabStrip ID="Tabstrip2" runat="server">
  <br:MenuItem ItemID="Home" Text-Html="Home" />
  <br:MenuItem ItemID="Products" Text-Html="Products" />
</br:TabStrip>
