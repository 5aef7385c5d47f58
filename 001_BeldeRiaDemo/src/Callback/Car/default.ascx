<%@ Control Inherits="BeldeRia.Demo.Callback.SimpleCallback" AutoEventWireup="false" %>
<p>Pick a make; its details come back by callback.</p>
<asp:RadioButtonList ID="RadioButtonList1" runat="server" onclick="if (event.target.value) Callback1.Execute(event.target.value);">
  <asp:ListItem>Ford</asp:ListItem>
  <asp:ListItem>Toyota</asp:ListItem>
  <asp:ListItem>Honda</asp:ListItem>
  <asp:ListItem>BMW</asp:ListItem>
</asp:RadioButtonList>
<br:Callback ID="Callback1" runat="server">
  <p>Make: <asp:Label ID="lCarMake" runat="server" /><br />
  Model: <asp:Label ID="lCarModel" runat="server" /><br />
  Style: <asp:Label ID="lCarStyle" runat="server" /><br />
  <asp:Label ID="lCarDescription" runat="server" /></p>
  <asp:Image ID="imgCar" runat="server" AlternateText="The car" />
</br:Callback>
