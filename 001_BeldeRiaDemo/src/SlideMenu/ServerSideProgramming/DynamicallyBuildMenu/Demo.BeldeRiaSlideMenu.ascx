<%@ Control %>
<%-- A saved slide menu: SlideMenu.LoadMenu returns it. --%>
<br:SlideMenu ID="DemoSlideMenu" runat="server" SlidePaneHeight="80">
  <br:MenuItem ItemID="Welcome" Text-Html="Welcome">
    <br:MenuItem runat="server" ItemID="GettingStarted" Text-Html="Getting Started" />
    <br:MenuItem runat="server" ItemID="WhatsNew" Text-Html="What's New" />
  </br:MenuItem>
</br:SlideMenu>
