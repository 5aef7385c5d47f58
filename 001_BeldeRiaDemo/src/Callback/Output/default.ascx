<%@ Control Inherits="BeldeRia.Demo.Callback.Output" AutoEventWireup="false" %>
<asp:RadioButtonList ID="RadioButtonList1" runat="server" onclick="if (event.target.value) Callback1.Execute(event.target.value);">
  <asp:ListItem Value="date">Date</asp:ListItem>
  <asp:ListItem Value="timzone">Time zone</asp:ListItem>
  <asp:ListItem Value="time">Time</asp:ListItem>
</asp:RadioButtonList>
<br:Callback ID="Callback1" runat="server">Pick what the server should tell.</br:Callback>
