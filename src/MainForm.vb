' Runs a wallboard that shows live queue statistics from the Viewpoint API, colours the wait,
' calls and agents cells against per-queue thresholds, and plays alert sounds. The constructor
' finds the shared queue folders, subscribes filtered item collections for each queue's statistics
' and calls, and binds each collection to a DataGridView it creates; collection events then drive
' DetermineLongestWait and ColorChange. The first paint runs a fixed setup sequence, each resize
' recomputes grid sizes and fonts, and Timer2 advances the shown waits by one second per tick. The
' threshold lists in My.Settings are read by the same index as QueueNames, so a queue's position
' in QueueNames selects its thresholds. Menu handlers open option dialogs, drop TopMost while each
' one is open, and reapply layout when it returns OK.
Imports Vertical.Wave.ViewPoint.Api
Imports Vertical.Wave.ViewPoint.Api.Calls
Imports Vertical.Wave.ViewPoint.Api.QueueMonitor
Imports Vertical.Wave.ViewPoint.Api.QueueStats
Imports System.IO
Imports System.Media

''' <summary>
''' Wallboard window. It holds one stats grid per queue in LayoutPanel and, per queue, a hidden call
''' grid in the form's own Controls. Grids are paired purely by name: folder DisplayName + "_grid"
''' and folder DisplayName + "_callgrid", the names the queue settings hold.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' Session used to reach the shared folders and the current user; the Queues dialog also
    ''' receives it.
    ''' </summary>
    Private ReadOnly _session As Session

    ''' <summary>
    ''' User item taken from the session at the end of the constructor; its Changed event
    ''' re-synchronizes it through User_Changed.
    ''' </summary>
    Private ReadOnly _currentUser As Vertical.Wave.ViewPoint.Api.Users.UserItem

#Region "Declare Public Variables"

    ''' <summary>
    ''' Set True once the first-paint setup in MainForm_Paint has run, so later paints of the form
    ''' or LayoutPanel skip that setup.
    ''' </summary>
    Public TimerStopper As Boolean = False
    ''' <summary>
    ''' Number of shared folders that pass the owner-type test in the constructor; ColorChange walks
    ''' QueueNames from 0 to QueueCount - 1, and the threshold dialog receives this value.
    ''' </summary>
    Public QueueCount As Integer = 0
    Public defaultView As View
    Public QueueFolders As FolderCollection
    ''' <summary>
    ''' Count of qualifying folders, taken before any grid is built and used as the first
    ''' LayoutPanel.RowCount.
    ''' </summary>
    Public rowcount As Integer = 0
    ''' <summary>
    ''' Divisors for cell font sizes in FormatGridFonts: a larger divisor gives smaller text. These
    ''' defaults hold until a returning user's saved values replace them in the constructor.
    ''' </summary>
    Public QueueColumnFontSizeDivider As Integer = 8
    Public OtherColumnsFontSizeDivider As Integer = 3
    ''' <summary>
    ''' Holds the call collection of the last queue handled in the constructor; the call event
    ''' handlers work from their sender, not from this field.
    ''' </summary>
    Public CallMonitorCollection As IItemViewCollection
    ''' <summary>
    ''' Record whether the calls or wait column was already red before the current ColorChange pass.
    ''' In Once mode a sound plays only while the flag is False, so a column that stays red does not
    ''' replay it. Each is one flag shared by all grids.
    ''' </summary>
    Public CallsWasRed As Boolean = False
    Public WaitWasRed As Boolean = False
    ''' <summary>
    ''' Set when a sound file cannot be found. While True, that alert is not played, until the Audio
    ''' Alerts dialog is accepted.
    ''' </summary>
    Public CallSoundFileMissing = False
    Public WaitSoundFileMissing = False
    ''' <summary>
    ''' True when the saved last user name matches the logon user; it decides whether saved size,
    ''' fonts and queue settings are kept or reset to defaults.
    ''' </summary>
    Private SameUser As Boolean = True
    ''' <summary>
    ''' Path of log.txt in the startup folder, filled in as the first step of the constructor.
    ''' </summary>
    Public LogPath As String = ""
#End Region

#Region "Main Procedures"

    ''' <summary>
    ''' MainForm constructor - builds the queue grids and subscribes to the Viewpoint API.
    ''' </summary>
    ''' <param name="session">Vertical.Wave.Viewpoint.Api.Session</param>
    ''' <param name="logonInfo">LogonInformation Object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal session As Session, ByVal logonInfo As LogonInformation)

        ' Set before any other step, so Log has a target for any error raised later.
        LogPath = Application.StartupPath + "\log.txt"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _session = session

        ' A user different from the saved LastUserName triggers the reset of saved layout, column
        ' and queue settings further down.
        If My.Settings.LastUserName <> logonInfo.UserName Then
            SameUser = False
        Else
            SameUser = True
        End If

        logonInfo.Save()
        My.Settings.Save()

        ' QueueNames is rebuilt from the server on each start, in folder order. ColorChange uses
        ' its index to pick thresholds, so its order has to match the threshold lists.
        My.Settings.QueueNames.Clear()
        ' A saved location of (-32000, -32000), which the code treats as the minimized position,
        ' is never restored. A new user also gets the 700 by 450 window, centred on the primary
        ' working area: for a 1920 by 1040 area, Left = (1920 - 700) / 2 = 610 and Top = (1040 -
        ' 450) / 2 = 295.
        Dim MinimizedLocation As New Point(-32000, -32000)
        If (My.Settings.LastMainFormLocation <> MinimizedLocation) And (SameUser = True) Then
            Location = My.Settings.LastMainFormLocation
        Else
            Me.Height = 450
            Me.Width = 700
            Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        End If

        ' Each child of the session's shared folder is a candidate queue; only those passing the
        ' owner-type test below get grids.
        QueueFolders = _session.Folders("shared").Folders()

        ' First pass only counts the qualifying folders, so LayoutPanel has its row count before
        ' any grid is added.
        For i As Integer = 0 To QueueFolders.Count - 1
            If QueueFolders(i).OwnedByUserId.Type = 901 Then
                rowcount = rowcount + 1
            End If
        Next

        ' Designer row styles are cleared. One AutoSize style is added per grid as it is created,
        ' and AddRow/RemoveRow later keep the style count in step with RowCount.
        LayoutPanel.RowStyles.Clear()
        LayoutPanel.RowCount = rowcount


        ' String flag holding Yes or No: whether this start must select every queue.
        Dim SelectEveryQueue As String = "No"


        ' A first entry of Placeholder marks settings that hold no real selection yet. The list is
        ' emptied so the loop below can fill it with every queue. The list must hold at least one
        ' entry here, because Item(0) is read unconditionally.
        If My.Settings.SelectedQueues.Item(0) = "Placeholder" Then
            My.Settings.SelectedQueues.Clear()
            SelectEveryQueue = "Yes"
        End If

        If SameUser = True Then
            ' Restores the returning user's window size and font divisors; the location was
            ' already restored above.
            Me.Height = CInt(My.Settings.LastFormHeight)
            Me.Width = My.Settings.LastFormWidth
            QueueColumnFontSizeDivider = CInt(My.Settings.QueueColumnsFont)
            OtherColumnsFontSizeDivider = CInt(My.Settings.OtherColumnsFont)
        Else
            ' A different user starts from defaults. All per-queue lists are cleared so the loop
            ' below refills them in folder order, and the column set is reset to the eight default
            ' columns.
            My.Settings.UnusedQueues.Clear()
            My.Settings.SelectedQueues.Clear()
            My.Settings.LastCallsWarningThresholds.Clear()
            My.Settings.LastCallsAlertThresholds.Clear()
            My.Settings.LastAgentsWarningThresholds.Clear()
            My.Settings.LastAgentsAlertThresholds.Clear()
            My.Settings.LastWaitWarningThresholds.Clear()
            My.Settings.LastWaitAlertThresholds.Clear()
            My.Settings.SelectedColumns.Clear()
            My.Settings.SelectedColumns.Add("Queue Name")
            My.Settings.SelectedColumns.Add("Calls Waiting")
            My.Settings.SelectedColumns.Add("Agents Available")
            My.Settings.SelectedColumns.Add("Agents Logged In")
            My.Settings.SelectedColumns.Add("Calls Abandoned")
            My.Settings.SelectedColumns.Add("Calls Answered")
            My.Settings.SelectedColumns.Add("Total Calls")
            My.Settings.SelectedColumns.Add("Longest Wait Duration")
            My.Settings.UnusedColumns.Clear()

        End If


        ' Second pass builds settings and grids for each qualifying folder. i is the folder index,
        ' not the number of grids built so far, and it is also the LayoutPanel row each grid is
        ' first placed in.
        For i As Integer = 0 To QueueFolders.Count - 1
            If QueueFolders.Item(i).OwnedByUserId.Type = 901 Then

                ' Stored with the _grid suffix so entries compare directly with stats grid names
                ' in ColorChange.
                My.Settings.QueueNames.Add(QueueFolders.Item(i).DisplayName + "_grid")
                QueueCount = QueueCount + 1
                ' Defaults set warning and alert both to 1 for calls and agents and both to 60
                ' seconds for wait, so the yellow band is empty until a user widens it: 0 calls is
                ' green and 1 or more is red.
                If SelectEveryQueue = "Yes" Or SameUser = False Then
                    My.Settings.SelectedQueues.Add(QueueFolders.Item(i).DisplayName)
                    My.Settings.LastCallsWarningThresholds.Add("1")
                    My.Settings.LastCallsAlertThresholds.Add("1")
                    My.Settings.LastAgentsWarningThresholds.Add("1")
                    My.Settings.LastAgentsAlertThresholds.Add("1")
                    My.Settings.LastWaitWarningThresholds.Add("60")
                    My.Settings.LastWaitAlertThresholds.Add("60")
                End If
                ' Saved after each queue, so the lists written so far persist even if a later
                ' folder throws.
                My.Settings.Save()


                ' A lookup by name returns Nothing when the queue has no such subfolder; that
                ' queue then gets no call grid and no longest-wait updates.
                If Not QueueFolders.Item(i).Folders("Calls") Is Nothing Then

                    CallMonitorCollection = QueueFolders.Item(i).Folders("Calls").ItemViews()

                    ' The doubled braces leave a literal {0} in the text, so a DbId of 42 gives
                    ' {0}=42. FilterStringBuilder receives ParentDbId as the field list for that
                    ' slot, so the view is limited to items whose parent is this folder.
                    Dim _filterString As String = String.Format("{{0}}={0}", QueueFolders.Item(i).Folders("Calls").Id.DbId)

                    Dim callfilter = New FilterStringBuilder(_filterString, New String() {"ParentDbId"})

                    ' Apply the filter to the collection before subscribing to specify which objects you want to monitor as activity occurs 
                    CallMonitorCollection.ApplyFilter(callfilter)

                    ' Explicitly subscribe to be notified of activity in the collection 
                    CallMonitorCollection.Subscribe()

                    ' Add an ItemChanged event handler to be notified when changes occur in the collection 
                    AddHandler CallMonitorCollection.ItemChanged, AddressOf CallMonitorFolderViewCollections_ItemChanged
                    ' Every kind of change to the call list, including adds, moves and removals,
                    ' starts a fresh longest-wait scan, so the shown value drops back when the
                    ' longest-waiting call leaves.
                    AddHandler CallMonitorCollection.ItemAdded, AddressOf CallMonitorFolderViewCollections_ItemAdded
                    AddHandler CallMonitorCollection.ItemMoved, AddressOf CallMonitorFolderViewCollections_ItemMoved
                    AddHandler CallMonitorCollection.ItemRemoved, AddressOf CallMonitorFolderViewCollections_ItemRemoved

                    ' This grid is never shown. It exists so DetermineLongestWait can read call
                    ' fields by column index. It goes into the form's Controls, not LayoutPanel,
                    ' which keeps it out of the layout and out of the stats-grid loops.
                    Dim CallMonitorGrid As New DataGridView()

                    With CallMonitorGrid
                        .Visible = False
                        .Name = QueueFolders.Item(i).DisplayName + "_callgrid"
                        .DataSource = CallMonitorCollection
                        Controls.Add(CallMonitorGrid)
                    End With
                    ' Binding errors in call rows are logged, and because the event is handled,
                    ' the grid shows no error dialog.
                    AddHandler CallMonitorGrid.DataError, AddressOf CallMonitorGrid_DataError

                End If

                ' A QueueStats folder is preferred. Queue Monitor is used only when QueueStats is
                ' missing, and both branches build the same kind of grid with the same handlers.
                If Not QueueFolders.Item(i).Folders("QueueStats") Is Nothing Then

                    Dim folderViewCollection As IItemViewCollection = QueueFolders.Item(i).Folders("QueueStats").ItemViews()

                    Dim _filterString As String = String.Format("{{0}}={0}", QueueFolders.Item(i).Folders("QueueStats").Id.DbId)

                    Dim queueFilter = New FilterStringBuilder(_filterString, New String() {"ParentDbId"})

                    ' Apply the filter to the collection before subscribing to specify which objects you want to monitor as activity occurs 
                    folderViewCollection.ApplyFilter(queueFilter)

                    ' Explicitly subscribe to be notified of activity in the collection 
                    folderViewCollection.Subscribe()

                    ' Add an ItemChanged event handler to be notified when changes occur in the collection 
                    AddHandler folderViewCollection.ItemChanged, AddressOf QueueStatsFolderViewCollections_ItemChanged

                    ' One AutoSize row style per stats grid, matching the row that grid takes.
                    LayoutPanel.RowStyles.Add(New RowStyle(SizeType.AutoSize))
                    Dim QueueStatsMonitorGrid As New DataGridView

                    ' CellStateChanged clears any selection at once. Together with selection
                    ' colours set equal to the normal colours below, this keeps the wallboard free
                    ' of highlight.
                    AddHandler QueueStatsMonitorGrid.CellStateChanged, AddressOf GridCellClick
                    ' A right-click on a coloured cell opens the threshold menu through
                    ' GridMouseUp.
                    AddHandler QueueStatsMonitorGrid.MouseUp, AddressOf GridMouseUp
                    AddHandler QueueStatsMonitorGrid.DataError, AddressOf QueueStatsMonitorGrid_DataError
                    ' Extra unbound column for the wait text. FormatGridsOnLoad and ColumnPicker
                    ' use its header text as the key to show or hide it.
                    Dim LongestWaitColumn As New DataGridViewTextBoxColumn
                    With LongestWaitColumn
                        .HeaderText = "Longest Wait Duration:"
                        .Name = "LWD"
                        .ValueType = GetType(String)
                        .ReadOnly = True
                    End With
                    With QueueStatsMonitorGrid
                        .ScrollBars = ScrollBars.None
                        .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
                        .DefaultCellStyle.SelectionForeColor = .DefaultCellStyle.ForeColor
                        .Name = QueueFolders.Item(i).DisplayName + "_grid"
                        ' Placed at row i, the folder index; Rowenator later moves each grid to
                        ' the row given by SelectedQueues.
                        LayoutPanel.Controls.Add(QueueStatsMonitorGrid, 0, i)
                        .Dock = DockStyle.Fill
                        ' Binding generates one column per item property. The loop below gives
                        ' each one a starting width of 120 until ResizeGrids spreads the grid's
                        ' width across the visible columns.
                        .DataSource = folderViewCollection
                        .RowTemplate.Resizable = DataGridViewTriState.False

                        For z As Integer = 0 To .Columns.Count - 1
                            Dim columnpointer As DataGridViewColumn = .Columns(z)
                            columnpointer.Width = 120
                        Next

                        ' Inserted after the bound columns exist, so it becomes the last column.
                        .Columns.Insert(.Columns.Count, LongestWaitColumn)
                    End With
                Else
                    ' Fallback for queues without QueueStats: the same filter, subscription,
                    ' handlers and grid layout, built on the Queue Monitor folder.
                    If Not QueueFolders.Item(i).Folders("Queue Monitor") Is Nothing Then
                        Dim folderViewCollection As IItemViewCollection = QueueFolders.Item(i).Folders("Queue Monitor").ItemViews()

                        Dim _filterString As String = String.Format("{{0}}={0}", QueueFolders.Item(i).Folders("Queue Monitor").Id.DbId)

                        Dim queueFilter = New FilterStringBuilder(_filterString, New String() {"ParentDbId"})

                        ' Apply the filter to the collection before subscribing to specify which objects you want to monitor as activity occurs 
                        folderViewCollection.ApplyFilter(queueFilter)

                        ' Explicitly subscribe to be notified of activity in the collection 
                        folderViewCollection.Subscribe()

                        ' Add an ItemChanged event handler to be notified when changes occur in the collection 
                        AddHandler folderViewCollection.ItemChanged, AddressOf QueueStatsFolderViewCollections_ItemChanged

                        LayoutPanel.RowStyles.Add(New RowStyle(SizeType.AutoSize))
                        Dim QueueStatsMonitorGrid As New DataGridView

                        AddHandler QueueStatsMonitorGrid.CellStateChanged, AddressOf GridCellClick
                        AddHandler QueueStatsMonitorGrid.MouseUp, AddressOf GridMouseUp
                        AddHandler QueueStatsMonitorGrid.DataError, AddressOf QueueStatsMonitorGrid_DataError
                        Dim LongestWaitColumn As New DataGridViewTextBoxColumn
                        With LongestWaitColumn
                            .HeaderText = "Longest Wait Duration:"
                            .Name = "LWD"
                            .ValueType = GetType(String)
                            .ReadOnly = True
                        End With
                        With QueueStatsMonitorGrid
                            .ScrollBars = ScrollBars.None
                            .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
                            .DefaultCellStyle.SelectionForeColor = .DefaultCellStyle.ForeColor
                            .Name = QueueFolders.Item(i).DisplayName + "_grid"
                            LayoutPanel.Controls.Add(QueueStatsMonitorGrid, 0, i)
                            .Dock = DockStyle.Fill
                            .DataSource = folderViewCollection
                            .RowTemplate.Resizable = DataGridViewTriState.False

                            For z As Integer = 0 To .Columns.Count - 1
                                Dim columnpointer As DataGridViewColumn = .Columns(z)
                                columnpointer.Width = 120
                            Next

                            .Columns.Insert(.Columns.Count, LongestWaitColumn)
                        End With
                    End If
                End If
            End If
        Next

        _currentUser = _session.User
        AddHandler _currentUser.Changed, AddressOf User_Changed

        ' Subscribe runs after the Changed handler is attached, so notifications that follow
        ' subscribing reach User_Changed.
        _currentUser.Subscribe()


    End Sub

    ''' <summary>
    ''' A statistics change recolours all grids. ColorChange reads the updated values from the bound
    ''' grids, not from the event arguments.
    ''' </summary>
    Private Sub QueueStatsFolderViewCollections_ItemChanged(sender As Object, e As ItemCollectionNotifyEventArgs)
        ColorChange()

    End Sub

    Private Sub QueueMonitorFolderViewCollections_ItemChanged(sender As Object, e As ItemCollectionNotifyEventArgs)

        ColorChange()
    End Sub

    ''' <summary>
    ''' The four call handlers share one path: the sender tells DetermineLongestWait which queue's
    ''' call list changed.
    ''' </summary>
    Private Sub CallMonitorFolderViewCollections_ItemChanged(sender As Object, e As ItemCollectionNotifyEventArgs)

        DetermineLongestWait(sender, e)
    End Sub

    Private Sub CallMonitorFolderViewCollections_ItemAdded(sender As Object, e As ItemCollectionNotifyEventArgs)

        DetermineLongestWait(sender, e)
    End Sub

    Private Sub CallMonitorFolderViewCollections_ItemMoved(sender As Object, e As ItemCollectionNotifyEventArgs)

        DetermineLongestWait(sender, e)
    End Sub

    Private Sub CallMonitorFolderViewCollections_ItemRemoved(sender As Object, e As ItemCollectionNotifyEventArgs)

        DetermineLongestWait(sender, e)
    End Sub

    ''' <summary>
    ''' Logs the error with its cell position; handling the event means the grid shows no default
    ''' error dialog.
    ''' </summary>
    Private Sub CallMonitorGrid_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        Trace.WriteLine("Exception: " + e.Exception.ToString())
        Log("The CallMonitorGrid DataError error occurred." & vbCrLf & "Column: " & e.ColumnIndex & " - Row: " & e.RowIndex & vbCrLf & e.Exception.ToString())
    End Sub

    ''' <summary>
    ''' Same logging for stats grids, with its own label so the log shows which kind of grid failed.
    ''' </summary>
    Private Sub QueueStatsMonitorGrid_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        Trace.WriteLine("Exception: " + e.Exception.ToString())
        Log("The QueueStatsMonitorGrid DataError error occurred." & vbCrLf & "Column: " & e.ColumnIndex & " - Row: " & e.RowIndex & vbCrLf & e.Exception.ToString())
    End Sub

    ''' <summary>
    ''' Appends one entry per call: a 12-hour timestamp with milliseconds, the message, and a dashed
    ''' separator. The file is opened and closed for each entry, and any exception is swallowed, so
    ''' logging cannot raise into the handler that called it.
    ''' </summary>
    Private Sub Log(logMessage As String)

        Try

            Dim wFile As StreamWriter

            ' Create or open a file for writing 
            wFile = New StreamWriter(LogPath, True)

            ' Write to the file:
            wFile.WriteLine("{0}", DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.fff tt"))
            wFile.Write(ControlChars.Cr)
            wFile.WriteLine(logMessage)
            wFile.Write(ControlChars.CrLf)


            wFile.WriteLine("-------------------------------")
            wFile.Write(ControlChars.CrLf)
            ' Close the file:
            wFile.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Wired to CellStateChanged. Deselecting each selected cell after any state change means a
    ''' selection never stays visible.
    ''' </summary>
    Private Sub GridCellClick(ByVal sender As DataGridView, ByVal e As EventArgs)

        If sender.SelectedCells.Count > 0 Then
            For Each cell As DataGridViewCell In sender.SelectedCells
                cell.Selected = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' Sets header visibility and font sizes for each stats grid. The font size is the smaller of
    ''' the first row's height and the column's width, divided by the divisor. For a 60-pixel row in
    ''' a 120-pixel column with the Queue divisor 8, 60 / 8 = 7.5, which the Integer assignment
    ''' rounds to 8 points.
    ''' </summary>
    Friend Sub FormatGridFonts()
        Dim i As Integer
        Dim queueFontSize As Integer = 1
        Dim otherFontSize As Integer = 1

        Try
            For Each grid In LayoutPanel.Controls

                If TypeOf grid Is DataGridView Then

                    Dim gridField = CType(grid, DataGridView)

                    With gridField
                        ' Only the grid in row 0 shows column headers, so the stacked grids read
                        ' as one table with a single header.
                        If LayoutPanel.GetRow(grid) <> 0 Then
                            .ColumnHeadersVisible = False
                        Else
                            .ColumnHeadersVisible = True
                        End If
                        ' Each grid is expected to hold its single statistics row. An exception in
                        ' any grid ends the loop for all the remaining grids and is logged once.
                        .Rows.Item(0).Selected = False
                        .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

                        For i = 0 To .Columns.Count - 1
                            .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                            .Columns(i).Resizable = DataGridViewTriState.False
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                            ' The Queue: caption is set by FormatGridsOnLoad, so this test finds
                            ' the queue column only after that rename has run.
                            If .Columns(i).HeaderText = "Queue:" Then
                                If (.Rows.Item(0).Height > .Columns(i).Width) Then
                                    queueFontSize = .Columns(i).Width / QueueColumnFontSizeDivider
                                Else
                                    queueFontSize = .Rows.Item(0).Height / QueueColumnFontSizeDivider
                                End If

                                ' Font sizes must be positive, so a result that rounds to 0 is
                                ' raised to 1. For example, a width of 3 with divisor 10 gives
                                ' 0.3, which rounds to 0 and becomes 1.
                                If queueFontSize = 0 Then queueFontSize = 1

                                .Rows.Item(0).Cells(i).Style.Font = New Font("arial", queueFontSize, FontStyle.Underline)
                                .Columns(i).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            Else
                                If (.Rows.Item(0).Height > .Columns(i).Width) Then
                                    otherFontSize = .Columns(i).Width / OtherColumnsFontSizeDivider
                                Else
                                    otherFontSize = .Rows.Item(0).Height / OtherColumnsFontSizeDivider
                                End If

                                If otherFontSize = 0 Then otherFontSize = 1
                                .Rows.Item(0).Cells(i).Style.Font = New Font("arial", otherFontSize, FontStyle.Regular)
                            End If
                        Next

                    End With
                End If
            Next
        Catch ex As Exception
            Log("An error occurred in FormatGridFonts" & vbCrLf & vbCrLf & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Pulls the user's latest state after the server reports a change.
    ''' </summary>
    Private Sub User_Changed(ByVal sender As Object, ByVal e As EventArgs)

        _currentUser.Synchronize()
    End Sub

    ''' <summary>
    ''' Drops TopMost while the modal dialog is open so the dialog is not hidden behind the
    ''' wallboard, then restores it afterwards.
    ''' </summary>
    Private Sub SetThresholdToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetThresholdToolStripMenuItem.Click
        Dim aot As Boolean

        If AlwaysOnTopToolStripMenuItem.Checked = True Then
            aot = True
            Me.TopMost = False
        End If

        Dim ST = New SetThreshold
        ' The dialog receives the number of queue grids before it is shown.
        ST.QueueCountValue = QueueCount
        If ST.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.Save()
            ' Two passes: the second sees the colours the first just set, so its CallsWasRed and
            ' WaitWasRed read True for a red column and a Once sound is not started a second time.
            ColorChange()
            ColorChange()
        End If

        If aot = True Then Me.TopMost = True

    End Sub

    Private Sub ThresholdsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ThresholdsToolStripMenuItem.Click
        ' The context-menu item reuses the main menu handler.
        Call SetThresholdToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Finds the longest wait among the queued or ringing calls of one queue, writes its m:ss text
    ''' into cell (0, 0) of that queue's stats grid, then recolours.
    ''' </summary>
    Private Sub DetermineLongestWait(sender As Object, e As ItemCollectionNotifyEventArgs)
        Dim longestQueuedAt As String = ""
        Dim longestWait As Integer = 0
        Dim longestWaitMMSS As String = "0:00"
        Dim CurrentQueueTime As Integer = 0
        Dim StatsGridQueueName As String = ""
        Dim CurrentGrid As DataGridView = Nothing
        Dim calls As CallItemViewCollection = CType(sender, CallItemViewCollection)

        ' Searches the form's own Controls, which hold the hidden call grids; the stats grids live
        ' in LayoutPanel and are searched separately below.
        For Each [item] In Me.Controls
            If TypeOf [item] Is DataGridView Then
                Dim CallGrid As DataGridView = CType([item], DataGridView)
                With CallGrid
                    ' This matches only when calls.Parent.Parent.DisplayName equals the queue
                    ' folder DisplayName the constructor used for "_callgrid".
                    If .Name = calls.Parent.Parent.DisplayName & "_callgrid" Then

                        For Each statsItem In LayoutPanel.Controls
                            If TypeOf statsItem Is DataGridView Then
                                Dim StatsGrid As DataGridView = CType(statsItem, DataGridView)
                                ' Stats grids are named folder DisplayName + "_grid", so stripping the
                                ' suffix gives the same key as the call grid. If no grid matches,
                                ' CurrentGrid stays Nothing and the Try below logs the failure.
                                StatsGridQueueName = Remove(StatsGrid.Name, "_grid")
                                If StatsGridQueueName = calls.Parent.Parent.DisplayName Then
                                    CurrentGrid = StatsGrid
                                    Exit For
                                End If
                            End If
                        Next

                        Try

                            ' calls.Count is the collection's own count, while the scan below
                            ' walks the rows of the bound grid.
                            Dim CallCount As Integer = calls.Count
                            ' With no calls the wait cell is reset to 0:00, which Timer2 does not
                            ' advance.
                            If CallCount = 0 Then
                                CurrentGrid.Rows(0).Cells(0).Value = "0:00"
                            ElseIf CallCount >= 1 Then
                                For row As Integer = 0 To CallGrid.Rows.Count - 1
                                    ' Only rows whose column 18 reads Queued or Ringing count;
                                    ' calls in other states are ignored.
                                    If (CallGrid.Item(18, row).Value = "Queued" Or CallGrid.Item(18, row).Value = "Ringing") Then
                                        ' A Nothing value becomes a Nothing String, which VB
                                        ' compares equal to an empty string, so it is skipped like
                                        ' empty text.
                                        longestQueuedAt = CallGrid.Item(37, row).Value
                                        If longestQueuedAt <> "" Then
                                            ' Removing the colon turns m:ss into a number that
                                            ' orders the same way as the duration when seconds
                                            ' have two digits: 1:30 becomes 130 and 0:45 becomes
                                            ' 45, so 1:30 wins. With >=, a later row with an equal
                                            ' wait replaces an earlier one.
                                            CurrentQueueTime = longestQueuedAt.Replace(":", "")
                                            If (CurrentQueueTime >= longestWait) Then
                                                longestWait = CurrentQueueTime
                                                longestWaitMMSS = longestQueuedAt
                                            End If
                                        End If
                                    End If
                                Next
                                ' If no row was queued or ringing, the starting value 0:00 is
                                ' written.
                                CurrentGrid.Rows(0).Cells(0).Value = longestWaitMMSS
                            End If
                        Catch ex As Exception
                            ' A time text that is not numeric once its colon is removed fails the
                            ' Integer conversion and ends up here too.
                            Log("An error occurred in DetermineLongestWait" & vbCrLf & vbCrLf & ex.ToString)
                        End Try
                        ' The search stops at the first call grid with the matching name.
                        Exit For
                    End If
                End With
            End If

        Next

        ' Recolours all grids even when no call grid matched.
        ColorChange()

    End Sub


    ''' <summary>
    ''' Recolours the stats grids against their thresholds and decides the alert sounds. For each
    ''' grid, X is the QueueNames index whose entry equals the grid's name, and X also indexes the
    ''' six threshold lists, so those lists must line up with QueueNames. Colours are set on each
    ''' column's DefaultCellStyle, so a column keeps its colour until a later pass changes it.
    ''' </summary>
    Private Sub ColorChange(Optional LongestWaitDuration As Integer = 0)

        Dim PlayWaitSound As Boolean = False
        Dim CallGridQueueName As String = ""
        Dim StatsGridQueueName As String = ""
        Dim ColonIndex As Integer = 0
        Dim PlayCallsSound As Boolean = False
        Dim WaitMinutes As Integer = 0
        Dim WaitSeconds As Integer = 0

        Dim WaitDuration As Integer = 0

        Try


            For Each [item] In LayoutPanel.Controls
                If TypeOf [item] Is DataGridView Then
                    Dim GridControl As DataGridView = CType([item], DataGridView)

                    For X = 0 To QueueCount - 1


                        ' QueueNames entries carry the _grid suffix, so they compare directly with
                        ' grid names.
                        If My.Settings.QueueNames.Item(X) = GridControl.Name Then

                            With GridControl
                                ' Calls in column 9 are compared with the saved string thresholds
                                ' through late binding. Yellow needs warning <= value < alert.
                                ' With warning 2 and alert 4: 1 call is green, 2 or 3 is yellow, 4
                                ' or more is red.
                                If .Item(9, 0).Value >= My.Settings.LastCallsAlertThresholds(X) Then
                                    ' The colour before this pass is read first, so a column that
                                    ' was already red sets CallsWasRed and does not restart a Once
                                    ' sound.
                                    If GridControl.Columns(9).DefaultCellStyle.BackColor = Color.Red Then
                                        CallsWasRed = True
                                    Else
                                        CallsWasRed = False
                                    End If

                                    .Columns(9).DefaultCellStyle.BackColor = Color.Red
                                    If My.Settings.AudioEnable = "Checked" Then
                                        ' A sound is requested only for a visible column in a
                                        ' visible grid, so hidden queues or columns turn red
                                        ' without sound.
                                        If GridControl.Columns(9).Visible = True AndAlso GridControl.Visible = True Then
                                            PlayCallsSound = True
                                        End If
                                    End If
                                ElseIf .Item(9, 0).Value >= My.Settings.LastCallsWarningThresholds(X) And .Item(9, 0).Value < My.Settings.LastCallsAlertThresholds(X) Then
                                    .Columns(9).DefaultCellStyle.BackColor = Color.Yellow
                                Else
                                    .Columns(9).DefaultCellStyle.BackColor = Color.ForestGreen
                                End If

                                ' Agents in column 1 run the other way round, because fewer agents
                                ' is worse. With the defaults 1 and 1, 0 or 1 agents is red and 2
                                ' or more is green. With warning 3 and alert 1, 2 or 3 agents is
                                ' yellow.
                                If .Item(1, 0).Value <= My.Settings.LastAgentsAlertThresholds(X) Then
                                    .Columns(1).DefaultCellStyle.BackColor = Color.Red
                                ElseIf .Item(1, 0).Value <= My.Settings.LastAgentsWarningThresholds(X) And .Item(1, 0).Value > My.Settings.LastAgentsAlertThresholds(X) Then
                                    .Columns(1).DefaultCellStyle.BackColor = Color.Yellow
                                Else
                                    .Columns(1).DefaultCellStyle.BackColor = Color.ForestGreen
                                End If
                            End With

                            For Each callItem In Me.Controls
                                If TypeOf callItem Is DataGridView Then
                                    Dim CallGrid As DataGridView = CType(callItem, DataGridView)
                                    ' Both names are reduced to the folder DisplayName, so the
                                    ' wait column is coloured only for a queue that has a call
                                    ' grid.
                                    StatsGridQueueName = Remove(GridControl.Name, "_grid")
                                    CallGridQueueName = Remove(CallGrid.Name, "_callgrid")

                                    If StatsGridQueueName = CallGridQueueName Then

                                        ' Cell (0, 0) holds the wait text written by
                                        ' DetermineLongestWait, Timer2 and DefaultDurationSetter.
                                        ' A leading colon means zero minutes: :07 gives 0 minutes
                                        ' and 7 seconds, and 2:15 gives 2 minutes and 15 seconds.
                                        ' The two characters after the colon are read as seconds.
                                        If GridControl(0, 0).Value IsNot Nothing Then
                                            ColonIndex = GridControl(0, 0).Value.IndexOf(":")
                                            If ColonIndex = 0 Then
                                                WaitMinutes = 0
                                            Else
                                                WaitMinutes = GridControl(0, 0).Value.Substring(0, ColonIndex)
                                            End If
                                            WaitSeconds = GridControl(0, 0).Value.Substring((ColonIndex + 1), 2)
                                        Else
                                            WaitMinutes = 0
                                            WaitSeconds = 0
                                        End If


                                        ' 2:15 gives 135 seconds, which is red under the default
                                        ' wait alert of 60.
                                        WaitDuration = (WaitMinutes * 60) + WaitSeconds

                                        If WaitDuration >= My.Settings.LastWaitAlertThresholds(X) Then
                                            If GridControl.Columns(0).DefaultCellStyle.BackColor = Color.Red Then
                                                WaitWasRed = True
                                            Else
                                                WaitWasRed = False
                                            End If

                                            GridControl.Columns(0).DefaultCellStyle.BackColor = Color.Red

                                            If My.Settings.WaitAudioEnable = "Checked" Then
                                                If GridControl.Columns(0).Visible = True AndAlso GridControl.Visible = True Then
                                                    PlayWaitSound = True
                                                End If
                                            End If
                                        ElseIf WaitDuration >= My.Settings.LastWaitWarningThresholds(X) And WaitDuration < My.Settings.LastWaitAlertThresholds(X) Then
                                            GridControl.Columns(0).DefaultCellStyle.BackColor = Color.Yellow
                                        Else
                                            GridControl.Columns(0).DefaultCellStyle.BackColor = Color.ForestGreen
                                        End If

                                        ' Stops at the first call grid of this queue.
                                        Exit For
                                    End If
                                End If
                            Next

                        End If

                    Next

                End If

            Next
        Catch ex As Exception
            ' An exception stops colouring of the remaining grids, but the sound decisions below
            ' still run with the flags gathered so far.
            Log("An error occurred in ColorChange" & vbCrLf & vbCrLf & ex.ToString)
        End Try

        ' In Once mode the sound plays only on the pass where the column turns red, and Timer1 is
        ' stopped. Any other mode keeps Timer1 running to repeat the sound every AudioInterval
        ' seconds, so 5 gives 5000 ms. When no grid asks for the sound, Timer1 stops.
        If PlayCallsSound = True Then
            If My.Settings.AudioMode = "Once" Then
                If CallsWasRed = False AndAlso CallSoundFileMissing = False Then

                    Try
                        My.Computer.Audio.Play(My.Settings.AudioFile, AudioPlayMode.Background)

                    Catch ex As FileNotFoundException
                        CallSoundFileMissing = True
                        MsgBox("The sound file you specified for the Call Waiting audio alert" + vbCrLf + "appears to be missing.  This alert will be disabled until you" + vbCrLf + "specify a valid sound file under Options | Audio Alerts.", MsgBoxStyle.Exclamation, "File Not Found")
                    End Try
                End If

                Timer1.Enabled = False
            Else
                Timer1.Enabled = True
                Timer1.Interval = My.Settings.AudioInterval * 1000
            End If
        Else
            Timer1.Enabled = False
        End If

        ' The wait alert follows the same rules, using Timer4, WaitAudioMode and
        ' WaitAudioInterval.
        If PlayWaitSound = True Then
            If My.Settings.WaitAudioMode = "Once" Then
                If WaitWasRed = False AndAlso WaitSoundFileMissing = False Then

                    Try
                        My.Computer.Audio.Play(My.Settings.WaitAudioFile, AudioPlayMode.Background)

                    Catch ex As FileNotFoundException
                        WaitSoundFileMissing = True
                        MsgBox("The sound file you specified for the Longest Wait Duration audio alert" + vbCrLf + "appears to be missing.  This alert will be disabled until you" + vbCrLf + "specify a valid sound file under Options | Audio Alerts.", MsgBoxStyle.Exclamation, "File Not Found")
                    End Try
                End If

                Timer4.Enabled = False
            Else
                Timer4.Enabled = True
                Timer4.Interval = My.Settings.WaitAudioInterval * 1000
            End If
        Else
            Timer4.Enabled = False
        End If


    End Sub


    ''' <summary>
    ''' Runs from Load. It renames bound columns from property names to display captions, fixes the
    ''' order of the first four, sets base colours, and shows only the columns named in
    ''' SelectedColumns; a column with an unrecognised header is hidden. ColumnPicker and
    ''' FormatGridFonts match the new captions later, so this has to run first.
    ''' </summary>
    Private Sub FormatGridsOnLoad()
        For Each [item] In LayoutPanel.Controls
            If TypeOf [item] Is DataGridView Then
                Dim gridField = CType([item], DataGridView)

                With gridField

                    .RowHeadersVisible = False
                    For i = 0 To .Columns.Count - 1

                        Select Case .Columns(i).HeaderText
                            Case "QueueName"
                                .Columns(i).DisplayIndex = 0
                                .Columns(i).HeaderText = "Queue:"
                                .Columns(i).DefaultCellStyle.BackColor = Color.Black
                                .Columns(i).DefaultCellStyle.ForeColor = Color.WhiteSmoke

                                ' Net effect of this loop: the column is visible when its name
                                ' occurs in SelectedColumns and hidden otherwise. With an empty
                                ' list the loop does not run, and the column keeps its current
                                ' visibility.
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Queue Name" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "CallsWaitingInbound"
                                .Columns(i).DisplayIndex = 1
                                .Columns(i).HeaderText = "Calls Waiting:"
                                .Columns(i).DefaultCellStyle.BackColor = Color.ForestGreen
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Calls Waiting" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "AgentsAvailable"
                                .Columns(i).DisplayIndex = 2
                                .Columns(i).HeaderText = "Agents Available:"
                                .Columns(i).DefaultCellStyle.BackColor = Color.ForestGreen
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Agents Available" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "AgentsSignedIn"
                                .Columns(i).DisplayIndex = 3
                                .Columns(i).HeaderText = "Agents Logged In:"
                                .Columns(i).DefaultCellStyle.BackColor = Color.Gainsboro
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Agents Logged In" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "CallsAbandonedTotalInbound"
                                ' Stores the column's current display index as its tooltip text.
                                .Columns(i).ToolTipText = .Columns(i).DisplayIndex
                                .Columns(i).HeaderText = "Calls Abandoned:"
                                .Columns(i).DefaultCellStyle.BackColor = Color.White
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Calls Abandoned" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "CallsAnsweredTotalInbound"
                                .Columns(i).HeaderText = "Calls Answered:"
                                .Columns(i).DefaultCellStyle.BackColor = Color.Gainsboro
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Calls Answered" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "CallsReceivedTotalInbound"
                                .Columns(i).HeaderText = "Total Calls:"
                                .Columns(i).DefaultCellStyle.BackColor = Color.White
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Total Calls" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            ' This is the LWD column's own caption, set in the constructor, so it
                            ' is matched as is.
                            Case "Longest Wait Duration:"
                                .Columns(i).DefaultCellStyle.BackColor = Color.ForestGreen
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Longest Wait Duration" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case Else
                                .Columns(i).Visible = False
                        End Select
                    Next

                End With

            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks the first-paint setup as done and stops Timer1 before ColorChange runs, so the repeat
    ''' sound starts only if that pass asks for it.
    ''' </summary>
    Private Sub FormatGridsAfterLoad()

        TimerStopper = True
        Timer1.Enabled = False

    End Sub

#End Region

#Region "Form-Level Events"

    ''' <summary>
    ''' Saves size and location for the next start. The constructor restores them only for the same
    ''' user and skips the minimized location.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.LastFormHeight = Me.Height
        My.Settings.LastFormWidth = Me.Width
        My.Settings.LastMainFormLocation = Location
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The columns already exist at Load, because the grids were bound in the constructor.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        FormatGridsOnLoad()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' One-time setup on the first paint, guarded by TimerStopper. LayoutPanel covers the client
    ''' area, and under Mono only it gets painted. The order matters: rows are
    ''' arranged before sizing, and sizing comes before fonts, because fonts derive from the sizes.
    ''' DefaultDurationSetter runs last and resets every wait cell to "0:00".
    ''' </summary>
    Private Sub MainForm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint, LayoutPanel.Paint
        If TimerStopper = False Then
            FormatGridsAfterLoad()
            ColorChange()
            Rowenator()
            ResizeGrids()
            FormatGridFonts()
            TimerStopper = True

            ' Reapplies the saved Always on Top choice, stored as Yes or No.
            If My.Settings.AlwaysOnTop = "Yes" Then
                AlwaysOnTopToolStripMenuItem.Checked = True
                Me.TopMost = True
            Else
                AlwaysOnTopToolStripMenuItem.Checked = False
                Me.TopMost = False
            End If

            ' Runs after ColorChange, so that first colouring sees whatever wait text the cells
            ' held before this reset.
            DefaultDurationSetter()
        End If
    End Sub

    ''' <summary>
    ''' Resets each stats grid's wait cell to 0:00. An error in one grid is logged, and the
    ''' remaining grids are still reset.
    ''' </summary>
    Private Sub DefaultDurationSetter()

        For Each [item] In LayoutPanel.Controls
            If TypeOf [item] Is DataGridView Then

                Dim Grid As DataGridView = CType([item], DataGridView)

                Try
                    Grid.Rows(0).Cells(0).Value = "0:00"

                Catch ex As Exception
                    Log("An error occurred in DefaultDurationSetter" & vbCrLf & vbCrLf & ex.ToString)
                End Try

            End If

        Next
    End Sub

#End Region

#Region "MenuStrip Controls"
    ''' <summary>
    ''' A right-click on a cell in column 0, 1 or 9, the three columns ColorChange colours, opens
    ''' the threshold menu at the pointer. The sender is late-bound, so HitTest runs on the grid
    ''' that raised the event.
    ''' </summary>
    Private Sub GridMouseUp(sender As Object, e As MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.ColumnIndex = 0 Then
                setThresholdCM.Show(sender, New Point(e.X, e.Y))
            End If

            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.ColumnIndex = 1 Then
                setThresholdCM.Show(sender, New Point(e.X, e.Y))
            End If

            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.ColumnIndex = 9 Then
                setThresholdCM.Show(sender, New Point(e.X, e.Y))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reads the item's checked state; the choice is saved as Yes or No and read back in
    ''' MainForm_Paint on the next start.
    ''' </summary>
    Private Sub AlwaysOnTopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlwaysOnTopToolStripMenuItem.Click
        If sender.Checked = True Then
            Me.TopMost = True
            My.Settings.AlwaysOnTop = "Yes"
        Else
            Me.TopMost = False
            My.Settings.AlwaysOnTop = "No"
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Each resize recomputes grid sizes first and fonts second, because font sizes derive from the
    ''' new row heights and column widths.
    ''' </summary>
    Private Sub MainForm_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize

        ResizeGrids()
        FormatGridFonts()
    End Sub

    ''' <summary>
    ''' Splits LayoutPanel's height among its rows and each grid's width among its visible columns.
    ''' The row-0 grid gets 20 extra pixels for its header: with a panel 420 high and 4 rows, (420 -
    ''' 20) / 4 = 100, so the top grid is 120 high, the others 100, and each data row is 100.
    ''' </summary>
    Private Sub ResizeGrids()
        For Each [item] In LayoutPanel.Controls
            If TypeOf [item] Is DataGridView Then
                Dim Grid As DataGridView = CType([item], DataGridView)

                Try

                    With Grid
                        If LayoutPanel.GetRow(item) = 0 Then
                            .Height = (((LayoutPanel.Height - 20) / LayoutPanel.RowCount) + 20)
                        Else
                            .Height = ((LayoutPanel.Height - 20) / LayoutPanel.RowCount)
                        End If

                        Dim visibleColumnCount As Integer
                        Dim remainingSpace As Integer


                        visibleColumnCount = 0

                        .Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)

                        If LayoutPanel.GetRow(item) = 0 Then
                            For row As Integer = 0 To .Rows.Count - 1
                                Dim rowpointer As DataGridViewRow = .Rows(row)
                                rowpointer.Height = .Height - 20
                            Next
                        Else

                            For row As Integer = 0 To .Rows.Count - 1
                                Dim rowpointer As DataGridViewRow = .Rows(row)
                                rowpointer.Height = .Height
                            Next

                        End If


                        ' Only visible columns are counted, so they fill the width. Hidden columns
                        ' get the same width but take no space.
                        For i As Integer = 0 To .Columns.Count - 1

                            Dim columnpointer As DataGridViewColumn = .Columns(i)
                            If columnpointer.Visible = True Then visibleColumnCount = visibleColumnCount + 1
                        Next

                        For i As Integer = 0 To .Columns.Count - 1

                            Dim gridcolumn As DataGridViewColumn = .Columns(i)
                            ' A grid 843 wide with 7 visible columns gets (843 - 3) / 7 = 120 per
                            ' column. With no visible column the division gives infinity, the
                            ' Integer conversion throws, and the error is logged for that grid.
                            gridcolumn.Width = (.Width - 3) / visibleColumnCount
                        Next

                        ' The remainder against column 0's width times the visible count gives the
                        ' pixels left over, and column 44 absorbs their difference from 3. For a
                        ' grid 845 wide, 842 / 7 rounds to 120 and 845 Mod 840 = 5, so column 44
                        ' grows by 2; at 843 the remainder is 3 and nothing changes.
                        remainingSpace = Grid.Width Mod (visibleColumnCount * Grid.Columns(0).Width)
                        If remainingSpace < 3 Then
                            Grid.Columns(44).Width = Grid.Columns(44).Width - (3 - remainingSpace)
                        ElseIf remainingSpace > 3 Then
                            Grid.Columns(44).Width = Grid.Columns(44).Width + (remainingSpace - 3)
                        End If

                    End With
                Catch ex As Exception
                    Log("An error occurred in ResizeGrids" & vbCrLf & vbCrLf & ex.ToString)
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Repeats the calls sound while Timer1 runs; a missing file stops it as Timer4 does.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If CallSoundFileMissing = False Then

            Try
                My.Computer.Audio.Play(My.Settings.AudioFile, AudioPlayMode.Background)

            Catch ex As FileNotFoundException
                ' Set before the message box, so ticks that arrive while the box is open neither
                ' play the sound nor show the box again.
                CallSoundFileMissing = True
                MsgBox("The sound file you specified for the Call Waiting audio alert" + vbCrLf + "appears to be missing.  This alert will be disabled until you" + vbCrLf + "specify a valid sound file under Options | Audio Alerts.", MsgBoxStyle.Exclamation, "File Not Found")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same TopMost handling as the other dialogs, so the About box is not hidden behind the
    ''' wallboard.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim aot As Boolean

        If AlwaysOnTopToolStripMenuItem.Checked = True Then
            aot = True
            Me.TopMost = False
        End If

        AboutBox.ShowDialog()

        If aot = True Then Me.TopMost = True

    End Sub

    Private Sub FontSizesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontSizesToolStripMenuItem.Click
        Dim aot As Boolean

        If AlwaysOnTopToolStripMenuItem.Checked = True Then
            aot = True
            Me.TopMost = False
        End If

        Dim FS = New Fonts

        If FS.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The dialog value becomes a divisor of 11 minus the value, so 10 gives divisor 1, the
            ' largest text. A value outside 1 to 10 leaves the divisor unchanged.
            Select Case FS.QueueColumnFontSizeValue
                Case 10
                    QueueColumnFontSizeDivider = 1
                Case 9
                    QueueColumnFontSizeDivider = 2
                Case 8
                    QueueColumnFontSizeDivider = 3
                Case 7
                    QueueColumnFontSizeDivider = 4
                Case 6
                    QueueColumnFontSizeDivider = 5
                Case 5
                    QueueColumnFontSizeDivider = 6
                Case 4
                    QueueColumnFontSizeDivider = 7
                Case 3
                    QueueColumnFontSizeDivider = 8
                Case 2
                    QueueColumnFontSizeDivider = 9
                Case 1
                    QueueColumnFontSizeDivider = 10
            End Select

            ' Other columns use 6 minus the value, over the range 1 to 5.
            Select Case FS.OtherColumnsFontSizeValue
                Case 5
                    OtherColumnsFontSizeDivider = 1
                Case 4
                    OtherColumnsFontSizeDivider = 2
                Case 3
                    OtherColumnsFontSizeDivider = 3
                Case 2
                    OtherColumnsFontSizeDivider = 4
                Case 1
                    OtherColumnsFontSizeDivider = 5
            End Select

            ' The divisors, not the dialog values, are saved; the constructor reads them back for
            ' a returning user.
            My.Settings.QueueColumnsFont = QueueColumnFontSizeDivider
            My.Settings.OtherColumnsFont = OtherColumnsFontSizeDivider
            My.Settings.Save()
        End If

        If aot = True Then Me.TopMost = True
        ' Fonts are reformatted whether or not the dialog was accepted.
        FormatGridFonts()
    End Sub

    Private Sub AudioAlertsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AudioAlertsToolStripMenuItem.Click

        Dim aot As Boolean

        If AlwaysOnTopToolStripMenuItem.Checked = True Then
            aot = True
            Me.TopMost = False
        End If

        Dim AA As New AudioAlerts

        If AA.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The dialog accepts only files that exist, which ends the "File Not Found" pause.
            CallSoundFileMissing = False
            WaitSoundFileMissing = False
            ' Recolouring starts or stops the alert timers under the new audio settings.
            ColorChange()
        End If

        If aot = True Then Me.TopMost = True

    End Sub

    Private Sub ColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnsToolStripMenuItem.Click
        Dim aot As Boolean

        If AlwaysOnTopToolStripMenuItem.Checked = True Then
            aot = True
            Me.TopMost = False
        End If

        Dim CL = New Columns

        If CL.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Visibility comes first, because ResizeGrids divides the width by the visible column
            ' count and FormatGridFonts then uses the new widths.
            ColumnPicker()
            ResizeGrids()
            FormatGridFonts()
        End If

        If aot = True Then Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Applies SelectedColumns after the Columns dialog. It matches the display captions that
    ''' FormatGridsOnLoad assigned, not the bound names, and leaves colours untouched. DisplayIndex
    ''' is reapplied only to the first four columns, and only when they are shown.
    ''' </summary>
    Private Sub ColumnPicker()

        For Each [item] In LayoutPanel.Controls
            If TypeOf [item] Is DataGridView Then
                Dim gridField = CType([item], DataGridView)

                With gridField
                    .RowHeadersVisible = False
                    For i = 0 To .Columns.Count - 1

                        Select Case .Columns(i).HeaderText
                            Case "Queue:"

                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Queue Name" Then
                                        .Columns(i).Visible = True
                                        .Columns(i).DisplayIndex = 0
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "Calls Waiting:"
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Calls Waiting" Then
                                        .Columns(i).Visible = True
                                        .Columns(i).DisplayIndex = 1
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "Agents Available:"
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Agents Available" Then
                                        .Columns(i).Visible = True
                                        .Columns(i).DisplayIndex = 2
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "Agents Logged In:"
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Agents Logged In" Then
                                        .Columns(i).Visible = True
                                        .Columns(i).DisplayIndex = 3
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "Calls Abandoned:"
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Calls Abandoned" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "Calls Answered:"
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Calls Answered" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "Total Calls:"
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Total Calls" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case "Longest Wait Duration:"
                                For j = 0 To My.Settings.SelectedColumns.Count - 1

                                    If My.Settings.SelectedColumns.Item(j).ToString = "Longest Wait Duration" Then
                                        .Columns(i).Visible = True
                                        Exit For
                                    Else
                                        .Columns(i).Visible = False
                                    End If
                                Next
                            Case Else
                                .Columns(i).Visible = False
                        End Select
                    Next

                End With

            End If
        Next
    End Sub

    Private Sub QueuesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QueuesToolStripMenuItem.Click
        Dim aot As Boolean

        If AlwaysOnTopToolStripMenuItem.Checked = True Then
            aot = True
            Me.TopMost = False
        End If

        Dim Queue As New Queues(_session)

        If Queue.ShowDialog() = DialogResult.OK Then
            ' Rowenator applies the new queue order before sizes and fonts are recomputed.
            Rowenator()
            ResizeGrids()
            FormatGridFonts()
        Else
            ' The dialog's Reload clears the queue settings before OK; this restores the saved ones.
            My.Settings.Reload()
        End If
        If aot = True Then Me.TopMost = True

    End Sub

#End Region

#Region "Rowenator"

    ''' <summary>
    ''' Removes the first style; every style added in this class is AutoSize, so which one goes does
    ''' not change the others.
    ''' </summary>
    Private Sub RemoveRow()
        LayoutPanel.RowStyles.RemoveAt(0)
        LayoutPanel.RowCount = LayoutPanel.RowCount - 1
    End Sub
    Private Sub AddRow()
        LayoutPanel.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        LayoutPanel.RowCount = LayoutPanel.RowCount + 1
    End Sub


    ''' <summary>
    ''' Makes LayoutPanel's row count equal to the number of selected queues, then places the
    ''' selected grids in rows 0 onward in SelectedQueues order and the unused grids after them.
    ''' With SelectedQueues B, A and UnusedQueues C, B goes to row 0, A to row 1 and C to row 2.
    ''' </summary>
    Private Sub Rowenator()
        Dim i As Integer
        Dim j As Integer

        If My.Settings.SelectedQueues.Count <> LayoutPanel.RowCount Then
            If My.Settings.SelectedQueues.Count > LayoutPanel.RowCount Then
                ' Adds or removes the difference: 5 selected queues with 3 rows adds 2 rows.
                For i = 0 To My.Settings.SelectedQueues.Count - LayoutPanel.RowCount - 1
                    AddRow()
                Next
            Else
                For j = 0 To LayoutPanel.RowCount - My.Settings.SelectedQueues.Count - 1
                    RemoveRow()
                Next
            End If
        End If

        Dim FoundKey As Boolean = False
        For k = 0 To My.Settings.SelectedQueues.Count - 1
            Dim moveable As Control = Nothing
            For Each [item] In LayoutPanel.Controls
                If TypeOf [item] Is DataGridView Then
                    Dim Grid As DataGridView = CType([item], DataGridView)
                    ' Names in SelectedQueues have no suffix, so _grid is appended to match. If
                    ' two grids match, the later one in Controls order is used.
                    If Grid.Name = (My.Settings.SelectedQueues.Item(k).ToString + "_grid") Then
                        moveable = Grid
                    End If
                End If
            Next
            LayoutPanel.SetRow(moveable, k)
        Next

        ' An empty list, or one that starts with Placeholder, ends here without moving any other
        ' grid.
        If My.Settings.UnusedQueues.Count = 0 Then Exit Sub
        If My.Settings.UnusedQueues.Item(0) = "Placeholder" Then Exit Sub

        For h = 0 To My.Settings.UnusedQueues.Count - 1
            Dim moveable As Control = Nothing
            For Each [item] In LayoutPanel.Controls
                If TypeOf [item] Is DataGridView Then
                    Dim Grid As DataGridView = CType([item], DataGridView)
                    If Grid.Name = (My.Settings.UnusedQueues.Item(h).ToString + "_grid") Then
                        moveable = Grid
                    End If
                End If
            Next
            ' Unused grids go to the rows after the last selected row.
            LayoutPanel.SetRow(moveable, My.Settings.SelectedQueues.Count + h)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' Shows or hides the menu strip.
        If MenuStrip1.Visible = True Then
            MenuStrip1.Visible = False

        Else
            MenuStrip1.Visible = True

        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Removes only the first occurrence of the text and returns value unchanged when the text is
    ''' absent. Sales_grid gives Sales, while A_gridB_grid gives AB_grid, because only the first
    ''' match is removed.
    ''' </summary>
    Public Shared Function Remove(ByVal value As String, _
          ByVal textToRemove As String) As String

        Dim index As Integer = value.IndexOf(textToRemove)

        ' -1 if not found.
        If index >= 0 Then

            ' Remove from the index onwards.
            Return value.Remove(index, textToRemove.Length)

        End If

        Return value
    End Function

#End Region

#Region "Audio Alert Events"

    ''' <summary>
    ''' Repeats the wait sound while Timer4 runs; ColorChange enables Timer4 in repeat mode and
    ''' stops it otherwise.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick

        If WaitSoundFileMissing = False Then

            Try
                My.Computer.Audio.Play(My.Settings.WaitAudioFile, AudioPlayMode.Background)

            Catch ex As FileNotFoundException
                ' Set before the message box, so ticks that arrive while the box is open neither
                ' play the sound nor show the box again.
                WaitSoundFileMissing = True
                MsgBox("The sound file you specified for the Longest Wait Duration audio alert" + vbCrLf + "appears to be missing.  This alert will be disabled until you" + vbCrLf + "specify a valid sound file under Options | Audio Alerts.", MsgBoxStyle.Exclamation, "File Not Found")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Advances each shown wait by one second per tick, so the display keeps counting between
    ''' server updates, then recolours. Cells holding 0:00 or empty text are left alone, so counting
    ''' starts only after DetermineLongestWait writes a real wait.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        Try

            For Each [item] In LayoutPanel.Controls

                If TypeOf [item] Is DataGridView Then
                    Dim GridControl As DataGridView = CType([item], DataGridView)

                    If GridControl(0, 0).Value <> "0:00" And GridControl(0, 0).Value <> "" Then

                        Dim WaitText As String = ""
                        Dim ColonIndex As Integer = 0
                        Dim WaitMinutes As Integer = 0
                        Dim WaitSeconds As Integer = 0
                        Dim SecondsText As String

                        WaitText = GridControl(0, 0).Value
                        ' Text without a colon is not advanced.
                        If WaitText.Contains(":") Then


                            ColonIndex = WaitText.IndexOf(":")
                            If ColonIndex = 0 Then
                                WaitMinutes = 0
                            Else
                                WaitMinutes = WaitText.Substring(0, ColonIndex)
                            End If
                            WaitSeconds = WaitText.Substring((ColonIndex + 1), 2)

                            ' Seconds roll over to the next minute at 59, so 1:59 becomes 2:00.
                            ' Below ten seconds a zero is padded in, so 3:08 becomes 3:09.
                            If WaitSeconds <> 59 Then
                                WaitSeconds = WaitSeconds + 1
                                If WaitSeconds < 10 Then
                                    SecondsText = "0" + WaitSeconds.ToString
                                Else
                                    SecondsText = WaitSeconds.ToString
                                End If
                                ' With zero minutes the minutes are dropped, so 0:09 becomes :10.
                                ' A leading colon is read back as zero minutes, both here and in
                                ' ColorChange.
                                If WaitMinutes <> 0 Then
                                    GridControl(0, 0).Value = WaitMinutes.ToString + ":" + SecondsText
                                Else
                                    GridControl(0, 0).Value = ":" + SecondsText
                                End If

                            Else
                                WaitMinutes = WaitMinutes + 1
                                GridControl(0, 0).Value = WaitMinutes.ToString + ":00"
                            End If

                        End If
                    End If

                End If


            Next

            ' Recolours after every tick, so a wait that crosses its threshold changes colour
            ' without a server event.
            ColorChange()
        Catch ex As Exception
            Log("An error occurred in Timer2_Tick" & vbCrLf & vbCrLf & ex.ToString)
        End Try


    End Sub

#End Region

    Private Sub Button1_Click_2(sender As Object, e As EventArgs)
        ' Recolours all grids on demand.
        ColorChange()
    End Sub

    Private Sub Button1_Click_3(sender As Object, e As EventArgs)
        ' Writes a fixed test entry to the log.
        Log("this is a test log message")
    End Sub
End Class
