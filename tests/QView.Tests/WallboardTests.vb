''' <summary>
''' Opens the wallboard over a fresh copy of the sample state file and checks what its grids show:
''' one grid per queue folder in folder order, each queue's counts, and how the wait time and cell
''' colours follow later edits to that copy. Edit changes the copy, and Within pumps messages for up
''' to five seconds while the board picks up the changed file.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class WallboardTests

    <SetUp>
    Sub ResetSettings()
        StartClean()
    End Sub

    <Test>
    Sub OneRowPerQueueInFolderOrderWithItsNumbers()
        Dim board As MainForm = Open("alice")
        Dim grids As DataGridView() = Rows(board)
        Assert.AreEqual({"Sales_grid", "Support_grid", "Billing_grid", "After Hours_grid"}, grids.Select(Function(g) g.Name).ToArray())
        Dim expected = {({"Sales", "1", "2", "5", "3", "40", "44"}), ({"Support", "0", "3", "4", "1", "25", "26"}),
                        ({"Billing", "0", "1", "2", "0", "12", "12"}), ({"After Hours", "0", "4", "4", "2", "7", "9"})}
        Dim headers = {"Queue:", "Calls Waiting:", "Agents Available:", "Agents Logged In:", "Calls Abandoned:", "Calls Answered:", "Total Calls:"}
        For q As Integer = 0 To 3
            Dim g As DataGridView = grids(q)
            Assert.AreEqual(1, g.Rows.Count)
            For h As Integer = 0 To headers.Length - 1
                Dim shown As DataGridViewCell = Cell(g, headers(h))
                Assert.IsTrue(shown.OwningColumn.Visible)
                Assert.AreEqual(expected(q)(h), CStr(shown.Value), headers(h))
            Next
            ' Column 0 holds the wait time, which reads 0:00 because no call is queued in the
            ' sample data.
            Assert.AreEqual("0:00", g(0, 0).Value)
        Next
        board.Close()
    End Sub

    <Test>
    Sub QueuedCallShowsItsWaitWhichTicksOnUntilItGoes()
        Dim state As String = SampleState()
        ' The queue is renamed before opening, so its grid takes the display name and is looked up
        ' as Customer Support.
        Edit(state, "Support", Sub(q) q.SetAttributeValue("displayName", "Customer Support"))
        Dim board As MainForm = Open("alice", state)
        Dim support As DataGridView = Grid(board, "Customer Support")
        ' A queued item with a wait of 1:05 should show that wait and turn column 0 red. No later
        ' edit sets 1:06, so the board must advance the time itself.
        Edit(state, "Support", Sub(q) q.Element("folder").Add(<item DbId="50" State="Queued" WaitTime="1:05"/>))
        Assert.IsTrue(Within(Function() support(0, 0).Value = "1:05"))
        Assert.AreEqual(Color.Red, support.Columns(0).DefaultCellStyle.BackColor)
        Assert.IsTrue(Within(Function() support(0, 0).Value = "1:06"))
        ' Emptying the folder brings the wait back to 0:00 and the colour back to green.
        Edit(state, "Support", Sub(q) q.Element("folder").RemoveNodes())
        Assert.IsTrue(Within(Function() support(0, 0).Value = "0:00"))
        Assert.AreEqual(Color.ForestGreen, support.Columns(0).DefaultCellStyle.BackColor)
        board.Close()
    End Sub

    <Test>
    Sub CallsAndAgentsCrossingThresholdsChangeColours()
        Dim state As String = SampleState()
        Dim board As MainForm = Open("alice", state)
        Dim support As DataGridView = Grid(board, "Support")
        Assert.AreEqual(Color.ForestGreen, support.Columns(9).DefaultCellStyle.BackColor)
        Assert.AreEqual(Color.ForestGreen, support.Columns(1).DefaultCellStyle.BackColor)
        ' The item in the last subfolder carries Support's counts. Raising calls waiting to 2
        ' turns column 9 red, and cutting agents available to 0 then turns column 1 red while
        ' column 9 stays red.
        Edit(state, "Support", Sub(q) q.Elements("folder").Last().Element("item").SetAttributeValue("CallsWaitingInbound", 2))
        Assert.IsTrue(Within(Function() support.Columns(9).DefaultCellStyle.BackColor = Color.Red))
        Assert.AreEqual(2, support(9, 0).Value)
        Edit(state, "Support", Sub(q) q.Elements("folder").Last().Element("item").SetAttributeValue("AgentsAvailable", 0))
        Assert.IsTrue(Within(Function() support.Columns(1).DefaultCellStyle.BackColor = Color.Red))
        Assert.AreEqual(Color.Red, support.Columns(9).DefaultCellStyle.BackColor)
        board.Close()
    End Sub

End Class
