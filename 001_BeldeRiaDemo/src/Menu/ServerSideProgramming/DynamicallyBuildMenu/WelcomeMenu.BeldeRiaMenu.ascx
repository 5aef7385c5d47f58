<%@ Control %>
<%-- A saved menu: BaseMenu.LoadMenu returns it. --%>
<br:BaseMenu ID="WelcomeMenu" runat="server" MenuSkinID="Default">
  <br:MenuItem ItemID="Welcome" Text-Html="Welcome">
    <br:MenuItem runat="server" ItemID="GettingStarted" Text-Html="Getting Started" />
    <br:MenuItem runat="server" ItemID="WhatsNew" Text-Html="What's New" />
  </br:MenuItem>
</br:BaseMenu>
