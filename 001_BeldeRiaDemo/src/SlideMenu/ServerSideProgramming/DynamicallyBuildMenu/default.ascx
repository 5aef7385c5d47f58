<%@ Control Inherits="BeldeRia.Demo.SlideMenu.ServerSideProgramming.DynamicallyBuildMenu" AutoEventWireup="false" %>
<p><asp:Button ID="BtnWelcomeMenu" runat="server" Text="Welcome menu" />
<asp:Button ID="BtnBuildContent" runat="server" Text="Content menu" /></p>
<p><asp:Label ID="LabelDescription" runat="server" /></p>
<asp:Panel ID="MainPanel" runat="server" />
