''' <summary>Starts the wallboard as Sub Main does, on a copy of the sample state file.</summary>
Module Wallboard

    Friend ReadOnly Property Settings() As Vertical.Wave.Viewpoint.GARLAVIO.QView.My.MySettings
        Get
            Return Vertical.Wave.Viewpoint.GARLAVIO.QView.My.MySettings.Default
        End Get
    End Property

    Private ReadOnly Waiting As New List(Of Timer)

    ''' <summary>
    ''' Starts from the settings of a first start (Mono's Reset keeps the saved values), with no
    ''' dialog answer left waiting from an earlier test.
    ''' </summary>
    Sub StartClean()
        Waiting.ForEach(Sub(t) t.Stop())
        Waiting.Clear()
        For Each p As Configuration.SettingsProperty In Settings.Properties
            Settings(p.Name) = New Configuration.SettingsPropertyValue(p).PropertyValue
        Next
    End Sub

    ''' <summary>A fresh copy of the sample state file, which a test may edit.</summary>
    Function SampleState() As String
        Dim copy As String = Path.Combine(Path.GetTempPath(), "qview-" & Guid.NewGuid().ToString("N") & ".xml")
        File.Copy(Path.Combine(TestContext.CurrentContext.TestDirectory, "sample-state.xml"), copy)
        Return copy
    End Function

    ''' <summary>Changes a queue's folder in the state file, as the server would.</summary>
    Sub Edit(ByVal state As String, ByVal queue As String, ByVal change As Action(Of XElement))
        Dim doc As XDocument = XDocument.Load(state)
        change(doc.Descendants("folder").Single(Function(f) f.@name = queue))
        doc.Save(state)
    End Sub

    ''' <summary>Pumps messages until the condition holds, for at most five seconds.</summary>
    Function Within(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(5)
        Do Until condition() OrElse DateTime.Now > until
            Pump(50)
        Loop
        Return condition()
    End Function

    ''' <summary>Signs in through the logon dialog and shows the wallboard that the start would run.</summary>
    Function Open(ByVal userName As String, Optional ByVal server As String = Nothing) As MainForm
        server = If(server, SampleState())
        WhenShown(Of LogonForm)(Sub(f)
                                    f.userNameTextBox.Text = userName
                                    f.serverTextBox.Text = server
                                    f.okButton.PerformClick()
                                End Sub)
        Dim info As LogonInformation = LogonManager.GetLogonInformation()
        Dim board As New MainForm(New Session(server, info.UserName, info.Password), info)
        board.Show()
        Pump(300)
        Return board
    End Function

    ''' <summary>Runs the action on the first visible form of that type, once the form is up.</summary>
    Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        WhenUp(Function(x) TypeOf x Is T, Sub(f) action(CType(f, T)))
    End Sub

    ''' <summary>Answers the next message box with its default button, after noting its text.</summary>
    Sub WhenMessage(ByVal messages As List(Of String))
        WhenUp(Function(x) x.GetType().Name = "MessageBoxForm", Sub(f)
                                                                     messages.Add(f.Text)
                                                                     f.Close()
                                                                 End Sub)
    End Sub

    Private Sub WhenUp(ByVal wanted As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim poll As New Timer With {.Interval = 50}
        Waiting.Add(poll)
        AddHandler poll.Tick, Sub()
                                  Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso wanted(x))
                                  If f Is Nothing Then Return
                                  poll.Stop()
                                  action(f)
                              End Sub
        poll.Start()
    End Sub

    Sub Pump(ByVal milliseconds As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>The wallboard's stats grid of a queue.</summary>
    Function Grid(ByVal board As MainForm, ByVal queue As String) As DataGridView
        Return board.LayoutPanel.Controls.OfType(Of DataGridView)().Single(Function(g) g.Name = queue & "_grid")
    End Function

    ''' <summary>The wallboard's stats grids from its top row down.</summary>
    Function Rows(ByVal board As MainForm) As DataGridView()
        Return board.LayoutPanel.Controls.OfType(Of DataGridView)().OrderBy(Function(g) board.LayoutPanel.GetRow(g)).ToArray()
    End Function

    ''' <summary>A grid's cell under a header.</summary>
    Function Cell(ByVal grid As DataGridView, ByVal header As String) As DataGridViewCell
        Return grid(grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.HeaderText = header).Index, 0)
    End Function

End Module
