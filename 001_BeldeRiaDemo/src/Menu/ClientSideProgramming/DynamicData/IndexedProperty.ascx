<%@ Control Inherits="BeldeRia.Demo.Menu.ClientSideProgramming.DynamicData.IndexedProperty" AutoEventWireup="false" %>
<br:SlideMenu ID="SlideMenu1" runat="server">
  <br:MenuItem ItemID="Products" Text-Html="Products">
    <br:MenuItem runat="server" ItemID="Menu" Text-Html="Menu" />
    <br:MenuItem runat="server" ItemID="SlideMenu" Text-Html="SlideMenu" />
  </br:MenuItem>
</br:SlideMenu>
