<%@ Control Inherits="BeldeRia.Demo.Menu.Appearance.CoolEffects" AutoEventWireup="false" %>
<br:BaseMenu ID="BaseMenu1" runat="server" MenuSkinID="Default">
  <br:MenuItem ItemID="File" Text-Html="File">
    <br:MenuItem runat="server" ItemID="New" Text-Html="New" />
    <br:MenuItem runat="server" ItemID="Open" Text-Html="Open" />
  </br:MenuItem>
  <br:MenuItem ItemID="Edit" Text-Html="Edit">
    <br:MenuItem runat="server" ItemID="Copy" Text-Html="Copy" />
    <br:MenuItem runat="server" ItemID="Paste" Text-Html="Paste" />
  </br:MenuItem>
</br:BaseMenu>
