<%@ Control Inherits="BeldeRia.Demo.TabStrip.Features.WithMultiPage" AutoEventWireup="false" %>
<br:TabStrip ID="TabStrip1" runat="server">
  <br:MenuItem ItemID="Event" Text-Html="Events" />
  <br:MenuItem ItemID="Overlap" Text-Html="Overlap" />
  <br:MenuItem ItemID="DataBinding" Text-Html="Data Binding" />
  <br:MenuItem ItemID="Skin" Text-Html="Skin" />
  <br:MenuItem ItemID="Builder" Text-Html="Builder" />
</br:TabStrip>
<br:MultiPage ID="MultiPage1" runat="server">
  <br:PageView ID="PVEvent" runat="server">The tab strip raises client side events.</br:PageView>
  <br:PageView ID="PVOverlap" runat="server">Overlap depth: <asp:TextBox ID="tbOverlapDepth" runat="server" />
    <asp:DropDownList ID="dropOLDirection" runat="server"><asp:ListItem Text="Left" /><asp:ListItem Text="Right" /></asp:DropDownList>
    <asp:Button ID="btnLoad" runat="server" Text="Load" /></br:PageView>
  <br:PageView ID="PVDataBinding" runat="server">Bind to:
    <asp:DropDownList ID="Dropdownlist2" runat="server"><asp:ListItem Text="Array" /><asp:ListItem Text="DataTable" /></asp:DropDownList></br:PageView>
  <br:PageView ID="PVSkin" runat="server">Tab strips take skins, as menus do.</br:PageView>
  <br:PageView ID="PVBuilder" runat="server">Tab strips can be built in code.</br:PageView>
</br:MultiPage>
