<%@ Control Inherits="BeldeRia.Demo.Menu.Appearance.WinXPStartMenu" AutoEventWireup="false" %>
<br:BaseMenu ID="WindowsMenu" runat="server" MenuSkinID="WindowsXP">
  <br:MenuItem ItemID="start" Text-Html="start">
    <br:CustomItem runat="server" ID="MainMenuPanelHost">
      <br:BaseMenu ID="StartSubMenu1" runat="server">
        <br:MenuItem ItemID="Internet" Text-Html="Internet" />
        <br:MenuItem ItemID="Email" Text-Html="E-mail" />
      </br:BaseMenu>
      <br:BaseMenu ID="StartSubMenu2" runat="server">
        <br:MenuItem ItemID="MyDocuments" Text-Html="My Documents" />
        <br:MenuItem ItemID="ControlPanel" Text-Html="Control Panel" />
      </br:BaseMenu>
    </br:CustomItem>
    <br:CustomItem runat="server" ID="LogOffMenuHost">
      <br:BaseMenu ID="LogoffMenu" runat="server">
        <br:MenuItem ItemID="LogOff" Text-Html="Log Off" />
        <br:MenuItem ItemID="TurnOff" Text-Html="Turn Off Computer" />
      </br:BaseMenu>
    </br:CustomItem>
  </br:MenuItem>
</br:BaseMenu>
