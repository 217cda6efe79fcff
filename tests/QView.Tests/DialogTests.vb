<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class DialogTests

    <SetUp>
    Sub ResetSettings()
        ClearSettings()
    End Sub

    Private Shared Function Cell(ByVal grid As DataGridView, ByVal header As String) As DataGridViewCell
        Return grid(grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.HeaderText = header).Index, 0)
    End Function

    <Test>
    Sub FontSizesEnlargeTheCellsAndAreKeptUnlessCancelled()
        Dim board As MainForm = Open("alice")
        Dim sales As DataGridView = Grid(board, "Sales")
        Dim queueBefore As Single = Cell(sales, "Queue:").Style.Font.Size
        Dim otherBefore As Single = Cell(sales, "Total Calls:").Style.Font.Size
        Dim opened As New List(Of Integer)
        WhenShown(Of Fonts)(Sub(f)
                                opened.AddRange({f.QueueColumnFontSizeValue, f.OtherColumnsFontSizeValue})
                                f.nudQueueColumn.Value = 10
                                f.nudOtherColumns.Value = 4
                                f.btnOK.PerformClick()
                            End Sub)
        board.FontSizesToolStripMenuItem.PerformClick()
        Assert.AreEqual({3, 3}, opened)
        Assert.AreEqual({"1", "2"}, {Settings.QueueColumnsFont, Settings.OtherColumnsFont})
        Assert.Greater(Cell(sales, "Queue:").Style.Font.Size, queueBefore)
        Assert.Greater(Cell(sales, "Total Calls:").Style.Font.Size, otherBefore)

        WhenShown(Of Fonts)(Sub(f)
                                opened.AddRange({f.QueueColumnFontSizeValue, f.OtherColumnsFontSizeValue})
                                f.nudQueueColumn.Value = 1
                                f.btnCancel.PerformClick()
                            End Sub)
        board.FontSizesToolStripMenuItem.PerformClick()
        Assert.AreEqual({3, 3, 10, 4}, opened)
        Assert.AreEqual({"1", "2"}, {Settings.QueueColumnsFont, Settings.OtherColumnsFont})
        board.Close()
        Dim again As MainForm = Open("alice")
        Assert.AreEqual(1, again.QueueColumnFontSizeDivider)
        again.Close()
    End Sub

End Class
