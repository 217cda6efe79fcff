' A dialog that lets the user move column names between an unused list and a selected list, both
' kept in My.Settings. Columns_Load fills the two list boxes from the saved collections, the two
' move buttons shift highlighted items across, and btnOK_Click writes both lists back and saves
' them. An empty unused list is stored as one "Placeholder" entry, which the load handler treats
' as the end of that list.
Option Explicit On
Option Strict On

Public Class Columns

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sColumn As String
        Dim sSelectedColumns As String

        ' Setting DialogResult to OK closes the form when it was shown modally, once this handler
        ' returns.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        My.Settings.UnusedColumns.Clear()
        My.Settings.SelectedColumns.Clear()

        If lstUnusedColumns.Items.Count > 0 Then
            For Each sColumn In lstUnusedColumns.Items
                My.Settings.UnusedColumns.Add(sColumn)
            Next
        Else
            ' The saved unused list is never left empty; Columns_Load stops at this marker, so the
            ' dialog reopens with an empty unused list.
            My.Settings.UnusedColumns.Add("Placeholder")
        End If

        For Each sSelectedColumns In lstSelectedColumns.Items
            My.Settings.SelectedColumns.Add(sSelectedColumns)
        Next
        My.Settings.Save()
    End Sub

    Private Sub Columns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sColumn As String
        Dim sSelectedColumns As String

        lstUnusedColumns.Items.Clear()
        lstSelectedColumns.Items.Clear()

        For Each sColumn In My.Settings.UnusedColumns
            ' Reading stops at the marker written by btnOK_Click, so only entries before it are
            ' shown.
            If sColumn = "Placeholder" Then Exit For
            lstUnusedColumns.Items.Add(sColumn)
        Next

        For Each sSelectedColumns In My.Settings.SelectedColumns
            lstSelectedColumns.Items.Add(sSelectedColumns)
        Next
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If lstUnusedColumns.SelectedItems.Count = 0 Then
            MsgBox("Please select one or more columns to add.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' All highlighted items are copied first and removed afterwards, so SelectedItems does
            ' not change while it is being indexed.
            For n As Integer = 0 To lstUnusedColumns.SelectedItems.Count - 1
                lstSelectedColumns.Items.Add(lstUnusedColumns.SelectedItems(n))
            Next
            ' The moved items are removed by value: Mono's ListBox keeps the old selected indexes
            ' when an item is removed, so SelectedItem would then name another item.
            For Each moved As Object In lstUnusedColumns.SelectedItems.Cast(Of Object)().ToArray()
                lstUnusedColumns.Items.Remove(moved)
            Next
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lstSelectedColumns.SelectedItems.Count = 0 Then
            MsgBox("Please select one or more columns to remove.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf lstSelectedColumns.SelectedItems.Count = lstSelectedColumns.Items.Count Then
            MsgBox("At least one column must remain in this list.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            For n As Integer = 0 To lstSelectedColumns.SelectedItems.Count - 1
                lstUnusedColumns.Items.Add(lstSelectedColumns.SelectedItems(n))
            Next
            ' The removal loop runs over a snapshot array, so it does not walk the collection it
            ' is shrinking.
            For Each moved As Object In lstSelectedColumns.SelectedItems.Cast(Of Object)().ToArray()
                lstSelectedColumns.Items.Remove(moved)
            Next
        End If
    End Sub
End Class
