<%@ Control Inherits="BeldeRia.Demo.SlideMenu.ServerSideProgramming.SelectedStyle" AutoEventWireup="false" %>
<p>Single: one item selected at a time. Multi: each click toggles. Path: the item and its parents.</p>
<br:SlideMenu ID="SlideMenu1" runat="server">
  <br:MenuItem ItemID="groupSingle" Text-Html="Single" RaiseServerEvent="true">
    <br:MenuItem runat="server" ItemID="selectSingle1" Text-Html="Single 1" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="selectSingle2" Text-Html="Single 2" RaiseServerEvent="true" />
  </br:MenuItem>
  <br:MenuItem ItemID="groupMulti" Text-Html="Multi" RaiseServerEvent="true">
    <br:MenuItem runat="server" ItemID="selectMulti1" Text-Html="Multi 1" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="selectMulti2" Text-Html="Multi 2" RaiseServerEvent="true" />
  </br:MenuItem>
  <br:MenuItem ItemID="groupPath" Text-Html="Path" RaiseServerEvent="true">
    <br:MenuItem runat="server" ItemID="selectPath1" Text-Html="Path 1" RaiseServerEvent="true">
      <br:MenuItem runat="server" ItemID="selectPath11" Text-Html="Path 1.1" RaiseServerEvent="true" />
    </br:MenuItem>
    <br:MenuItem runat="server" ItemID="selectPath2" Text-Html="Path 2" RaiseServerEvent="true" />
  </br:MenuItem>
</br:SlideMenu>
