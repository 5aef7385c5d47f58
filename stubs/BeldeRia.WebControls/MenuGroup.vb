' Stand-in for the BeldeRia.WebControls control library (see README): item groups and data binding.
Imports System.Data

Public Enum ExpandDirection
    Auto
    Right
    Left
    Below
    Above
End Enum

''' <summary>Sets one property of each populated item from one column of its row.</summary>
Public Class MenuDataBinding
    Public Property DataField As String
    ''' <summary>A property path with "-" between levels, such as "NavigateUrl" or "Text-Html".</summary>
    Public Property [Property] As String

    Friend Sub Apply(ByVal item As MenuItem, ByVal row As DataRow)
        Dim target As Object = item
        Dim names As String() = [Property].Split("-"c)
        For i As Integer = 0 To names.Length - 2
            target = target.GetType().GetProperty(names(i)).GetValue(target, Nothing)
        Next
        Dim prop As Reflection.PropertyInfo = target.GetType().GetProperty(names(names.Length - 1))
        prop.SetValue(target, Convert.ChangeType(row(DataField), prop.PropertyType), Nothing)
    End Sub
End Class

''' <summary>The items of one level: the menu's top group, or an item's submenu.</summary>
Public Class MenuGroup
    Private ReadOnly m_items As MenuItemCollection
    Friend ReadOnly ParentItem As MenuItem

    Public Property DataSource As Object
    ''' <summary>Column names separated by "|"; each names one level of nesting.</summary>
    Public Property DataFields As String
    Public ReadOnly Property Bindings As New List(Of MenuDataBinding)
    Public Property ExpandDirection As ExpandDirection
    Public Property OverlapDepth As Integer

    Friend Sub New(ByVal parent As MenuItem)
        ParentItem = parent
        m_items = New MenuItemCollection(Me)
    End Sub

    Public ReadOnly Property Items As MenuItemCollection
        Get
            Return m_items
        End Get
    End Property

    ''' <summary>
    ''' Replaces the items with one per element of DataSource: per row of a DataTable (nested by
    ''' DataFields when set), per row of a DataSet's first table (nested by a relation of that table
    ''' to itself), or per element of any other list.
    ''' </summary>
    Public Sub DataBind()
        Items.Clear()
        If DataSource Is Nothing Then Return
        Dim table As DataTable = TryCast(DataSource, DataTable)
        Dim relation As DataRelation = Nothing
        If TypeOf DataSource Is DataSet Then
            table = DirectCast(DataSource, DataSet).Tables(0)
            For Each rel As DataRelation In table.ChildRelations
                If rel.ChildTable Is table Then relation = rel
            Next
        End If
        If table Is Nothing Then
            For Each element As Object In DirectCast(DataSource, IEnumerable)
                Items.Add(New MenuItem(Convert.ToString(element)))
            Next
        ElseIf relation IsNot Nothing Then
            For Each row As DataRow In table.Rows
                If row.GetParentRow(relation) Is Nothing Then AddRow(Me, row, relation)
            Next
        ElseIf Not String.IsNullOrEmpty(DataFields) Then
            Dim fields As String() = DataFields.Split("|"c)
            For Each row As DataRow In table.Rows
                Dim group As MenuGroup = Me
                Dim item As MenuItem = Nothing
                For Each field As String In fields
                    Dim text As String = Convert.ToString(row(field))
                    item = Nothing
                    For Each existing As MenuItem In group.Items
                        If existing.ItemHTML = text Then item = existing
                    Next
                    If item Is Nothing Then item = group.Items.Add(text)
                    group = item.SubMenu
                Next
                ApplyBindings(item, row)
            Next
        Else
            For Each row As DataRow In table.Rows
                AddRow(Me, row, Nothing)
            Next
        End If
    End Sub

    ''' <summary>An item for the row, its text the row's values; children nest by the relation.</summary>
    Private Sub AddRow(ByVal group As MenuGroup, ByVal row As DataRow, ByVal relation As DataRelation)
        Dim values As New List(Of String)
        For Each value As Object In row.ItemArray
            values.Add(Convert.ToString(value))
        Next
        Dim item As MenuItem = group.Items.Add(String.Join(", ", values.ToArray()))
        ApplyBindings(item, row)
        If relation Is Nothing Then Return
        For Each child As DataRow In row.GetChildRows(relation)
            AddRow(item.SubMenu, child, relation)
        Next
    End Sub

    Private Sub ApplyBindings(ByVal item As MenuItem, ByVal row As DataRow)
        For Each binding As MenuDataBinding In Bindings
            binding.Apply(item, row)
        Next
    End Sub
End Class
