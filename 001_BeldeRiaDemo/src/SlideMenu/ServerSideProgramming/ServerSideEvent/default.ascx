<%@ Control Inherits="BeldeRia.Demo.SlideMenu.ServerSideProgramming.ServerSideEvent" AutoEventWireup="false" %>
<br:SlideMenu ID="Menu1" runat="server">
  <br:MenuItem ItemID="File" Text-Html="File" RaiseServerEvent="true">
    <br:MenuItem runat="server" ItemID="Open" Text-Html="Open" RaiseServerEvent="true">
      <br:MenuItem runat="server" ItemID="Recent" Text-Html="Recent" RaiseServerEvent="true" />
    </br:MenuItem>
    <br:MenuItem runat="server" ItemID="Save" Text-Html="Save" RaiseServerEvent="true" />
  </br:MenuItem>
</br:SlideMenu>
<p>ItemID: <asp:Label ID="LabelItemID" runat="server" /><br />
Text: <asp:Label ID="LabelItemText" runat="server" /><br />
Path: <asp:Label ID="LabelItemPath" runat="server" /></p>
