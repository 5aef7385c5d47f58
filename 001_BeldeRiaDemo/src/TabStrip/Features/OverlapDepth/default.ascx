<%@ Control Inherits="BeldeRia.Demo.TabStrip.OverlapDepth" AutoEventWireup="false" %>
<br:TabStrip ID="TabStrip1" runat="server">
  <br:MenuItem ItemID="Home" Text-Html="Home" />
  <br:MenuItem ItemID="Products" Text-Html="Products" />
  <br:MenuItem ItemID="Support" Text-Html="Support" />
</br:TabStrip>
<p>Overlap depth: <asp:TextBox ID="tbOverlapDepth" runat="server" />
<asp:DropDownList ID="Dropdownlist2" runat="server">
  <asp:ListItem Text="Left over right" />
  <asp:ListItem Text="Right over left" />
</asp:DropDownList>
<asp:Button ID="btnApply" runat="server" Text="Apply" /></p>
