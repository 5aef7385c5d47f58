''' <summary>TabStrip/Default.aspx, the page that shows the four TabStrip samples.</summary>
Public Class TabStripTests
    Private ReadOnly m_site As New Site()

    <Fact>
    Public Sub PageShowsHeaderAndTheFourSamples()
        Dim html As String = m_site.Open("/TabStrip/Default.aspx")
        ' The header links back to this page.
        Assert.Contains("<a href=""Default.aspx"">TabStrip</a>", html)
        For Each sample As String In {"OverlapDepthSample", "PageThemeSample", "ClientSideEventSample", "WithMultiPageSample"}
            Assert.Contains("class=""brMenu brTabStrip""", m_site.Tag(sample & "_TabStrip1"))
        Next
        ' The MultiPage views must appear in this order.
        Assert.Matches("(?s)id=""WithMultiPageSample_MultiPage1"">\s*<div id=""WithMultiPageSample_PVEvent"">.*" &
                       "_PVOverlap"">.*_PVDataBinding"">.*_PVSkin"">.*_PVBuilder"">", html)
    End Sub

    <Fact>
    Public Sub OverlapDepthTakesTheNumberOrEight()
        m_site.Open("/TabStrip/Default.aspx")
        Dim box As String = m_site.FieldName("OverlapDepthSample_tbOverlapDepth")
        ' Each pair is the typed text and the expected data-overlap. A non-number or an empty box
        ' gives 8, and typing 12 between them shows the 8 does not stick.
        For Each typed As String() In {({"12", "12"}), ({"abc", "8"}), ({"12", "12"}), ({"", "8"})}
            ' Press adds the button's own name and value to the posted fields, so the server sees
            ' that button as the one clicked.
            m_site.Press("OverlapDepthSample_btnApply", New Dictionary(Of String, String) From {{box, typed(0)}})
            Assert.Matches("id=""OverlapDepthSample_TabStrip1"" class=""brMenu brTabStrip"">\s*<ul class=""brGroup"" data-expand=""Auto"" data-overlap=""" & typed(1) & """", m_site.Html)
        Next
    End Sub
End Class
