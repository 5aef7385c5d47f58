' Stand-in for the BeldeRia.WebControls control library (see README): the client callback control.
Imports System.IO
Imports System.Web.UI.WebControls

Public Class CallbackEventArgs
    Inherits EventArgs

    Private ReadOnly m_parameter As String
    Private ReadOnly m_writer As HtmlTextWriter
    Friend DefaultOutputCleared As Boolean

    Friend Sub New(ByVal parameter As String, ByVal writer As HtmlTextWriter)
        m_parameter = parameter
        m_writer = writer
    End Sub

    Public ReadOnly Property Parameter As String
        Get
            Return m_parameter
        End Get
    End Property

    ''' <summary>What is written here follows the callback's rendered children in the answer.</summary>
    Public ReadOnly Property Writer As HtmlTextWriter
        Get
            Return m_writer
        End Get
    End Property

    Public Sub ClearDefaultOutput()
        DefaultOutputCleared = True
    End Sub
End Class

''' <summary>
''' A container that the page's script calls through ASP.NET's client callbacks: the script
''' object named by the control's ID has Execute(parameter). The server raises Execute, then
''' answers with the children rendered (unless ClearDefaultOutput was called) and what the handler
''' wrote, and the browser puts that into the container.
''' </summary>
<ParseChildren(False), PersistChildren(True)>
Public Class Callback
    Inherits WebControl
    Implements ICallbackEventHandler

    Private m_parameter As String

    Public Event Execute As EventHandler(Of CallbackEventArgs)

    Public Sub New()
        MyBase.New(HtmlTextWriterTag.Div)
    End Sub

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
        MyBase.OnPreRender(e)
        Dim callback As String = Page.ClientScript.GetCallbackEventReference(Me, "parameter",
            "function(result){document.getElementById('" & ClientID & "').innerHTML=result;}", "null",
            "function(message){alert(message);}", True)
        Page.ClientScript.RegisterStartupScript(GetType(Callback), ClientID,
            "window['" & ID & "']={Execute:function(parameter){" & callback & ";}};", True)
    End Sub

    Public Sub RaiseCallbackEvent(ByVal eventArgument As String) Implements ICallbackEventHandler.RaiseCallbackEvent
        m_parameter = eventArgument
    End Sub

    Public Function GetCallbackResult() As String Implements ICallbackEventHandler.GetCallbackResult
        Dim written As New StringWriter()
        Dim args As New CallbackEventArgs(m_parameter, New HtmlTextWriter(written))
        RaiseEvent Execute(Me, args)
        Dim result As New StringWriter()
        If Not args.DefaultOutputCleared Then RenderChildren(New HtmlTextWriter(result))
        result.Write(written.ToString())
        Return result.ToString()
    End Function
End Class
