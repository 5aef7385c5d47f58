<%@ Application Inherits="BeldeRia.Demo.DemoApplication" %>
