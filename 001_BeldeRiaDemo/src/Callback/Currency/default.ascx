<%@ Control Inherits="BeldeRia.Demo.Callback.CurrencyCallback" AutoEventWireup="false" %>
<p><input id="amount" value="100" />
<select id="from"><option>USD</option><option>EUR</option><option>GBP</option><option>JPY</option><option>CAD</option></select> to
<select id="to"><option>EUR</option><option>USD</option><option>GBP</option><option>JPY</option><option>CAD</option></select>
<button type="button" onclick="Callback1.Execute(['amount', 'from', 'to'].map(function (id) { return document.getElementById(id).value; }).join(';'));">Convert</button></p>
<br:Callback ID="Callback1" runat="server"><asp:Label ID="lResult" runat="server" /></br:Callback>
