<%@ Page Inherits="BeldeRia.Demo.SlideMenuDemo" AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head><title>SlideMenu demo</title></head>
<body>
<form id="DemoForm" runat="server">
  <asp:Panel ID="panHeader" runat="server" />
  <br:BaseMenu ID="mnuNav" runat="server">
    <br:MenuItem ItemID="pagetheme" Text-Html="Page Theme and Skin" NavigateUrl="SlideMenu.aspx?demo=pagetheme" />
    <br:MenuItem ItemID="singleexpand" Text-Html="Single Expand" NavigateUrl="SlideMenu.aspx?demo=singleexpand" />
    <br:MenuItem ItemID="scrolling" Text-Html="Scrolling Pane" NavigateUrl="SlideMenu.aspx?demo=scrolling" />
    <br:MenuItem ItemID="checkuncheck" Text-Html="Check / Uncheck Items" NavigateUrl="SlideMenu.aspx?demo=checkuncheck" />
    <br:MenuItem ItemID="disabledstyle" Text-Html="Disabled Style" NavigateUrl="SlideMenu.aspx?demo=disabledstyle" />
    <br:MenuItem ItemID="selectedstyle" Text-Html="Selected Style" NavigateUrl="SlideMenu.aspx?demo=selectedstyle" />
    <br:MenuItem ItemID="serversideevent" Text-Html="Server Side Event" NavigateUrl="SlideMenu.aspx?demo=serversideevent" />
    <br:MenuItem ItemID="buildmenu" Text-Html="Dynamically Build Menu" NavigateUrl="SlideMenu.aspx?demo=buildmenu" />
    <br:MenuItem ItemID="modifymenu" Text-Html="Dynamically Modify Menu" NavigateUrl="SlideMenu.aspx?demo=modifymenu" />
    <br:MenuItem ItemID="clientsideevent" Text-Html="Client Side Event" NavigateUrl="SlideMenu.aspx?demo=clientsideevent" />
    <br:MenuItem ItemID="clientcheckuncheck" Text-Html="Client Check / Uncheck" NavigateUrl="SlideMenu.aspx?demo=clientcheckuncheck" />
    <br:MenuItem ItemID="clientdisabledstyle" Text-Html="Client Disabled Style" NavigateUrl="SlideMenu.aspx?demo=clientdisabledstyle" />
    <br:MenuItem ItemID="clientselectedstyle" Text-Html="Client Selected Style" NavigateUrl="SlideMenu.aspx?demo=clientselectedstyle" />
    <br:MenuItem ItemID="clientshowhideitem" Text-Html="Client Show / Hide Item" NavigateUrl="SlideMenu.aspx?demo=clientshowhideitem" />
    <br:MenuItem ItemID="bindingarray" Text-Html="Binding Array" NavigateUrl="SlideMenu.aspx?demo=bindingarray" />
    <br:MenuItem ItemID="bindingdataset" Text-Html="Binding DataSet" NavigateUrl="SlideMenu.aspx?demo=bindingdataset" />
    <br:MenuItem ItemID="bindingtable" Text-Html="Binding DataTable" NavigateUrl="SlideMenu.aspx?demo=bindingtable" />
    <br:MenuItem ItemID="usetemplateitem" Text-Html="Use Template Item" NavigateUrl="SlideMenu.aspx?demo=usetemplateitem" />
    <br:MenuItem ItemID="usenestingtemplateitem" Text-Html="Nesting Controls in Template Item" NavigateUrl="SlideMenu.aspx?demo=usenestingtemplateitem" />
    <br:MenuItem ItemID="bindingparentchild" Text-Html="Parent / Child Key Table" NavigateUrl="SlideMenu.aspx?demo=bindingparentchild" />
  </br:BaseMenu>
  <h2><asp:Label ID="FeatureLabel" runat="server" Text="SlideMenu demo: pick a sample" /></h2>
  <div id="panContent" runat="server"></div>
</form>
</body>
</html>
