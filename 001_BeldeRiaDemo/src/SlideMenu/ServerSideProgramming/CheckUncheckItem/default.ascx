<%@ Control Inherits="BeldeRia.Demo.SlideMenu.ServerSideProgramming.CheckUncheckItem" AutoEventWireup="false" %>
<p>Click an item to check it; click it again to uncheck it.</p>
<br:SlideMenu ID="CheckUncheckMenu" runat="server">
  <br:MenuItem ItemID="View" Text-Html="View">
    <br:MenuItem runat="server" ItemID="Toolbar" Text-Html="Toolbar" RaiseServerEvent="true" Checked="true" />
    <br:MenuItem runat="server" ItemID="StatusBar" Text-Html="Status Bar" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="WordWrap" Text-Html="Word Wrap" RaiseServerEvent="true" />
  </br:MenuItem>
</br:SlideMenu>
