''' <summary>
''' The tab bar that a sample's markup may place above it. No code calls a member of it.
''' </summary>
Public Class DemoTabControl
    Inherits System.Web.UI.UserControl
End Class
