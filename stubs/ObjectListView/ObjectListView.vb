' Stand-in for the ObjectListView control library (BrightIdeasSoftware): written here from ALDAFEN's
' calls, not the library's code. A ListView that fills its rows from model objects through its
' columns' aspects (AspectGetter or AspectName, AspectToStringFormat), in normal or virtual mode,
' sorts through CustomSorter on a header click, and lets column and item renderers draw when
' OwnerDraw is set.
Imports System.ComponentModel
Imports System.Reflection

Public Delegate Function AspectGetterDelegate(ByVal rowObject As Object) As Object
Public Delegate Function RowGetterDelegate(ByVal rowIndex As Integer) As Object
Public Delegate Sub SortDelegate(ByVal column As OLVColumn, ByVal order As SortOrder)

Public Class ObjectListView
    Inherits ListView
    Implements ISupportInitialize

    Public Enum CellEditActivateMode
        None = 0
        SingleClick = 1
        DoubleClick = 2
        F2Only = 3
    End Enum

    Private ReadOnly m_AllColumns As New List(Of OLVColumn)
    Private m_Objects As IEnumerable
    Private m_SortColumn As OLVColumn
    Private m_SortOrder As SortOrder = SortOrder.Ascending

    Public Event SelectionChanged As EventHandler

    ''' <summary>Every column, shown or not.</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property AllColumns As List(Of OLVColumn)
        Get
            Return m_AllColumns
        End Get
    End Property

    Public Property AlternateRowBackColor As Color = Color.Empty
    Public Property UseAlternatingBackColors As Boolean
    Public Property UseCustomSelectionColors As Boolean
    Public Property CellEditActivation As CellEditActivateMode
    Public Property EmptyListMsg As String = ""
    ''' <summary>Draws whole items (Tile view) when OwnerDraw is set.</summary>
    Public Property ItemRenderer As AbstractRenderer
    ''' <summary>Called to sort instead of sorting the rows here.</summary>
    Public Property CustomSorter As SortDelegate

    Public Sub New()
        MyBase.New()
        Me.DoubleBuffered = True
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

#Region "Rows"
    ''' <summary>Shows these model objects, one row each (the list is read again by BuildList).</summary>
    Public Overridable Sub SetObjects(ByVal objects As IEnumerable)
        m_Objects = objects
        BuildList()
    End Sub

    ''' <summary>The model object shown in row index.</summary>
    Protected Overridable Function GetRowObject(ByVal index As Integer) As Object
        Dim list As IList = TryCast(m_Objects, IList)
        If list IsNot Nothing Then
            If index < list.Count Then Return list(index)
            Return Nothing
        End If
        If m_Objects Is Nothing Then Return Nothing
        Return m_Objects.Cast(Of Object)().ElementAtOrDefault(index)
    End Function

    ''' <summary>Rebuilds every row from the model objects.</summary>
    Public Overridable Sub BuildList()
        If Me.VirtualMode Then
            Me.Invalidate()
            Return
        End If
        Me.BeginUpdate()
        Try
            Me.Items.Clear()
            If m_Objects IsNot Nothing Then
                Dim rows As New List(Of ListViewItem)
                For Each model As Object In m_Objects
                    rows.Add(MakeItem(model, rows.Count))
                Next
                Me.Items.AddRange(rows.ToArray())
            End If
        Finally
            Me.EndUpdate()
        End Try
    End Sub

    Private Function MakeItem(ByVal model As Object, ByVal index As Integer) As OLVListItem
        Dim cols As List(Of OLVColumn) = Me.Columns.OfType(Of OLVColumn)().OrderBy(Function(c) c.Index).ToList()
        Dim item As New OLVListItem(model, If(cols.Count > 0, cols(0).GetStringValue(model), ""), Nothing)
        For i As Integer = 1 To cols.Count - 1
            item.SubItems.Add(cols(i).GetStringValue(model))
        Next
        If UseAlternatingBackColors AndAlso index Mod 2 = 1 AndAlso Not AlternateRowBackColor.IsEmpty Then
            item.BackColor = AlternateRowBackColor
        End If
        Return item
    End Function

    Protected Overrides Sub OnRetrieveVirtualItem(ByVal e As RetrieveVirtualItemEventArgs)
        e.Item = MakeItem(GetRowObject(e.ItemIndex), e.ItemIndex)
        MyBase.OnRetrieveVirtualItem(e)
    End Sub

    ''' <summary>Row index of a model object, -1 when it is not shown.</summary>
    Public Overridable Function IndexOf(ByVal model As Object) As Integer
        Dim count As Integer = If(Me.VirtualMode, Me.VirtualListSize, Me.Items.Count)
        For i As Integer = 0 To count - 1
            Dim row As Object = If(Me.VirtualMode, GetRowObject(i), CType(Me.Items(i), OLVListItem).RowObject)
            If Object.Equals(row, model) Then Return i
        Next
        Return -1
    End Function
#End Region

#Region "Selection"
    Public ReadOnly Property SelectedItem As OLVListItem
        Get
            If Me.SelectedIndices.Count = 0 Then Return Nothing
            Return TryCast(Me.Items(Me.SelectedIndices(0)), OLVListItem)
        End Get
    End Property

    Public Property SelectedIndex As Integer
        Get
            If Me.SelectedIndices.Count = 0 Then Return -1
            Return Me.SelectedIndices(0)
        End Get
        Set(ByVal value As Integer)
            Me.SelectedIndices.Clear()
            If value >= 0 Then
                Me.SelectedIndices.Add(value)
                Me.EnsureVisible(value)
            End If
        End Set
    End Property

    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
        MyBase.OnSelectedIndexChanged(e)
        RaiseEvent SelectionChanged(Me, e)
    End Sub
#End Region

#Region "Sorting"
    ''' <summary>Sorts by column; the same column again turns the order round.</summary>
    Public Overloads Sub Sort(ByVal column As OLVColumn)
        If column Is m_SortColumn Then
            m_SortOrder = If(m_SortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        Else
            m_SortColumn = column
            m_SortOrder = SortOrder.Ascending
        End If
        Sort()
    End Sub

    ''' <summary>Sorts again by the last sort column.</summary>
    Public Overloads Sub Sort()
        If m_SortColumn Is Nothing Then Return
        If CustomSorter IsNot Nothing Then
            CustomSorter.Invoke(m_SortColumn, m_SortOrder)
        ElseIf Not Me.VirtualMode AndAlso m_Objects IsNot Nothing Then
            Dim column As OLVColumn = m_SortColumn
            Dim sorted = m_Objects.Cast(Of Object)().OrderBy(Function(o) column.GetValue(o)).ToList()
            If m_SortOrder = SortOrder.Descending Then sorted.Reverse()
            m_Objects = sorted
            BuildList()
        End If
    End Sub

    Protected Overrides Sub OnColumnClick(ByVal e As ColumnClickEventArgs)
        MyBase.OnColumnClick(e)
        Dim column As OLVColumn = TryCast(Me.Columns(e.Column), OLVColumn)
        If column IsNot Nothing Then Sort(column)
    End Sub
#End Region

#Region "Owner drawing"
    Protected Overrides Sub OnDrawColumnHeader(ByVal e As DrawListViewColumnHeaderEventArgs)
        e.DrawDefault = True
        MyBase.OnDrawColumnHeader(e)
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawListViewItemEventArgs)
        Dim item As OLVListItem = TryCast(e.Item, OLVListItem)
        If Me.View = View.Details Then
            ' the cells are drawn one by one in OnDrawSubItem
            e.DrawDefault = False
        ElseIf ItemRenderer IsNot Nothing AndAlso item IsNot Nothing Then
            ' The renderer gets the item (a tile of TileSize, as Windows lays tiles out) at the origin of
            ' a graphics moved to it: Mono's BufferedGraphics draws into its buffer untranslated, from
            ' the top left of its rectangle, and Mono makes a tile as high as all its columns' lines.
            Dim bounds As New Rectangle(Point.Empty, If(Me.View = View.Tile, Me.TileSize, e.Bounds.Size))
            e.Graphics.TranslateTransform(e.Bounds.X, e.Bounds.Y)
            e.DrawDefault = Not ItemRenderer.RenderItem(e, e.Graphics, bounds, item.RowObject)
            e.Graphics.ResetTransform()
        Else
            e.DrawDefault = True
        End If
        MyBase.OnDrawItem(e)
    End Sub

    Protected Overrides Sub OnDrawSubItem(ByVal e As DrawListViewSubItemEventArgs)
        Dim column As OLVColumn = TryCast(Me.Columns(e.ColumnIndex), OLVColumn)
        Dim item As OLVListItem = TryCast(e.Item, OLVListItem)
        Dim renderer As BaseRenderer = If(column Is Nothing, Nothing, TryCast(column.Renderer, BaseRenderer))
        If renderer IsNot Nothing AndAlso item IsNot Nothing Then
            renderer.ListView = Me
            renderer.Column = column
            renderer.ListItem = item
            renderer.SubItem = e.SubItem
            renderer.RowObject = item.RowObject
            renderer.Aspect = column.GetValue(item.RowObject)
            renderer.Render(e.Graphics, e.Bounds)
            e.DrawDefault = False
        Else
            e.DrawDefault = True
        End If
        MyBase.OnDrawSubItem(e)
    End Sub
#End Region

End Class

''' <summary>An ObjectListView whose rows come from RowGetter (virtual mode).</summary>
Public Class VirtualObjectListView
    Inherits ObjectListView

    Public Property RowGetter As RowGetterDelegate

    Public Sub New()
        MyBase.New()
        Me.VirtualMode = True
    End Sub

    Protected Overrides Function GetRowObject(ByVal index As Integer) As Object
        If RowGetter Is Nothing Then Return Nothing
        Return RowGetter.Invoke(index)
    End Function
End Class

''' <summary>A column whose cells show an aspect of the row's model object.</summary>
Public Class OLVColumn
    Inherits ColumnHeader

    Private m_Groupies As Object()
    Private m_GroupDescriptions As String()

    ''' <summary>Name of the model's property or field shown in this column.</summary>
    Public Property AspectName As String
    ''' <summary>Format for String.Format, e.g. "{0:N0}".</summary>
    Public Property AspectToStringFormat As String
    Public Property AspectGetter As AspectGetterDelegate
    Public Property IsEditable As Boolean
    Public Property MaximumWidth As Integer = -1
    Public Property MinimumWidth As Integer = -1
    Public Property ToolTipText As String
    Public Property Renderer As AbstractRenderer

    ''' <summary>The aspect of rowObject: AspectGetter, else the member named AspectName.</summary>
    Public Function GetValue(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then Return Nothing
        If AspectGetter IsNot Nothing Then Return AspectGetter.Invoke(rowObject)
        If String.IsNullOrEmpty(AspectName) Then Return Nothing
        Dim value As Object = rowObject
        For Each part As String In AspectName.Split("."c)
            If value Is Nothing Then Return Nothing
            Dim t As Type = value.GetType()
            Dim p As PropertyInfo = t.GetProperty(part, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
            If p IsNot Nothing Then
                value = p.GetValue(value, Nothing)
            Else
                Dim f As FieldInfo = t.GetField(part, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                If f Is Nothing Then Return Nothing
                value = f.GetValue(value)
            End If
        Next
        Return value
    End Function

    ''' <summary>The aspect as the cell shows it.</summary>
    Public Function GetStringValue(ByVal rowObject As Object) As String
        Dim value As Object = GetValue(rowObject)
        If value Is Nothing Then Return ""
        If Not String.IsNullOrEmpty(AspectToStringFormat) Then Return String.Format(AspectToStringFormat, value)
        Return value.ToString()
    End Function

    ''' <summary>Group boundaries: values up to values(i) fall in descriptions(i), the rest in the last.</summary>
    Public Sub MakeGroupies(Of T)(ByVal values As T(), ByVal descriptions As String())
        m_Groupies = values.Cast(Of Object)().ToArray()
        m_GroupDescriptions = descriptions
    End Sub

    ''' <summary>The group description for rowObject, Nothing without groupies.</summary>
    Public Function GetGroupDescription(ByVal rowObject As Object) As String
        If m_Groupies Is Nothing Then Return Nothing
        Dim value As IComparable = TryCast(GetValue(rowObject), IComparable)
        For i As Integer = 0 To m_Groupies.Length - 1
            If value IsNot Nothing AndAlso value.CompareTo(m_Groupies(i)) <= 0 Then Return m_GroupDescriptions(i)
        Next
        Return m_GroupDescriptions(m_GroupDescriptions.Length - 1)
    End Function
End Class

''' <summary>A row that knows its model object.</summary>
Public Class OLVListItem
    Inherits ListViewItem

    Public Property RowObject As Object

    Public Sub New(ByVal rowObject As Object, ByVal text As String, Optional ByVal image As Object = Nothing)
        MyBase.New(text)
        Me.RowObject = rowObject
        If TypeOf image Is Integer Then
            Me.ImageIndex = CInt(image)
        ElseIf TypeOf image Is String Then
            Me.ImageKey = CStr(image)
        End If
    End Sub
End Class

Public Class OLVListSubItem
    Inherits ListViewItem.ListViewSubItem
End Class

''' <summary>Fills the AspectGetters of an ObjectListView's columns from the members of T.</summary>
Public Class TypedObjectListView(Of T)
    Private ReadOnly m_ListView As ObjectListView

    Public Sub New(ByVal olv As ObjectListView)
        m_ListView = olv
    End Sub

    Public Sub GenerateAspectGetters()
        For Each column As OLVColumn In m_ListView.AllColumns.Concat(m_ListView.Columns.OfType(Of OLVColumn)()).Distinct()
            If column.AspectGetter IsNot Nothing OrElse String.IsNullOrEmpty(column.AspectName) OrElse column.AspectName.Contains(".") Then Continue For
            Dim p As PropertyInfo = GetType(T).GetProperty(column.AspectName, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim f As FieldInfo = GetType(T).GetField(column.AspectName, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
            If p IsNot Nothing Then
                column.AspectGetter = Function(row) p.GetValue(row, Nothing)
            ElseIf f IsNot Nothing Then
                column.AspectGetter = Function(row) f.GetValue(row)
            End If
        Next
    End Sub
End Class
