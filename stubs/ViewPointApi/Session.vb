' STAND-IN for the phone server's ViewPoint API client library, which no registry serves.
' The "server" is the path of an XML state file (see stubs/sample-state.xml): its folders, calls
' and queue statistics. Sign-in is not rebuilt: any user and password are accepted. While a
' collection is subscribed, the file is watched and every change is raised as collection events.
Imports System.IO
Imports System.Threading

Public Class Session

    Private ReadOnly _path As String
    Private ReadOnly _user As Users.UserItem
    Private ReadOnly _subscribed As New List(Of IRefreshable)
    Private _root As Folder
    Private _stamp As DateTime
    Private _context As SynchronizationContext
    Private _poll As Timer

    ''' <summary>Opens the state file named by server; a missing or unreadable file throws.</summary>
    Public Sub New(ByVal server As String, ByVal userName As String, ByVal password As String)
        _path = FindPath(server)
        _user = New Users.UserItem(userName)
        Load()
    End Sub

    Public ReadOnly Property User() As Users.UserItem
        Get
            Return _user
        End Get
    End Property

    Public Function Folders(ByVal name As String) As Folder
        Return _root.Folders(name)
    End Function

    ''' <summary>Server names are not case-sensitive (the logon box types them in capitals).</summary>
    Private Shared Function FindPath(ByVal server As String) As String
        Dim full As String = Path.GetFullPath(server)
        If File.Exists(full) Then Return full
        Dim found As String = Path.GetPathRoot(full)
        For Each part As String In full.Substring(found.Length).Split(Path.DirectorySeparatorChar)
            Dim match As String = Directory.GetFileSystemEntries(found).FirstOrDefault(Function(p) String.Equals(Path.GetFileName(p), part, StringComparison.OrdinalIgnoreCase))
            If match Is Nothing Then Throw New FileNotFoundException("No server state file at " & server, server)
            found = match
        Next
        Return found
    End Function

    Private Sub Load()
        Dim stamp As DateTime = File.GetLastWriteTimeUtc(_path)
        Dim nextDbId As Integer = 0
        _root = New Folder(Me, XDocument.Load(_path).Root, Nothing, nextDbId)
        _stamp = stamp
    End Sub

    ''' <summary>Every item of one type in the whole state, in file order.</summary>
    Friend Function AllItems(ByVal itemType As Type) As List(Of Object)
        Dim items As New List(Of Object)
        _root.CollectItems(itemType, items)
        Return items
    End Function

    ''' <summary>Events are raised on the thread that subscribed (the UI thread).</summary>
    Friend Sub Subscribe(ByVal collection As IRefreshable)
        SyncLock _subscribed
            _subscribed.Add(collection)
            If _poll Is Nothing Then
                _context = If(SynchronizationContext.Current, New SynchronizationContext())
                _poll = New Timer(AddressOf Poll, Nothing, 500, 500)
            End If
        End SyncLock
    End Sub

    Private Sub Poll(ByVal state As Object)
        If File.GetLastWriteTimeUtc(_path) <> _stamp Then
            _context.Post(AddressOf Reload, Nothing)
        End If
    End Sub

    ''' <summary>A file caught half written, or while an editor replaces it, is read again on the next poll.</summary>
    Private Sub Reload(ByVal state As Object)
        If File.GetLastWriteTimeUtc(_path) = _stamp Then Return
        Try
            Load()
        Catch ex As Xml.XmlException
            Return
        Catch ex As IOException
            Return
        End Try
        SyncLock _subscribed
            For Each collection As IRefreshable In _subscribed
                collection.Refresh()
            Next
        End SyncLock
    End Sub

End Class
