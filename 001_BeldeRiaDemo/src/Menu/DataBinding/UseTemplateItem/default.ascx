<%@ Control %>
<br:BaseMenu ID="BaseMenu1" runat="server">
  <br:MenuItem ItemID="File" Text-Html="File">
    <br:MenuItem runat="server" ItemID="New" Text-Html="New" />
    <br:MenuItem runat="server" ItemID="Open" Text-Html="Open" />
  </br:MenuItem>
  <br:MenuItem ItemID="Help" Text-Html="Help" />
</br:BaseMenu>
