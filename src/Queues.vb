' Lets the user split queue names between an unused list and an ordered selected list, and stores
' both lists in application settings. Load fills the two list boxes from the saved settings. The
' add, remove and move buttons change the lists only on screen, and OK writes both lists back and
' saves them. Reload replaces the on-screen lists with display names of shared folders, read
' through the session given to the constructor. The entry "Placeholder" is written to the unused
' setting whenever that list would otherwise be empty, and loading stops reading a list when it
' reaches that entry.
Imports Vertical.Wave.ViewPoint.Api

Public Class Queues

    ''' <summary>
    ''' Used only by Reload, which reads the shared folder tree through it.
    ''' </summary>
    Private ReadOnly _session As Session

    Public Sub New(ByVal session As Session)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _session = session

    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' Setting DialogResult tells the caller that OK was pressed, and the settings below are
        ' written before this handler returns.
        DialogResult = Windows.Forms.DialogResult.OK
        ' Both settings are rebuilt from the list boxes in their current order, so the order
        ' chosen with the move buttons is the order that is saved.
        My.Settings.UnusedQueues.Clear()
        My.Settings.SelectedQueues.Clear()
        If lstUnusedQueues.Items.Count > 0 Then
            For Each item As String In lstUnusedQueues.Items
                My.Settings.UnusedQueues.Add(item)
            Next
        Else
            ' An empty unused list is stored as the single marker entry, and Load stops at that
            ' entry, so the list appears empty again.
            My.Settings.UnusedQueues.Add("Placeholder")
        End If
        For Each item As String In lstSelectedQueues.Items
            My.Settings.SelectedQueues.Add(item)
        Next
        My.Settings.Save()
    End Sub

    Private Sub Queues_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lstUnusedQueues.Items.Clear()
        lstSelectedQueues.Items.Clear()
        Dim item As String
        For Each item In My.Settings.UnusedQueues
            ' Exit For ends the loop rather than skipping one entry, so anything stored after the
            ' marker is ignored too.
            If item = "Placeholder" Then Exit For
            lstUnusedQueues.Items.Add(item)
        Next
        For Each item In My.Settings.SelectedQueues
            If item = "Placeholder" Then Exit For
            lstSelectedQueues.Items.Add(item)
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If lstUnusedQueues.SelectedItems.Count = 0 Then
            MsgBox("Please select one or more queues to add.", MsgBoxStyle.Exclamation)
        Else
            ' Items are copied first and removed afterwards. Removing them from a snapshot array
            ' avoids looping over SelectedItems while it shrinks as each item leaves the list.
            For x As Integer = 0 To lstUnusedQueues.SelectedItems.Count - 1
                lstSelectedQueues.Items.Add(lstUnusedQueues.SelectedItems(x))
            Next
            For Each moved As Object In lstUnusedQueues.SelectedItems.Cast(Of Object)().ToArray()
                lstUnusedQueues.Items.Remove(moved)
            Next
        End If
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If lstSelectedQueues.SelectedItems.Count = 0 Then
            MsgBox("Please select one or more queues to remove.", MsgBoxStyle.Exclamation)
        ElseIf lstSelectedQueues.SelectedItems.Count = lstSelectedQueues.Items.Count Then
            MsgBox("At least one queue must remain in this list.", MsgBoxStyle.Exclamation)
        Else
            For x As Integer = 0 To lstSelectedQueues.SelectedItems.Count - 1
                lstUnusedQueues.Items.Add(lstSelectedQueues.SelectedItems(x))
            Next
            For Each moved As Object In lstSelectedQueues.SelectedItems.Cast(Of Object)().ToArray()
                lstSelectedQueues.Items.Remove(moved)
            Next
        End If
    End Sub

    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        lstUnusedQueues.Items.Clear()
        lstSelectedQueues.Items.Clear()
        My.Settings.UnusedQueues.Clear()
        My.Settings.SelectedQueues.Clear()
        ' These cleared settings are saved only if OK is pressed afterwards, and the wallboard
        ' reloads the saved ones on any other close; every matching queue starts in the selected
        ' list.
        My.Settings.UnusedQueues.Add("Placeholder")

        ' Only folders under "shared" whose owner id type equals 901 are added, in the order of
        ' the folder collection.
        Dim userQueues As FolderCollection = _session.Folders("shared").Folders
        For x As Integer = 0 To userQueues.Count - 1
            If userQueues.Item(x).OwnedByUserId.Type = 901 Then
                lstSelectedQueues.Items.Add(userQueues.Item(x).DisplayName)
            End If
        Next

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If lstSelectedQueues.SelectedItems.Count = 0 Then
            MsgBox("Please select a queue to move up in the list.")
            Return
        End If
        If lstSelectedQueues.SelectedItems.Count > 1 Then
            MsgBox("Please select one queue at a time to move up in the list.")
            Return
        End If
        ' Swaps the chosen item with the one above it and then selects it at its new position. For
        ' example, index 2 swaps with index 1, and index 1 ends up selected. An item at index 0
        ' does not move.
        Dim selectedIndex As Integer = lstSelectedQueues.SelectedIndex
        If selectedIndex > 0 Then
            Dim neighbourIndex As Integer = selectedIndex - 1
            Dim movedQueue As String = lstSelectedQueues.SelectedItem.ToString
            Dim neighbourQueue As String = lstSelectedQueues.Items.Item(neighbourIndex).ToString
            lstSelectedQueues.Items.Item(selectedIndex) = neighbourQueue
            lstSelectedQueues.Items.Item(neighbourIndex) = movedQueue
            lstSelectedQueues.ClearSelected()
            lstSelectedQueues.SelectedIndex = neighbourIndex
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If lstSelectedQueues.SelectedItems.Count = 0 Then
            MsgBox("Please select a queue to move down in the list.")
            Return
        End If
        If lstSelectedQueues.SelectedItems.Count > 1 Then
            MsgBox("Please select one queue at a time to move down in the list.")
            Return
        End If
        Dim selectedIndex As Integer = lstSelectedQueues.SelectedIndex
        ' The last item has no neighbour below it, so it stays in place. With 4 items, only
        ' indexes 0 to 2 can move down.
        If selectedIndex < (lstSelectedQueues.Items.Count - 1) Then
            Dim neighbourIndex As Integer = selectedIndex + 1
            Dim movedQueue As String = lstSelectedQueues.SelectedItem.ToString
            Dim neighbourQueue As String = lstSelectedQueues.Items.Item(neighbourIndex).ToString
            lstSelectedQueues.Items.Item(selectedIndex) = neighbourQueue
            lstSelectedQueues.Items.Item(neighbourIndex) = movedQueue
            lstSelectedQueues.ClearSelected()
            lstSelectedQueues.SelectedIndex = neighbourIndex
        End If
    End Sub
End Class
