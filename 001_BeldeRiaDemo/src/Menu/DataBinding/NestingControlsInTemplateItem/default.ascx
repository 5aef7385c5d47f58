<%@ Control Inherits="BeldeRia.Demo.Menu.DataBinding.NestingControlsInTemplateItem" AutoEventWireup="false" %>
<br:BaseMenu ID="BaseMenu1" runat="server" />
<asp:DataGrid ID="DataGrid1" runat="server" />
