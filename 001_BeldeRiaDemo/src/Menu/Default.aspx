<%@ Page Inherits="BeldeRia.Demo.Demo" AutoEventWireup="false" %>
<!DOCTYPE html>
<html>
<head><title>Menu demo</title></head>
<body>
<form id="DemoForm" runat="server">
  <asp:Panel ID="panHeader" runat="server" />
  <br:BaseMenu ID="mnuNav" runat="server">
    <br:MenuItem ItemID="pagetheme" Text-Html="Page Theme &amp; Skin" NavigateUrl="Default.aspx?demo=pagetheme" />
    <br:MenuItem ItemID="office2003" Text-Html="Office 2003 Style" NavigateUrl="Default.aspx?demo=office2003" />
    <br:MenuItem ItemID="windowsxp" Text-Html="Windows XP Style" NavigateUrl="Default.aspx?demo=windowsxp" />
    <br:MenuItem ItemID="hoverdown" Text-Html="Hover and Mouse Down Styles" NavigateUrl="Default.aspx?demo=hoverdown" />
    <br:MenuItem ItemID="cooleffects" Text-Html="Cool Effects" NavigateUrl="Default.aspx?demo=cooleffects" />
    <br:MenuItem ItemID="leftrighticon" Text-Html="Left and Right Icons" NavigateUrl="Default.aspx?demo=leftrighticon" />
    <br:MenuItem ItemID="imagebased" Text-Html="Image Based Menu" NavigateUrl="Default.aspx?demo=imagebased" />
    <br:MenuItem ItemID="expanddirection" Text-Html="Expand Direction" NavigateUrl="Default.aspx?demo=expanddirection" />
    <br:MenuItem ItemID="menugrouporientation" Text-Html="Menu Group Orientation" NavigateUrl="Default.aspx?demo=menugrouporientation" />
    <br:MenuItem ItemID="elementcontext" Text-Html="Element Bound Context Menu" NavigateUrl="Default.aspx?demo=elementcontext" />
    <br:MenuItem ItemID="clicktoopen" Text-Html="Click to Open" NavigateUrl="Default.aspx?demo=clicktoopen" />
    <br:MenuItem ItemID="pageboundcontext" Text-Html="Page Bound Context Menu" NavigateUrl="Default.aspx?demo=pageboundcontext" />
    <br:MenuItem ItemID="keyboard" Text-Html="Keyboard Navigation" NavigateUrl="Default.aspx?demo=keyboard" />
    <br:MenuItem ItemID="keepexpanded" Text-Html="Keep Sub Menu Expanded" NavigateUrl="Default.aspx?demo=keepexpanded" />
    <br:MenuItem ItemID="tooltips" Text-Html="Tooltips" NavigateUrl="Default.aspx?demo=tooltips" />
    <br:MenuItem ItemID="scrolling" Text-Html="Scrolling Sub Menu" NavigateUrl="Default.aspx?demo=scrolling" />
    <br:MenuItem ItemID="delayclose" Text-Html="Delay Collapsing" NavigateUrl="Default.aspx?demo=delayclose" />
    <br:MenuItem ItemID="delayopen" Text-Html="Delay Expanding" NavigateUrl="Default.aspx?demo=delayopen" />
    <br:MenuItem ItemID="nestingcalendar" Text-Html="Nesting Calendar" NavigateUrl="Default.aspx?demo=nestingcalendar" />
    <br:MenuItem ItemID="checkuncheck" Text-Html="Check / Uncheck Items" NavigateUrl="Default.aspx?demo=checkuncheck" />
    <br:MenuItem ItemID="disabledstyle" Text-Html="Disabled Style" NavigateUrl="Default.aspx?demo=disabledstyle" />
    <br:MenuItem ItemID="selectedstyle" Text-Html="Selected Style" NavigateUrl="Default.aspx?demo=selectedstyle" />
    <br:MenuItem ItemID="serversideevent" Text-Html="Server Side Event" NavigateUrl="Default.aspx?demo=serversideevent" />
    <br:MenuItem ItemID="buildmenu" Text-Html="Dynamically Build Menu" NavigateUrl="Default.aspx?demo=buildmenu" />
    <br:MenuItem ItemID="modifymenu" Text-Html="Dynamically Modify Menu" NavigateUrl="Default.aspx?demo=modifymenu" />
    <br:MenuItem ItemID="clientsideevent" Text-Html="Client Side Event" NavigateUrl="Default.aspx?demo=clientsideevent" />
    <br:MenuItem ItemID="clientcheckuncheck" Text-Html="Client Check / Uncheck" NavigateUrl="Default.aspx?demo=clientcheckuncheck" />
    <br:MenuItem ItemID="clientdisabledstyle" Text-Html="Client Disabled Style" NavigateUrl="Default.aspx?demo=clientdisabledstyle" />
    <br:MenuItem ItemID="clientselectedstyle" Text-Html="Client Selected Style" NavigateUrl="Default.aspx?demo=clientselectedstyle" />
    <br:MenuItem ItemID="clientshowhideitem" Text-Html="Client Show / Hide Item" NavigateUrl="Default.aspx?demo=clientshowhideitem" />
    <br:MenuItem ItemID="bindingarray" Text-Html="Binding Array" NavigateUrl="Default.aspx?demo=bindingarray" />
    <br:MenuItem ItemID="bindingdataset" Text-Html="Binding DataSet" NavigateUrl="Default.aspx?demo=bindingdataset" />
    <br:MenuItem ItemID="bindingtable" Text-Html="Binding DataTable" NavigateUrl="Default.aspx?demo=bindingtable" />
    <br:MenuItem ItemID="parentchildkey" Text-Html="Parent / Child Key Table" NavigateUrl="Default.aspx?demo=parentchildkey" />
    <br:MenuItem ItemID="usetemplateitem" Text-Html="Use Template Item" NavigateUrl="Default.aspx?demo=usetemplateitem" />
    <br:MenuItem ItemID="usenestingtemplateitem" Text-Html="Nesting Controls in Template Item" NavigateUrl="Default.aspx?demo=usenestingtemplateitem" />
  </br:BaseMenu>
  <h2><asp:Label ID="FeatureLabel" runat="server" Text="Menu demo: pick a sample" /></h2>
  <div id="panContent" runat="server"></div>
</form>
</body>
</html>
