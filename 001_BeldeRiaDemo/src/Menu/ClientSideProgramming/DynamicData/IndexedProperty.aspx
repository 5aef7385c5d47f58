<%@ Page %>
<%@ Register TagPrefix="demo" TagName="IndexedProperty" Src="IndexedProperty.ascx" %>
<!DOCTYPE html>
<html>
<head><title>Indexed property</title></head>
<body>
<form id="IndexedPropertyForm" runat="server">
  <demo:IndexedProperty ID="IndexedProperty1" runat="server" />
</form>
</body>
</html>
