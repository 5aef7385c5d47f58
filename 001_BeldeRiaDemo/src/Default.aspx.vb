' Fills the demo page with the user control named by the demo query string value and its title,
' then marks the matching top-level navigation item as selected. Page_Load adds the shared header,
' lower-cases the id, and maps it through the Select Case to a control path and a title. LoadDemo
' puts that control into panContent and the title into FeatureLabel. The closing loop compares
' each navigation item's NavigateUrl with the same id, so the highlighted link follows the loaded
' demo.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports BeldeRia.WebControls

Public Class Demo
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Host for the chosen demo; it stays empty when the query string names no known demo.
    ''' </summary>
    Protected panContent As System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Navigation menu whose top-level items are marked selected or cleared at the end of Page_Load
    ''' to match the current demo.
    ''' </summary>
    Protected mnuNav As BeldeRia.WebControls.BaseMenu
    Protected panHeader As System.Web.UI.WebControls.Panel
    ''' <summary>
    ''' Caption for the loaded demo; it keeps its markup text when no case matches.
    ''' </summary>
    Protected FeatureLabel As System.Web.UI.WebControls.Label

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The header is added on every request, postbacks included, by a path relative to this
        ' page's folder.
        panHeader.Controls.Add(LoadControl("..\PageHeader.ascx"))

        Dim id As String = Request.QueryString("demo")
        ' QueryString returns Nothing when the demo key is absent; an empty string there keeps
        ' ToLower from throwing and shows the page with no demo.
        If id Is Nothing Then
            id = String.Empty
        End If
        ' Lower-casing lets ?demo=Keyboard and ?demo=KEYBOARD both reach the keyboard case, which
        ' loads Features\KeyboardNavigation\default.ascx titled Use keyboard to Navigate Menu.
        id = id.ToLower

        ' An id that matches no case loads nothing, yet the selection loop below still runs for
        ' it.
        Select Case id
            Case "pagetheme"
                LoadDemo("Appearance\PageTheme\default.ascx", "Page Theme & Skin")
            Case "office2003"
                LoadDemo("Appearance\Office2003\default.ascx", "Office 2003 style menu")
            Case "windowsxp"
                LoadDemo("Appearance\WindowsXP\default.ascx", "Windows XP style menu")
            Case "hoverdown"
                LoadDemo("Appearance\HoverDownStyle\default.ascx", "Set Hover and Mouse Down Styles for Menu Items")
            Case "cooleffects"
                LoadDemo("Appearance\CoolEffects\default.ascx", "Set Expanded and Collapse Cool Effects")
            Case "leftrighticon"
                LoadDemo("Appearance\LeftRightIconStyle\default.ascx", "Set Left Icon and Right Icon")
            Case "imagebased"
                LoadDemo("Appearance\ImageBased\default.ascx", "Image Based Menu")
            Case "expanddirection"
                LoadDemo("Appearance\MenuGroupExpandDirection\default.ascx", "Set Expand Direction for Menu Group")
            Case "menugrouporientation"
                LoadDemo("Appearance\MenuGroupOrientation\default.ascx", "Set Orientation for Menu Group")
            Case "elementcontext"
                LoadDemo("Features\ElementBoundContextMenu\default.ascx", "Element Bound Context Menu")
            Case "clicktoopen"
                LoadDemo("Features\ExpandSubmenuOnClick\default.ascx", "Click to expand the menu item")
            Case "pageboundcontext"
                LoadDemo("Features\PageboundContextMenu\default.ascx", "Page bound context menu")
            Case "keyboard"
                LoadDemo("Features\KeyboardNavigation\default.ascx", "Use keyboard to Navigate Menu")
            Case "keepexpanded"
                LoadDemo("Features\KeepSubMenuExpanded\default.ascx", "Keep the sub menu expanded after clicking the menu item")
            Case "tooltips"
                LoadDemo("Features\Tooltips\default.ascx", "Tooltips for Each Menu Item")
            Case "scrolling"
                LoadDemo("Features\Scrolling\default.ascx", "Scrolling Sub Menu")
            Case "delayclose"
                LoadDemo("Features\CollapseSubmenuDelay\default.ascx", "Delay Collapsing the Expanded Sub Menu")
            Case "delayopen"
                LoadDemo("Features\ExpandSubmenuDelay\default.ascx", "Delay Expanding Sub Menu")
            Case "nestingcalendar"
                LoadDemo("Features\NestingCalendar\default.ascx", "Nesting calendar")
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
            Case "parentchildkey"
                LoadDemo("DataBinding\ParentChildKeyTable\default.ascx", "Data Binding - Bind Table with Parent/Child key relationship to BaseMenu")
            Case "usetemplateitem"
                LoadDemo("DataBinding\UseTemplateItem\default.ascx", "Data Binding - Use TemplateItem tag to define common properties for populated items")
            Case "usenestingtemplateitem"
                LoadDemo("DataBinding\NestingControlsInTemplateItem\default.ascx", "Data Binding - Bind data to CustomItem's properties")
        End Select

        ' With no id, the items keep whatever selection the markup gives them.
        If id <> String.Empty Then
            ' Only mnuNav.MenuItems is walked; entries inside submenus are not visited.
            For Each item As BeldeRia.WebControls.MenuItem In mnuNav.MenuItems
                ' Items without a NavigateUrl are skipped and keep their state.
                If Not item.NavigateUrl Is Nothing Then
                    ' Both true and false are assigned, so the previous selection is cleared on
                    ' each request. The case-sensitive substring test needs the id in lower case
                    ' in NavigateUrl, and IndexOf must exceed 0. For id keyboard,
                    ' Default.aspx?demo=keyboard gives index 12, so that item is selected.
                    item.Selected = item.NavigateUrl.IndexOf("?demo=" & id) > 0
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Loads a demo control by a path relative to this page and shows its title. Page_Load calls
    ''' this on every request, postbacks included. While the posted URL still carries the demo id,
    ''' the same control is rebuilt each time, so its own button and menu handlers can run.
    ''' </summary>
    Private Sub LoadDemo(ByVal ascxFile As String, ByVal title As String)
        panContent.Controls.Add(LoadControl(ascxFile))
        FeatureLabel.Text = title
    End Sub


#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        '
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        '
        InitializeComponent()
        ' The base call comes last, so the Init event is raised only after the designer wiring in
        ' InitializeComponent.
        MyBase.OnInit(e)
    End Sub

#End Region

End Class
