<%@ Control Inherits="BeldeRia.Demo.Menu.Features.ElementBoundContextMenu" AutoEventWireup="false" %>
<p>Each element below has a context menu of its own.</p>
<div>Text box <br:ContextMenu ID="ContextMenu1" runat="server"><br:MenuItem Text-Html="Cut" /><br:MenuItem Text-Html="Copy" /></br:ContextMenu></div>
<div>Image <br:ContextMenu ID="ContextMenu2" runat="server"><br:MenuItem Text-Html="Save Image" /></br:ContextMenu></div>
<div>Link <br:ContextMenu ID="Contextmenu3" runat="server"><br:MenuItem Text-Html="Open Link" /></br:ContextMenu></div>
<div>Table <br:ContextMenu ID="Contextmenu4" runat="server"><br:MenuItem Text-Html="Insert Row" /></br:ContextMenu></div>
<div>List <br:ContextMenu ID="Contextmenu5" runat="server"><br:MenuItem Text-Html="Sort" /></br:ContextMenu></div>
<div>Page <br:ContextMenu ID="ContextMenu" runat="server"><br:MenuItem Text-Html="Refresh" /></br:ContextMenu></div>
