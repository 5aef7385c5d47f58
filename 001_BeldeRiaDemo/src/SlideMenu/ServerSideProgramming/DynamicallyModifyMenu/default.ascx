<%@ Control Inherits="BeldeRia.Demo.SlideMenu.ServerSideProgramming.DynamicallyModifyMenu" AutoEventWireup="false" %>
<p><asp:Label ID="LabelDescription" runat="server" Text="Click an item of the submenu to add, remove or move items." /></p>
<br:SlideMenu ID="BaseMenu1" runat="server">
  <br:MenuItem ItemID="Items" Text-Html="Items">
    <br:MenuItem runat="server" ItemID="AddItem" Text-Html="Added item" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="RemoveMe" Text-Html="Remove me" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="moveup" Text-Html="Move up" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="movedown" Text-Html="Move down" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="tofirst" Text-Html="Move to first" RaiseServerEvent="true" />
    <br:MenuItem runat="server" ItemID="tolast" Text-Html="Move to last" RaiseServerEvent="true" />
  </br:MenuItem>
</br:SlideMenu>
