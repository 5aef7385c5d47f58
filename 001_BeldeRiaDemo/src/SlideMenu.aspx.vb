''' <summary>
''' Hosts the slide menu demos. On each load it adds the shared page header and reads the "demo"
''' query-string value. It then places the matching demo user control in the content area, shows the
''' demo's title in the feature label, and marks as selected the navigation menu items whose link
''' points at that demo. Page_Load drives everything. LoadDemo is the only place that fills
''' panContent and FeatureLabel, and each recognized value calls it once.
''' </summary>
Public Class SlideMenuDemo
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Container that receives the demo user control chosen from the query string.
    ''' </summary>
    Protected panContent As System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Navigation menu whose item links are compared with the requested demo to set each item's
    ''' Selected state.
    ''' </summary>
    Protected mnuNav As BeldeRia.WebControls.BaseMenu
    Protected panHeader As System.Web.UI.WebControls.Panel
    ''' <summary>
    ''' Shows the human-readable title of the loaded demo.
    ''' </summary>
    Protected FeatureLabel As System.Web.UI.WebControls.Label

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Put user code to initialize the page here
        Me.panHeader.Controls.Add(LoadControl("..\PageHeader.ascx"))


        ' get client request feature name
        Dim requestFeature As String = Request.QueryString("demo")
        ' A missing "demo" parameter becomes an empty string, so the ToLower call below cannot
        ' fail and the selection loop is skipped.
        If requestFeature Is Nothing Then
            requestFeature = String.Empty
        End If
        ' Lowercasing makes the match case-insensitive, e.g. ?demo=PageTheme becomes "pagetheme"
        ' and hits the first case.
        requestFeature = requestFeature.ToLower()

        ' confirm client requested demo and load the demo corresponding page
        Select Case requestFeature
            ' Values not listed in these cases load no control and leave the label text unchanged.
            Case "pagetheme"
                LoadDemo("Features\PageTheme\default.ascx", "Page Theme & Skin")
            Case "singleexpand"
                LoadDemo("Features\SingleExpand\default.ascx", "Single expand and multiple expand")
            Case "scrolling"
                LoadDemo("Features\Scrolling\default.ascx", "Scrolling Sliding Pane")
            Case "checkuncheck"
                LoadDemo("ServerSideProgramming\CheckUncheckItem\default.ascx", "Check / Uncheck menu items by using server side API")
            Case "disabledstyle"
                LoadDemo("ServerSideProgramming\DisabledStyle\default.ascx", "Set Disabled Style")
            Case "selectedstyle"
                LoadDemo("ServerSideProgramming\SelectedStyle\default.ascx", "Set Selected Style")
            Case "serversideevent"
                LoadDemo("ServerSideProgramming\ServerSideEvent\default.ascx", "Server Side Event Handler")
            Case "buildmenu"
                LoadDemo("ServerSideProgramming\DynamicallyBuildMenu\default.ascx", "Dynamically Build Menu")
            Case "modifymenu"
                LoadDemo("ServerSideProgramming\DynamicallyModifyMenu\default.ascx", "Dynamically Modify Menu")
            Case "clientsideevent"
                LoadDemo("ClientSideProgramming\ClientSideEvent\default.ascx", "Client Side Event Handler")
            Case "clientcheckuncheck"
                LoadDemo("ClientSideProgramming\CheckUncheckItem\default.ascx", "Use client side API to check / uncheck menu item")
            Case "clientdisabledstyle"
                LoadDemo("ClientSideProgramming\DisabledStyle\default.ascx", "Use client side API to disable / enable menu item")
            Case "clientselectedstyle"
                LoadDemo("ClientSideProgramming\SelectedStyle\default.ascx", "Use client side API to set Selected state")
            Case "clientshowhideitem"
                LoadDemo("ClientSideProgramming\ShowHideItem\default.ascx", "Use client side API to show / hide menu item")
            Case "bindingarray"
                LoadDemo("DataBinding\BindingArray\default.ascx", "Data Binding - Binding Array to BaseMenu or MenuGroup")
            Case "bindingdataset"
                LoadDemo("DataBinding\BindingDataSet\default.ascx", "Data Binding - Bind DataSet to BaseMenu or MenuGroup")
            Case "bindingtable"
                LoadDemo("DataBinding\BindingDataTable\default.ascx", "Data Binding - Bind DataTable to BaseMenu or MenuGroup")
            Case "usetemplateitem"
                LoadDemo("DataBinding\UseTemplateItem\default.ascx", "Data Binding - Use TemplateItem tag to define common properties for populated items")
            Case "usenestingtemplateitem"
                LoadDemo("DataBinding\NestingControlsInTemplateItem\default.ascx", "Data Binding - Bind data to CustomItem's properties")
            Case "bindingparentchild"
                LoadDemo("DataBinding\ParentChildKeyTable\default.ascx", "Data Binding - Bind data to Table with Parent/Child key")
        End Select
        ' This runs for any non-empty value, whether or not a case above matched it.
        If requestFeature <> String.Empty Then
            ' set navbar's special item selected according to current page
            Dim item As WebControls.MenuItem
            For Each item In Me.mnuNav.MenuItems
                If Not item.NavigateUrl Is Nothing Then
                    ' Every item with a link is set explicitly, so items that don't match become
                    ' unselected. IndexOf must be greater than zero, so "?demo=" cannot sit at the
                    ' very start of the URL. Because this is a substring test, a partial value
                    ' such as "binding" would select every item whose link contains
                    ' "?demo=binding".
                    item.Selected = (item.NavigateUrl.IndexOf("?demo=" + requestFeature) > 0)
                End If
            Next
        End If
    End Sub
    ' Load demonstration control
    Private Sub LoadDemo(ByVal ascxFile As String, ByVal title As String)
        ' The relative paths passed in point to folders below the page's own directory, and the
        ' control is added during Load into the content panel.
        Me.panContent.Controls.Add(LoadControl(ascxFile))
        Me.FeatureLabel.Text = title
    End Sub

    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        '
        'CODEGEN: This call is required by the ASP.NET Web Form Designer.
        '
        InitializeComponent()
        ' InitializeComponent runs before the base call, which raises the Init event for the
        ' page's handlers.
        MyBase.OnInit(e)
    End Sub

#End Region

End Class
