<%@ Control Inherits="BeldeRia.Demo.SlideMenu.DataBinding.BindingParentChildTable" AutoEventWireup="false" %>
<br:SlideMenu ID="SlideMenu1" runat="server">
  <br:MenuItem ItemID="Data" Text-Html="Data" />
</br:SlideMenu>
<asp:DataGrid ID="DataGrid1" runat="server" />
