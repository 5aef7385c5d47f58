<%@ Control Inherits="BeldeRia.Demo.SlideMenu.ServerSideProgramming.DisabledStyle" AutoEventWireup="false" %>
<p>Click an item to disable it; "Enable all" enables every item again.</p>
<br:SlideMenu ID="SlideMenu1" runat="server">
  <br:MenuItem ItemID="Edit" Text-Html="Edit" RaiseServerEvent="true">
    <br:MenuItem runat="server" ItemID="Cut" Text-Html="Cut" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="Copy" Text-Html="Copy" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="Paste" Text-Html="Paste" RaiseServerEvent="true">
      <br:MenuItem runat="server" ItemID="PasteText" Text-Html="Paste Text" RaiseServerEvent="true" />
    </br:MenuItem>
  </br:MenuItem>
  <br:MenuItem ItemID="enableAll" Text-Html="Enable all" RaiseServerEvent="true" />
</br:SlideMenu>
