''' <summary>
''' Drives the Fonts and AudioAlerts dialogs from MainForm's menu items and checks what they save,
''' then checks how a calls alert with a missing sound file behaves. Each dialog is driven inside a
''' WhenShown handler, registered before the menu click that shows the dialog. Messages are gathered
''' into a list through WhenMessage. Every test starts from StartClean, and the expected numbers
''' below are traced from those starting settings.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class DialogTests

    ''' <summary>
    ''' Runs before each test; the opening sizes of 3 and 3 that the font test expects rest on the
    ''' settings StartClean leaves.
    ''' </summary>
    <SetUp>
    Sub ResetSettings()
        StartClean()
    End Sub

    <Test>
    Sub FontSizesEnlargeTheCellsAndAreKeptUnlessCancelled()
        Dim board As MainForm = Open("alice")
        Dim sales As DataGridView = Grid(board, "Sales")
        ' These sizes are taken before any change so that, after OK, both columns can be shown to
        ' have grown.
        Dim queueBefore As Single = Cell(sales, "Queue:").Style.Font.Size
        Dim otherBefore As Single = Cell(sales, "Total Calls:").Style.Font.Size
        Dim opened As New List(Of Integer)
        ' The handler runs when the menu click below shows the dialog, so the first two values it
        ' records are the sizes Fonts_Load opened on.
        WhenShown(Of Fonts)(Sub(f)
                                opened.AddRange({f.QueueColumnFontSizeValue, f.OtherColumnsFontSizeValue})
                                f.nudQueueColumn.Value = 10
                                f.nudOtherColumns.Value = 4
                                f.btnOK.PerformClick()
                            End Sub)
        board.FontSizesToolStripMenuItem.PerformClick()
        ' Opening sizes of 3 and 3 mean the clean settings held the dividers 8 and 3 (11 - 8 and 6
        ' - 3).
        Assert.AreEqual({3, 3}, opened)
        ' OK with sizes 10 and 4 saves the dividers 11 - 10 = 1 and 6 - 4 = 2, compared here as
        ' text.
        Assert.AreEqual({"1", "2"}, {Settings.QueueColumnsFont, Settings.OtherColumnsFont})
        ' A smaller divider gives a larger font, so the cells must grow in both columns.
        Assert.Greater(Cell(sales, "Queue:").Style.Font.Size, queueBefore)
        Assert.Greater(Cell(sales, "Total Calls:").Style.Font.Size, otherBefore)

        WhenShown(Of Fonts)(Sub(f)
                                opened.AddRange({f.QueueColumnFontSizeValue, f.OtherColumnsFontSizeValue})
                                f.nudQueueColumn.Value = 1
                                f.btnCancel.PerformClick()
                            End Sub)
        board.FontSizesToolStripMenuItem.PerformClick()
        ' The second opening reads 10 and 4 back from the dividers 1 and 2, and Cancel throws away
        ' the queue size of 1, so the saved dividers stay 1 and 2.
        Assert.AreEqual({3, 3, 10, 4}, opened)
        Assert.AreEqual({"1", "2"}, {Settings.QueueColumnsFont, Settings.OtherColumnsFont})
        board.Close()
        ' A new MainForm still gets the divider 1, which shows the setting outlived the first
        ' board.
        Dim again As MainForm = Open("alice")
        Assert.AreEqual(1, again.QueueColumnFontSizeDivider)
        again.Close()
    End Sub

    <Test>
    Sub AudioAlertsOkSavesTheAlertButRefusesAMissingFile()
        ' GetTempFileName creates an empty file, so wav exists and wav & ".missing" does not.
        Dim wav As String = Path.GetTempFileName()
        Dim board As MainForm = Open("alice")
        Dim messages As New List(Of String)
        WhenShown(Of AudioAlerts)(Sub(f)
                                      f.CWEnablecbx.Checked = True
                                      f.CWContrb.Checked = True
                                      f.CWIntervalcb.Text = "7"
                                      f.CWSoundtxt.Text = wav & ".missing"
                                      ' The first OK names the missing file and must bring the
                                      ' "File Not Found" message, the first of the seven expected.
                                      WhenMessage(messages)
                                      f.btnOK.PerformClick()
                                      f.CWSoundtxt.Text = wav
                                      f.LWDEnablecbx.Checked = True
                                      f.LWDContrb.Checked = True
                                      f.LWDSoundtxt.Text = wav
                                      ' For each interval box, three messages are expected: on
                                      ' clearing it, on OK while it is blank and on OK with 0. The
                                      ' later OK still works, so the dialog stayed open, and the
                                      ' box then gets its old text back.
                                      For Each interval As ComboBox In {f.CWIntervalcb, f.LWDIntervalcb}
                                          Dim kept As String = interval.Text
                                          WhenMessage(messages)
                                          interval.Text = ""
                                          WhenMessage(messages)
                                          f.btnOK.PerformClick()
                                          interval.Text = "0"
                                          WhenMessage(messages)
                                          f.btnOK.PerformClick()
                                          interval.Text = kept
                                      Next
                                      ' With both alerts now valid this OK saves. LWDIntervalcb
                                      ' ends on the 5 it opened with, so 5 is what gets saved.
                                      f.btnOK.PerformClick()
                                  End Sub)
        ' This is set before the dialog opens, so the check after it shows that saving a sound
        ' file that exists clears the flag.
        board.CallSoundFileMissing = True
        board.AudioAlertsToolStripMenuItem.PerformClick()
        board.Close()
        Assert.IsFalse(board.CallSoundFileMissing)
        Assert.AreEqual({"File Not Found", "", "", "", "", "", ""}, messages)
        Assert.AreEqual({"Checked", "Continuous", "7", wav, "Checked", "Continuous", "5"},
                        {Settings.AudioEnable, Settings.AudioMode, CStr(Settings.AudioInterval), Settings.AudioFile,
                         Settings.WaitAudioEnable, Settings.WaitAudioMode, CStr(Settings.WaitAudioInterval)})
    End Sub

    ''' <summary>
    ''' Values runs the test once for each mode, and both must give the same result.
    ''' </summary>
    <Test>
    Sub MissingSoundFileIsReportedOnceAndStopsTheCallsAlert(<Values("Once", "Continuous")> ByVal mode As String)
        Settings.AudioEnable = "Checked"
        Settings.AudioMode = mode
        Settings.AudioInterval = 1
        Settings.AudioFile = Path.Combine(Path.GetTempPath(), "no-such-alert.wav")
        Dim messages As New List(Of String)
        ' Armed before Open, so a message raised while the board starts up is caught; Within then
        ' waits for exactly one.
        WhenMessage(messages)
        Dim state As String = SampleState()
        Dim board As MainForm = Open("alice", state)
        Assert.IsTrue(Within(Function() messages.Count = 1))
        ' Setting CallsWaitingInbound to 3 on the Support queue's statistics item must turn column
        ' 9 red, which shows the board picked up the edited state.
        Edit(state, "Support", Sub(q) q.Elements("folder").Last().Element("item").SetAttributeValue("CallsWaitingInbound", 3))
        Assert.IsTrue(Within(Function() Grid(board, "Support").Columns(9).DefaultCellStyle.BackColor = Color.Red))
        ' Armed again, yet after Pump(2500) with an interval of 1 the list still holds only the
        ' first message: once the file is found missing, the alert is not played again.
        WhenMessage(messages)
        Pump(2500)
        Assert.AreEqual({"File Not Found"}, messages)
        Assert.IsTrue(board.CallSoundFileMissing)
        board.Close()
    End Sub

End Class
