Imports System.Reflection

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class MenuTests

    <SetUp>
    Sub ResetSettings()
        StartClean()
    End Sub

    ''' <summary>
    ''' Clears any earlier selection first, so each call leaves exactly the named items selected. A
    ''' name that is not in the list gives IndexOf -1, which SetSelected rejects rather than
    ''' ignores.
    ''' </summary>
    Private Shared Sub Pick(ByVal list As ListBox, ParamArray ByVal names As String())
        list.ClearSelected()
        For Each name As String In names
            list.SetSelected(list.Items.IndexOf(name), True)
        Next
    End Sub

    Private Shared Function RowNames(ByVal board As MainForm) As String()
        ' Rows orders the grids by their row in the layout panel, so the names come back top to
        ' bottom.
        Return Rows(board).Select(Function(g) g.Name).ToArray()
    End Function

    <Test>
    Sub QueuesChooseTheRowsAndTheirOrder()
        Dim board As MainForm = Open("alice")
        Dim messages As New List(Of String)
        ' The handler is registered before the menu click because the dialog is modal.
        ' PerformClick below does not return until the dialog closes, and the polling timer set up
        ' by WhenShown fires inside the dialog's own message loop to drive it.
        WhenShown(Of Queues)(Sub(f)
                                 Pick(f.lstSelectedQueues, "Support")
                                 f.btnRemove.PerformClick()
                                 Pick(f.lstSelectedQueues, "Sales", "Billing", "After Hours")
                                 ' Armed just before the click that should raise a message box.
                                 ' With all three remaining queues picked, none would stay
                                 ' selected, and the final lists show this removal was refused.
                                 WhenMessage(messages)
                                 f.btnRemove.PerformClick()
                                 ' With Sales, Billing and After Hours left, the asserted order
                                 ' After Hours, Sales, Support comes out if the two Button3
                                 ' presses lift After Hours to the top and the Button2 press puts
                                 ' Sales below Billing. Support is then added back and Billing
                                 ' removed.
                                 Pick(f.lstSelectedQueues, "After Hours")
                                 f.Button3.PerformClick()
                                 f.Button3.PerformClick()
                                 Pick(f.lstSelectedQueues, "Sales")
                                 f.Button2.PerformClick()
                                 Pick(f.lstUnusedQueues, "Support")
                                 f.Button1.PerformClick()
                                 Pick(f.lstSelectedQueues, "Billing")
                                 f.btnRemove.PerformClick()
                                 f.btnOK.PerformClick()
                             End Sub)
        board.QueuesToolStripMenuItem.PerformClick()
        ' The WhenMessage handler stops polling after its first box, so a second box would stay
        ' open and block the dialog.
        Assert.AreEqual(1, messages.Count)
        Assert.AreEqual({"After Hours", "Sales", "Support"}, Settings.SelectedQueues.Cast(Of String)().ToArray())
        Assert.AreEqual({"Billing"}, Settings.UnusedQueues.Cast(Of String)().ToArray())
        ' The grids follow the chosen order and then the unused list, so an unused queue still
        ' gets a row, placed after the selected ones.
        Assert.AreEqual({"After Hours_grid", "Sales_grid", "Support_grid", "Billing_grid"}, RowNames(board))
        board.Close()
    End Sub

    <Test>
    Sub ReloadListsEveryQueueOfTheServerAgain()
        ' Moves Billing from the selected list to the unused one before opening, so the settings
        ' differ from the server's folder list and a reload has something to change.
        Settings.SelectedQueues.Remove("Billing")
        Settings.UnusedQueues.Clear()
        Settings.UnusedQueues.Add("Billing")
        Dim board As MainForm = Open("alice")
        ' Holds every queue name from both lists, in order, to show that Cancel discards what
        ' Reload fetched.
        Dim kept As String() = Settings.SelectedQueues.Cast(Of String)().Concat(Settings.UnusedQueues.Cast(Of String)()).ToArray()
        WhenShown(Of Queues)(Sub(f)
                                 f.btnReload.PerformClick()
                                 f.btnCancel.PerformClick()
                             End Sub)
        board.QueuesToolStripMenuItem.PerformClick()
        Assert.AreEqual(kept, Settings.SelectedQueues.Cast(Of String)().Concat(Settings.UnusedQueues.Cast(Of String)()).ToArray())
        ' This time the reload is confirmed, so the settings take the server's four queues in
        ' folder order and Billing leaves the unused list.
        WhenShown(Of Queues)(Sub(f)
                                 f.btnReload.PerformClick()
                                 f.btnOK.PerformClick()
                             End Sub)
        board.QueuesToolStripMenuItem.PerformClick()
        Assert.AreEqual({"Sales", "Support", "Billing", "After Hours"}, Settings.SelectedQueues.Cast(Of String)().ToArray())
        ' After the reload the unused list holds only the single entry named here, not Billing.
        Assert.AreEqual({"Placeholder"}, Settings.UnusedQueues.Cast(Of String)().ToArray())
        Assert.AreEqual({"Sales_grid", "Support_grid", "Billing_grid", "After Hours_grid"}, RowNames(board))
        board.Close()
    End Sub

    <Test>
    Sub ColumnsShowOnlyTheChosenOnesAndAreKept()
        Dim board As MainForm = Open("alice")
        WhenShown(Of Columns)(Sub(f)
                                  ' Both columns move to the unused list and Total Calls is then
                                  ' added back through Button1, so only Agents Logged In should
                                  ' end up unused.
                                  Pick(f.lstSelectedColumns, "Agents Logged In", "Total Calls")
                                  f.btnRemove.PerformClick()
                                  Pick(f.lstUnusedColumns, "Total Calls")
                                  f.Button1.PerformClick()
                                  f.btnOK.PerformClick()
                              End Sub)
        board.ColumnsToolStripMenuItem.PerformClick()
        board.Close()
        ' Reopening as the same user checks that the choice was saved, not only applied to the
        ' open board.
        Dim again As MainForm = Open("alice")
        For Each shown As MainForm In {board, again}
            For Each g As DataGridView In shown.LayoutPanel.Controls.OfType(Of DataGridView)()
                ' Header texts carry a trailing colon that the list entries lack, which is why the
                ' checks below add one.
                Dim visible = g.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Select(Function(c) c.HeaderText)
                Assert.AreEqual(7, visible.Count())
                Assert.IsFalse(visible.Contains("Agents Logged In:"))
                Assert.IsTrue(visible.Contains("Total Calls:"))
            Next
        Next
        Assert.AreEqual({"Agents Logged In"}, Settings.UnusedColumns.Cast(Of String)().ToArray())
        again.Close()
    End Sub

    <Test>
    Sub ThresholdsFromTheMenuOrARightClickAreSavedAndColourAtOnce()
        Dim board As MainForm = Open("alice")
        Dim sales As DataGridView = Grid(board, "Sales")
        Dim rows As New List(Of Integer)
        WhenShown(Of SetThreshold)(Sub(f)
                                       ' Text boxes are found by name. The suffix _0 addresses the
                                       ' first queue row, Sales, and matches index 0 of each
                                       ' threshold setting checked below.
                                       Dim boxes = f.Controls.OfType(Of TextBox)().ToDictionary(Function(t) t.Name)
                                       ' Counts the calls-warning boxes, one per queue row. Four
                                       ' queues give the single expected entry 4, which also shows
                                       ' the handler ran only once.
                                       rows.Add(boxes.Keys.Where(Function(n) n.StartsWith("txtCW_")).Count())
                                       For Each pair In {({"txtCW_0", "1"}), ({"txtCA_0", "5"}), ({"txtAW_0", "3"}), ({"txtAA_0", "0"}), ({"txtLW_0", "20"}), ({"txtLA_0", "40"})}
                                           boxes(pair(0)).Text = pair(1)
                                       Next
                                       f.OKbtn.PerformClick()
                                   End Sub)
        board.ThresholdsToolStripMenuItem.PerformClick()
        Assert.AreEqual({4}, rows)
        ' The sample data gives Sales 1 call waiting and 2 agents available. A calls warning of 1
        ' is reached while the alert of 5 is not, and 2 agents is at or below the warning of 3 but
        ' above the alert of 0. Columns 9 (calls waiting) and 1 (agents available) are therefore
        ' yellow right after OK, with no pumping in between.
        Assert.AreEqual(Color.Yellow, sales.Columns(9).DefaultCellStyle.BackColor)
        Assert.AreEqual(Color.Yellow, sales.Columns(1).DefaultCellStyle.BackColor)
        Assert.AreEqual({"1", "5", "3", "0", "20", "40"}, {Settings.LastCallsWarningThresholds(0), Settings.LastCallsAlertThresholds(0),
                        Settings.LastAgentsWarningThresholds(0), Settings.LastAgentsAlertThresholds(0), Settings.LastWaitWarningThresholds(0), Settings.LastWaitAlertThresholds(0)})

        ' The right click lands five pixels inside the Sales calls-waiting cell.
        Dim cell As Rectangle = sales.GetCellDisplayRectangle(9, 0, False)
        ' OnMouseUp is protected, so reflection calls it directly to simulate a right-button
        ' release over that cell, which should open the setThresholdCM context menu.
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sales,
            {New MouseEventArgs(MouseButtons.Right, 1, cell.X + 5, cell.Y + 5, 0)})
        Assert.IsTrue(board.setThresholdCM.Visible)
        WhenShown(Of SetThreshold)(Sub(f)
                                       f.Controls.OfType(Of TextBox)().Single(Function(t) t.Name = "txtCA_0").Text = "1"
                                       f.OKbtn.PerformClick()
                                   End Sub)
        ' The context menu item opens the same dialog. Lowering the calls alert to 1 means Sales'
        ' single waiting call reaches it, so column 9 turns red.
        board.SetThresholdToolStripMenuItem.PerformClick()
        Assert.AreEqual(Color.Red, sales.Columns(9).DefaultCellStyle.BackColor)
        board.Close()
    End Sub

    <Test>
    Sub AlwaysOnTopTogglesAndIsKept()
        Dim board As MainForm = Open("alice")
        ' The menu item toggles the setting, and the next open must restore both the window state
        ' and the item's check mark.
        board.AlwaysOnTopToolStripMenuItem.PerformClick()
        Assert.IsTrue(board.TopMost)
        board.Close()
        Dim again As MainForm = Open("alice")
        Assert.IsTrue(again.TopMost)
        Assert.IsTrue(again.AlwaysOnTopToolStripMenuItem.Checked)
        again.AlwaysOnTopToolStripMenuItem.PerformClick()
        Assert.IsFalse(again.TopMost)
        ' Turning it off stores the string "No", not a Boolean.
        Assert.AreEqual("No", Settings.AlwaysOnTop)
        again.Close()
    End Sub

    <Test>
    Sub AboutShowsTheTitleAndVersion()
        Dim board As MainForm = Open("alice")
        Dim shown As New List(Of String)
        WhenShown(Of AboutBox)(Sub(f)
                                   shown.AddRange({f.Text, f.labelVersion.Text})
                                   f.Button1.PerformClick()
                               End Sub)
        board.AboutToolStripMenuItem.PerformClick()
        board.Close()
        Assert.AreEqual({"About Q-View", "Version 1.0.0.0"}, shown)
    End Sub

    <Test>
    Sub AboutLinksOpenWithXdgOpenAndTheProgramKeepsRunning()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "qview-" & Guid.NewGuid().ToString("N"))
        Dim opened As String = Path.Combine(folder, "opened.txt")
        Directory.CreateDirectory(folder)
        ' The script appends its first argument as one line to opened.txt, so each link launch
        ' leaves exactly one line.
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & opened & """" & vbLf)
        ' chmod makes the script executable, and WaitForExit makes sure this is done before any
        ' link is clicked.
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(folder, "xdg-open")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' With the folder first on PATH, the program finds this script before any system xdg-open.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & oldPath)
        Dim board As MainForm = Open("alice")
        Dim stillOpen As Boolean
        ' OnLinkClicked is protected, so it is invoked through reflection with each label's first
        ' link, raising LinkClicked as a real click would.
        Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
        WhenShown(Of AboutBox)(Sub(f)
                                   For Each link As LinkLabel In {f.llblWebSite, f.LinkLabel1}
                                       click.Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                                   Next
                                   ' The launched scripts run as separate processes, so the dialog
                                   ' pumps messages for up to five seconds until both lines exist.
                                   ' stillOpen is read only after that, which shows the launches
                                   ' left the dialog up.
                                   Within(Function() File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 2)
                                   stillOpen = f.Visible
                                   f.Button1.PerformClick()
                               End Sub)
        board.AboutToolStripMenuItem.PerformClick()
        ' PATH is restored as soon as the dialog has closed, so later tests do not pick up the
        ' script.
        Environment.SetEnvironmentVariable("PATH", oldPath)
        ' AreEquivalent ignores order, because the two script processes may append in either
        ' order.
        CollectionAssert.AreEquivalent({"www.northwindsystems.example", "mailto:Q-View@northwindsystems.example"}, File.ReadAllLines(opened))
        Assert.IsTrue(stillOpen)
        Assert.IsTrue(board.Visible)
        board.Close()
    End Sub

    <Test>
    Sub WindowIsKeptForTheSameUserOnExitAndResetForAnother()
        Dim board As MainForm = Open("alice")
        Dim sales As DataGridView = Grid(board, "Sales")
        Dim height As Integer = sales.Height
        board.Bounds = New Rectangle(40, 50, 900, 600)
        ' Pumping gives the resize time to lay out, and the Sales grid must grow with the window.
        Pump(300)
        Assert.Greater(sales.Height, height)
        ' Exit must dispose the form. The reopen that follows then has to restore these bounds for
        ' the same user.
        board.ExitToolStripMenuItem.PerformClick()
        Assert.IsTrue(board.IsDisposed)
        ' Changed after Exit to see what a later open keeps. Alice keeps the value 9, while bob
        ' gets the defaults back: the 700 by 450 size, threshold 1, no unused queue and all four
        ' queues selected.
        Settings.UnusedQueues.Add("Billing")
        Settings.LastCallsAlertThresholds(0) = "9"

        Dim again As MainForm = Open("alice")
        Assert.AreEqual(New Rectangle(40, 50, 900, 600), again.Bounds)
        Assert.AreEqual("9", Settings.LastCallsAlertThresholds(0))
        again.Close()

        Dim other As MainForm = Open("bob")
        Assert.AreEqual(New Size(700, 450), other.Size)
        Assert.AreNotEqual(New Point(40, 50), other.Location)
        Assert.AreEqual("1", Settings.LastCallsAlertThresholds(0))
        Assert.AreEqual(0, Settings.UnusedQueues.Count)
        Assert.AreEqual(4, Settings.SelectedQueues.Count)
        other.Close()
    End Sub

End Class
