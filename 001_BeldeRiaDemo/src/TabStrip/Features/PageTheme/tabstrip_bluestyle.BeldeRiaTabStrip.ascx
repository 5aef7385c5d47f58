<%@ Control %>
<%-- The blue skin: LoadCustomSkin takes the look of this menu. --%>
<br:TabStrip runat="server" BackColor="#1F4E9C" ForeColor="#FFFFFF" BorderColor="#0A2A5E" BorderStyle="Solid" BorderWidth="1px" />
