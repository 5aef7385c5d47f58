<%@ Control Inherits="BeldeRia.Demo.TabStrip.ClientSideEvent" AutoEventWireup="false" %>
<br:TabStrip ID="TabStrip1" runat="server">
  <br:MenuItem ItemID="Events" Text-Html="Events" />
  <br:MenuItem ItemID="Methods" Text-Html="Methods" />
</br:TabStrip>
