<%@ Control Inherits="BeldeRia.Demo.Callback.QuickVote" AutoEventWireup="false" %>
<table>
  <tr><th>Product</th><th>Positive</th><th>Negative</th><th>Neutral</th></tr>
  <tr><td>Menu</td><td><input type="radio" name="vote0" value="positive" checked="checked" /></td><td><input type="radio" name="vote0" value="negative" /></td><td><input type="radio" name="vote0" value="neutral" /></td></tr>
  <tr><td>SlideMenu</td><td><input type="radio" name="vote1" value="positive" checked="checked" /></td><td><input type="radio" name="vote1" value="negative" /></td><td><input type="radio" name="vote1" value="neutral" /></td></tr>
  <tr><td>Callback</td><td><input type="radio" name="vote2" value="positive" checked="checked" /></td><td><input type="radio" name="vote2" value="negative" /></td><td><input type="radio" name="vote2" value="neutral" /></td></tr>
</table>
<button type="button" onclick="Callback1.Execute('vote;' + [0, 1, 2].map(function (i) { return document.querySelector('input[name=vote' + i + ']:checked').value; }).join(','));">Vote</button>
<button type="button" onclick="Callback1.Execute('viewresult');">View result</button>
<br:Callback ID="Callback1" runat="server">
  <asp:Label ID="lbError" runat="server" />
  <asp:Panel ID="plResult" runat="server" Visible="false"><asp:DataGrid ID="DataGrid1" runat="server" /></asp:Panel>
</br:Callback>
