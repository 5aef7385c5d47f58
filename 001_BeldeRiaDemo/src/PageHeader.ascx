<%@ Control Inherits="BeldeRia.Demo.PageHeader" AutoEventWireup="false" %>
<div class="header">
  <a runat="server" href="~/Menu/Default.aspx">Menu</a> |
  <a runat="server" href="~/SlideMenu/SlideMenu.aspx">SlideMenu</a> |
  <a runat="server" href="~/TabStrip/Default.aspx">TabStrip</a> |
  <a runat="server" href="~/Callback/CallbackDemo.aspx">Callback</a>
</div>
