<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class WallboardTests

    <SetUp>
    Sub ResetSettings()
        ClearSettings()
    End Sub

    <Test>
    Sub OneRowPerQueueInFolderOrderWithItsNumbers()
        Dim board As MainForm = Open("alice")
        Dim grids = board.LayoutPanel.Controls.OfType(Of DataGridView)().OrderBy(Function(g) board.LayoutPanel.GetRow(g)).ToList()
        Assert.AreEqual({"Sales_grid", "Support_grid", "Billing_grid", "After Hours_grid"}, grids.Select(Function(g) g.Name).ToArray())
        Dim expected = {({"Sales", "1", "2", "5", "3", "40", "44"}), ({"Support", "0", "3", "4", "1", "25", "26"}),
                        ({"Billing", "0", "1", "2", "0", "12", "12"}), ({"After Hours", "0", "4", "4", "2", "7", "9"})}
        Dim headers = {"Queue:", "Calls Waiting:", "Agents Available:", "Agents Logged In:", "Calls Abandoned:", "Calls Answered:", "Total Calls:"}
        For q As Integer = 0 To 3
            Dim g As DataGridView = grids(q)
            Assert.AreEqual(1, g.Rows.Count)
            For h As Integer = 0 To headers.Length - 1
                Dim column = g.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.HeaderText = headers(h))
                Assert.IsTrue(column.Visible)
                Assert.AreEqual(expected(q)(h), CStr(g(column.Index, 0).Value), headers(h))
            Next
            Assert.AreEqual("0:00", g(0, 0).Value)
        Next
        board.Close()
    End Sub

End Class
