<%@ Control Inherits="BeldeRia.Demo.Menu.DataBinding.BindingArray" AutoEventWireup="false" %>
<br:BaseMenu ID="BaseMenu1" runat="server">
  <br:MenuItem ItemID="Cities" Text-Html="Cities" />
</br:BaseMenu>
<br:BaseMenu ID="BaseMenu2" runat="server" />
<asp:DataGrid ID="DataGrid1" runat="server" />
