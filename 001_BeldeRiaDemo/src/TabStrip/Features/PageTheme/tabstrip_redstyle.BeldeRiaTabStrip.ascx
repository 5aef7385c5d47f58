<%@ Control %>
<%-- The red skin: LoadCustomSkin takes the look of this menu. --%>
<br:TabStrip runat="server" BackColor="#CC0000" ForeColor="#FFFFFF" BorderColor="#800000" BorderStyle="Solid" BorderWidth="1px" />
