<%@ Page %>
<%@ Register TagPrefix="demo" TagName="PageHeader" Src="~/PageHeader.ascx" %>
<%@ Register TagPrefix="demo" TagName="OverlapDepth" Src="Features/OverlapDepth/default.ascx" %>
<%@ Register TagPrefix="demo" TagName="PageTheme" Src="Features/PageTheme/default.ascx" %>
<%@ Register TagPrefix="demo" TagName="ClientSideEvent" Src="ClientSideProgramming/ClientSideEvent/default.ascx" %>
<%@ Register TagPrefix="demo" TagName="WithMultiPage" Src="Features/WithMultiPage/default.ascx" %>
<!DOCTYPE html>
<html>
<head><title>TabStrip demo</title></head>
<body>
<form id="DemoForm" runat="server">
  <demo:PageHeader ID="Header" runat="server" />
  <h2>Overlap depth</h2>
  <demo:OverlapDepth ID="OverlapDepthSample" runat="server" />
  <h2>Page theme and skin</h2>
  <demo:PageTheme ID="PageThemeSample" runat="server" />
  <h2>Client side event</h2>
  <demo:ClientSideEvent ID="ClientSideEventSample" runat="server" />
  <h2>With MultiPage</h2>
  <demo:WithMultiPage ID="WithMultiPageSample" runat="server" />
</form>
</body>
</html>
