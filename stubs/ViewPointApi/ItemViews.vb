' STAND-IN for the ViewPoint API's item view collections (see Session.vb): a list that a
' DataGridView binds to, narrowed by a filter, that raises an event for each item the server adds,
' changes, moves or removes once subscribed. Items are told apart by their DbId.
Imports System.ComponentModel

Public Interface IItemViewCollection
    Sub ApplyFilter(ByVal filter As FilterStringBuilder)
    Sub Subscribe()
    Event ItemAdded As EventHandler(Of ItemCollectionNotifyEventArgs)
    Event ItemChanged As EventHandler(Of ItemCollectionNotifyEventArgs)
    Event ItemMoved As EventHandler(Of ItemCollectionNotifyEventArgs)
    Event ItemRemoved As EventHandler(Of ItemCollectionNotifyEventArgs)
End Interface

Friend Interface IRefreshable
    Sub Refresh()
End Interface

Public Class ItemCollectionNotifyEventArgs
    Inherits EventArgs
End Class

''' <summary>A filter such as "{0}=42" with the field names that fill its placeholders.</summary>
Public Class FilterStringBuilder

    Private ReadOnly _text As String

    Public Sub New(ByVal format As String, ByVal fields As String())
        _text = String.Format(format, fields)
    End Sub

    Public Overrides Function ToString() As String
        Return _text
    End Function

End Class

Public Class ItemViewCollection(Of T)
    Inherits BindingList(Of T)
    Implements IItemViewCollection, IRefreshable

    Private ReadOnly _session As Session
    Private ReadOnly _parent As Folder
    Private _field As String
    Private _value As String

    Public Event ItemAdded As EventHandler(Of ItemCollectionNotifyEventArgs) Implements IItemViewCollection.ItemAdded
    Public Event ItemChanged As EventHandler(Of ItemCollectionNotifyEventArgs) Implements IItemViewCollection.ItemChanged
    Public Event ItemMoved As EventHandler(Of ItemCollectionNotifyEventArgs) Implements IItemViewCollection.ItemMoved
    Public Event ItemRemoved As EventHandler(Of ItemCollectionNotifyEventArgs) Implements IItemViewCollection.ItemRemoved

    Friend Sub New(ByVal session As Session, ByVal parent As Folder)
        _session = session
        _parent = parent
        AllowNew = False
        For Each item As T In Selected()
            Add(item)
        Next
    End Sub

    Public ReadOnly Property Parent() As Folder
        Get
            Return _parent
        End Get
    End Property

    ''' <summary>Keeps only the items whose field has the value: "ParentDbId=42".</summary>
    Public Sub ApplyFilter(ByVal filter As FilterStringBuilder) Implements IItemViewCollection.ApplyFilter
        Dim parts As String() = filter.ToString().Split("="c)
        _field = parts(0).Trim()
        _value = parts(1).Trim()
        RaiseListChangedEvents = False
        Clear()
        For Each item As T In Selected()
            Add(item)
        Next
        RaiseListChangedEvents = True
        ResetBindings()
    End Sub

    Public Sub Subscribe() Implements IItemViewCollection.Subscribe
        _session.Subscribe(Me)
    End Sub

    Private Function Selected() As List(Of T)
        Return _session.AllItems(GetType(T)).Cast(Of T)().Where(Function(item) _field Is Nothing OrElse
            CStr(GetType(T).GetProperty(_field).GetValue(item)) = _value).ToList()
    End Function

    Private Shared Function DbIdOf(ByVal item As T) As Integer
        Return GetType(T).GetProperty("DbId").GetValue(item)
    End Function

    ''' <summary>Brings the list in line with the server's state, one event per difference.</summary>
    Private Sub Refresh() Implements IRefreshable.Refresh
        Dim fresh As List(Of T) = Selected()
        Dim freshIds As List(Of Integer) = fresh.Select(AddressOf DbIdOf).ToList()
        For i As Integer = Count - 1 To 0 Step -1
            If Not freshIds.Contains(DbIdOf(Me(i))) Then
                RemoveAt(i)
                RaiseEvent ItemRemoved(Me, New ItemCollectionNotifyEventArgs())
            End If
        Next
        For i As Integer = 0 To fresh.Count - 1
            Dim at As Integer = Items.Select(AddressOf DbIdOf).ToList().IndexOf(freshIds(i))
            If at < 0 Then
                Insert(i, fresh(i))
                RaiseEvent ItemAdded(Me, New ItemCollectionNotifyEventArgs())
                Continue For
            End If
            If at <> i Then
                Dim moved As T = Me(at)
                RemoveAt(at)
                Insert(i, moved)
                RaiseEvent ItemMoved(Me, New ItemCollectionNotifyEventArgs())
            End If
            Dim index As Integer = i
            If GetType(T).GetProperties().Any(Function(p) Not Equals(p.GetValue(Me(index)), p.GetValue(fresh(index)))) Then
                Me(i) = fresh(i)
                RaiseEvent ItemChanged(Me, New ItemCollectionNotifyEventArgs())
            End If
        Next
    End Sub

End Class
