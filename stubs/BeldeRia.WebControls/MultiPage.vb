' Stand-in for the BeldeRia.WebControls control library (see README): page containers.
Imports System.Web.UI.WebControls

''' <summary>Holds the PageViews that a tab strip switches between.</summary>
<ParseChildren(False), PersistChildren(True)>
Public Class MultiPage
    Inherits WebControl

    Public Sub New()
        MyBase.New(HtmlTextWriterTag.Div)
    End Sub
End Class

''' <summary>One page of a MultiPage: a container of controls.</summary>
<ParseChildren(False), PersistChildren(True)>
Public Class PageView
    Inherits WebControl

    Public Sub New()
        MyBase.New(HtmlTextWriterTag.Div)
    End Sub
End Class
