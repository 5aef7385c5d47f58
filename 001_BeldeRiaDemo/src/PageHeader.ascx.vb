''' <summary>
''' The header that every host page loads: links to the Menu, SlideMenu, TabStrip and Callback
''' demos (PageHeader.ascx).
''' </summary>
Public Class PageHeader
    Inherits System.Web.UI.UserControl
End Class
