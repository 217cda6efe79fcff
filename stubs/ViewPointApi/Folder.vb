' STAND-IN for the ViewPoint API's folders (see Session.vb): built from the <folder> elements of
' the state file, numbered in file order. A folder's <item> elements become items of the type its
' name stands for: calls in "Calls", statistics in "QueueStats" and "Queue Monitor".

Public Class Folder

    Private ReadOnly _session As Session
    Private ReadOnly _element As XElement
    Private ReadOnly _folders As New FolderCollection
    Private ReadOnly _id As ItemId
    Private ReadOnly _owner As UserId
    Private ReadOnly _parent As Folder

    Friend Sub New(ByVal session As Session, ByVal element As XElement, ByVal parent As Folder, ByRef nextDbId As Integer)
        _session = session
        _element = element
        _parent = parent
        nextDbId += 1
        _id = New ItemId(nextDbId)
        _owner = New UserId(CInt(If(element.@ownerType, "0")))
        For Each child As XElement In element.Elements("folder")
            _folders.Add(New Folder(session, child, Me, nextDbId))
        Next
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _element.@name
        End Get
    End Property

    Public ReadOnly Property DisplayName() As String
        Get
            Return If(_element.@displayName, Name)
        End Get
    End Property

    Public ReadOnly Property Id() As ItemId
        Get
            Return _id
        End Get
    End Property

    Public ReadOnly Property OwnedByUserId() As UserId
        Get
            Return _owner
        End Get
    End Property

    Public ReadOnly Property Parent() As Folder
        Get
            Return _parent
        End Get
    End Property

    Public Function Folders() As FolderCollection
        Return _folders
    End Function

    ''' <summary>The child folder of that name, or Nothing.</summary>
    Public Function Folders(ByVal name As String) As Folder
        For i As Integer = 0 To _folders.Count - 1
            If _folders(i).Name = name Then Return _folders(i)
        Next
        Return Nothing
    End Function

    ''' <summary>A live view of every item of this folder's type on the server; ApplyFilter narrows it.</summary>
    Public Function ItemViews() As IItemViewCollection
        Select Case Name
            Case "Calls"
                Return New Calls.CallItemViewCollection(_session, Me)
            Case "QueueStats"
                Return New ItemViewCollection(Of QueueStats.QueueStatsItem)(_session, Me)
            Case "Queue Monitor"
                Return New ItemViewCollection(Of QueueMonitor.QueueMonitorItem)(_session, Me)
        End Select
        Throw New NotSupportedException("The folder " & Name & " holds no items.")
    End Function

    Private Function ItemType() As Type
        Select Case Name
            Case "Calls"
                Return GetType(Calls.CallItem)
            Case "QueueStats"
                Return GetType(QueueStats.QueueStatsItem)
            Case "Queue Monitor"
                Return GetType(QueueMonitor.QueueMonitorItem)
        End Select
        Return Nothing
    End Function

    ''' <summary>Each item's fields are the element's attributes; ParentDbId is this folder's.</summary>
    Friend Sub CollectItems(ByVal wanted As Type, ByVal items As List(Of Object))
        If ItemType() Is wanted Then
            For Each element As XElement In _element.Elements("item")
                Dim item As Object = Activator.CreateInstance(wanted)
                wanted.GetProperty("ParentDbId").SetValue(item, _id.DbId)
                For Each field As XAttribute In element.Attributes()
                    Dim prop = wanted.GetProperty(field.Name.LocalName)
                    prop.SetValue(item, Convert.ChangeType(field.Value, prop.PropertyType))
                Next
                items.Add(item)
            Next
        End If
        For i As Integer = 0 To _folders.Count - 1
            _folders(i).CollectItems(wanted, items)
        Next
    End Sub

End Class

Public Class FolderCollection

    Private ReadOnly _list As New List(Of Folder)

    Public ReadOnly Property Count() As Integer
        Get
            Return _list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As Folder
        Get
            Return _list(index)
        End Get
    End Property

    Friend Sub Add(ByVal folder As Folder)
        _list.Add(folder)
    End Sub

End Class

Public Class ItemId

    Private ReadOnly _dbId As Integer

    Friend Sub New(ByVal dbId As Integer)
        _dbId = dbId
    End Sub

    Public ReadOnly Property DbId() As Integer
        Get
            Return _dbId
        End Get
    End Property

End Class

''' <summary>Who owns a folder: Type 901 marks a call queue.</summary>
Public Class UserId

    Private ReadOnly _type As Integer

    Friend Sub New(ByVal type As Integer)
        _type = type
    End Sub

    Public ReadOnly Property Type() As Integer
        Get
            Return _type
        End Get
    End Property

End Class
