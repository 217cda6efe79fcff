''' <summary>
''' A settings dialog for two audio alerts, the Call Waiting (CW) alert and the Longest Wait
''' Duration (LWD) alert, stored in My.Settings. Load copies the stored values into the controls,
''' and the two enable checkboxes turn each alert's controls on or off. Browse opens a file dialog
''' on a separate STA thread. That thread writes the chosen path into a shared field, which the UI
''' thread reads after Join. Preview plays the path in the text box, and OK validates the files and
''' intervals before writing every setting and calling Save.
''' </summary>
Public Class AudioAlerts
    ''' <summary>
    ''' These hold the last path each browse thread accepted, seeded from settings in Load. A
    ''' cancelled dialog leaves the field unchanged, so Browse then puts the previous path back into
    ''' the text box, replacing anything typed there.
    ''' </summary>
    Public WAVFileName, LWDWAVFileName As String 'filename for a file that will be browsed for
    'check to see if two check boxes are clicked. If "enable audio"is checked, show rest of form
    Private Sub CWEnablecbx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CWEnablecbx.CheckedChanged
        ' This block is repeated in AudioAlerts_Load, so a control added to one alert's group must
        ' be added to both places.
        If (CWEnablecbx.Checked = True) Then
            CWDirectionslbl.Enabled = True
            CWgb.Enabled = True
            CWOncerb.Enabled = True
            CWContrb.Enabled = True
            Label4.Enabled = True
            CWSoundtxt.Enabled = True
            CWBrowsebtn.Enabled = True
            CWPreviewbtn.Enabled = True
        Else
            CWDirectionslbl.Enabled = False
            CWgb.Enabled = False
            CWOncerb.Enabled = False
            CWContrb.Enabled = False
            Label4.Enabled = False
            CWSoundtxt.Enabled = False
            CWBrowsebtn.Enabled = False
            CWPreviewbtn.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' This mirrors CWEnablecbx_CheckedChanged for the LWD controls and must stay in step with the
    ''' LWD block in Load.
    ''' </summary>
    Private Sub LWDEnablecbx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LWDEnablecbx.CheckedChanged
        If (LWDEnablecbx.Checked = True) Then
            LWDDirectionslbl.Enabled = True
            LWDgb.Enabled = True
            LWDOncerb.Enabled = True
            LWDContrb.Enabled = True
            Label7.Enabled = True
            LWDSoundtxt.Enabled = True
            LWDBrowsebtn.Enabled = True
            LWDPreviewbtn.Enabled = True
        Else
            LWDDirectionslbl.Enabled = False
            LWDgb.Enabled = False
            LWDOncerb.Enabled = False
            LWDContrb.Enabled = False
            Label7.Enabled = False
            LWDSoundtxt.Enabled = False
            LWDBrowsebtn.Enabled = False
            LWDPreviewbtn.Enabled = False
        End If
    End Sub
    'browse button for choosing .wav files
    Private Sub CWBrowsebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CWBrowsebtn.Click
        ' OpenFileDialog needs a single-threaded apartment, so the dialog runs on a new thread set
        ' to STA before Start.
        Dim BrowseThread As New System.Threading.Thread(AddressOf startRunningThread)
        BrowseThread.SetApartmentState(Threading.ApartmentState.STA)
        BrowseThread.Start()
        ' Join blocks the UI thread until the dialog closes, which guarantees WAVFileName has been
        ' written before the next line reads it.
        BrowseThread.Join()
        Me.CWSoundtxt.Text = WAVFileName
        BrowseThread.Abort()
    End Sub
    Private Sub LWDBrowsebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LWDBrowsebtn.Click
        Dim BrowseThread As New System.Threading.Thread(AddressOf LWDstartRunningThread)
        BrowseThread.SetApartmentState(Threading.ApartmentState.STA)
        BrowseThread.Start()
        BrowseThread.Join()
        Me.LWDSoundtxt.Text = LWDWAVFileName
        BrowseThread.Abort()
    End Sub
    ''' <summary>
    ''' This runs on the browse thread and only sets WAVFileName when the user presses OK.
    ''' </summary>
    Private Sub startRunningThread()
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Title = "Browse for WAV files"
        OpenFileDialog1.InitialDirectory = "C:\Windows\Media"
        OpenFileDialog1.Filter = "WAV files (*.wav)|*.wav"
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            WAVFileName = OpenFileDialog1.FileName
        End If
    End Sub
    ''' <summary>
    ''' This is the LWD twin of startRunningThread and writes LWDWAVFileName instead.
    ''' </summary>
    Private Sub LWDstartRunningThread()
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Title = "Browse for WAV files"
        OpenFileDialog1.InitialDirectory = "C:\Windows\Media"
        OpenFileDialog1.Filter = "WAV files (*.wav)|*.wav"
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LWDWAVFileName = OpenFileDialog1.FileName
        End If
    End Sub
    ''' <summary>
    ''' A blank text box is skipped. Otherwise My.Computer.Audio.Play starts the file in the
    ''' background and returns without waiting for it to finish.
    ''' </summary>
    Private Sub CWPreviewbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CWPreviewbtn.Click
        'if the text box is blank, this causes an error, so check for this
        If Me.CWSoundtxt.Text = "" Then
        Else
            Try
                'use builtin audio function for vb
                My.Computer.Audio.Play(Me.CWSoundtxt.Text)

            Catch ex As System.IO.FileNotFoundException
                'file is missing, so show message for user
                MsgBox("The sound file you have specified for the Call Waiting alert" & vbNewLine & _
                       "appears to be missing.  Please specify a valid .wav file.", MsgBoxStyle.Exclamation, "File Not Found")
            Catch ex As Exception
                ' Any failure other than a missing file shows only the exception's own message.
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' This works the same as the CW preview but reads the LWD text box and names the LWD alert in
    ''' its message.
    ''' </summary>
    Private Sub LWDPreviewbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LWDPreviewbtn.Click
        'if the text box is blank, this causes an error, so check for this
        If Me.LWDSoundtxt.Text = "" Then
        Else
            Try
                'use builtin audio function for vb
                My.Computer.Audio.Play(Me.LWDSoundtxt.Text)

            Catch ex As System.IO.FileNotFoundException
                'file is missing, so show message for user
                MsgBox("The sound file you have specified for the Longest Wait Duration alert" & vbNewLine & _
                       "appears to be missing.  Please specify a valid .wav file.", MsgBoxStyle.Exclamation, "File Not Found")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Validation runs in order: CW file, LWD file, then intervals. The first failure shows a
    ''' message and returns, so nothing is saved. The file check applies only to an enabled alert.
    ''' For example, an enabled CW alert with an empty box fails because File.Exists("") is False,
    ''' while a disabled alert may keep a blank or missing path.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'user must browse first (check to see if file exists)
        If Me.CWEnablecbx.Checked = True Then
            If (IO.File.Exists(Me.CWSoundtxt.Text)) Then
                'file exists so save new settings
            Else
                MsgBox("The sound file you have specified for the Call Waiting alert" & vbNewLine & _
                       "appears to be missing.  Please specify a valid .wav file.", MsgBoxStyle.Exclamation, "File Not Found")
                Exit Sub
            End If
        End If
        If Me.LWDEnablecbx.Checked = True Then
            If (IO.File.Exists(Me.LWDSoundtxt.Text)) Then
                'file exists so save new settings
            Else
                MsgBox("The sound file you have specified for the Longest Wait Duration alert" & vbNewLine & _
                       "appears to be missing.  Please specify a valid .wav file.", MsgBoxStyle.Exclamation, "File Not Found")
                Exit Sub
            End If
        End If
        ' Continuous mode saves its interval with CInt below, which needs a number, and the
        ' wallboard's alert timers need at least 1 second.
        If (Me.CWOncerb.Checked = False AndAlso Not (IsNumeric(Me.CWIntervalcb.Text) AndAlso CInt(Me.CWIntervalcb.Text) >= 1)) Or
           (Me.LWDOncerb.Checked = False AndAlso Not (IsNumeric(Me.LWDIntervalcb.Text) AndAlso CInt(Me.LWDIntervalcb.Text) >= 1)) Then
            ' For example, Continuous mode with "0" passes IsNumeric but fails the >= 1 test, so
            ' this message appears. With Once selected, that alert's interval text is not checked
            ' at all.
            MessageBox.Show("Numbers only, please.")
            Exit Sub
        End If
        ' The dialog closes only after this handler returns, so the saves below still run. Every
        ' Exit Sub path above returns before this line, which keeps the dialog open.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' CheckState.ToString yields "Checked", "Unchecked" or "Indeterminate". Load matches the
        ' first two strings when restoring.
        My.Settings.AudioEnable = Me.CWEnablecbx.CheckState().ToString
        My.Settings.WaitAudioEnable = Me.LWDEnablecbx.CheckState().ToString
        ' An interval is stored only in Continuous mode. Choosing Once leaves the previously saved
        ' AudioInterval unchanged.
        If Me.CWOncerb.Checked = True Then
            My.Settings.AudioMode = "Once"
        Else
            My.Settings.AudioMode = "Continuous"
            ' CInt rounds half to even, so "2.5" saves 2 and "3.5" saves 4.
            My.Settings.AudioInterval = CInt(Me.CWIntervalcb.Text)
        End If
        If Me.LWDOncerb.Checked = True Then
            My.Settings.WaitAudioMode = "Once"
        Else
            My.Settings.WaitAudioMode = "Continuous"
            My.Settings.WaitAudioInterval = CInt(Me.LWDIntervalcb.Text)
        End If
        ' Both paths are saved even when their alert is disabled, so a disabled alert keeps its
        ' file for later.
        My.Settings.AudioFile = Me.CWSoundtxt.Text
        My.Settings.WaitAudioFile = Me.LWDSoundtxt.Text
        ' Without Save, the values assigned above would last only for the current run.
        My.Settings.Save()
    End Sub
    Private Sub AudioAlerts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A stored value other than "Checked" or "Unchecked" leaves the checkbox at its designer
        ' state.
        If My.Settings.AudioEnable = "Checked" Then
            Me.CWEnablecbx.Checked = True
        ElseIf My.Settings.AudioEnable = "Unchecked" Then
            Me.CWEnablecbx.Checked = False
        End If
        If My.Settings.WaitAudioEnable = "Checked" Then
            Me.LWDEnablecbx.Checked = True
        ElseIf My.Settings.WaitAudioEnable = "Unchecked" Then
            Me.LWDEnablecbx.Checked = False
        End If
        ' Setting Checked above raises CheckedChanged only if the value actually changes.
        ' Repeating the enable logic here makes the controls match even when no event fired.
        If (Me.CWEnablecbx.Checked = True) Then
            Me.CWDirectionslbl.Enabled = True
            Me.CWgb.Enabled = True
            Me.CWOncerb.Enabled = True
            Me.CWContrb.Enabled = True
            Me.Label4.Enabled = True
            Me.CWSoundtxt.Enabled = True
            Me.CWBrowsebtn.Enabled = True
            Me.CWPreviewbtn.Enabled = True
        Else
            Me.CWDirectionslbl.Enabled = False
            Me.CWgb.Enabled = False
            Me.CWOncerb.Enabled = False
            Me.CWContrb.Enabled = False
            Me.Label4.Enabled = False
            Me.CWSoundtxt.Enabled = False
            Me.CWBrowsebtn.Enabled = False
            Me.CWPreviewbtn.Enabled = False
        End If
        If (Me.LWDEnablecbx.Checked = True) Then
            Me.LWDDirectionslbl.Enabled = True
            Me.LWDgb.Enabled = True
            Me.LWDOncerb.Enabled = True
            Me.LWDContrb.Enabled = True
            Me.Label7.Enabled = True
            Me.LWDSoundtxt.Enabled = True
            Me.LWDBrowsebtn.Enabled = True
            Me.LWDPreviewbtn.Enabled = True
        Else
            Me.LWDDirectionslbl.Enabled = False
            Me.LWDgb.Enabled = False
            Me.LWDOncerb.Enabled = False
            Me.LWDContrb.Enabled = False
            Me.Label7.Enabled = False
            Me.LWDSoundtxt.Enabled = False
            Me.LWDBrowsebtn.Enabled = False
            Me.LWDPreviewbtn.Enabled = False
        End If
        ' Any stored mode other than "Once", including an empty value, selects Continuous.
        If My.Settings.AudioMode = "Once" Then
            Me.CWOncerb.Checked = True
        Else
            Me.CWContrb.Checked = True
        End If
        If My.Settings.WaitAudioMode = "Once" Then
            Me.LWDOncerb.Checked = True
        Else
            Me.LWDContrb.Checked = True
        End If
        ' Assigning the text raises TextChanged, so a stored interval that is not numeric warns
        ' the user as soon as the form loads.
        Me.CWIntervalcb.Text = My.Settings.AudioInterval
        Me.CWSoundtxt.Text = My.Settings.AudioFile
        ' Seeding the fields means cancelling Browse restores the saved path rather than clearing
        ' the box.
        WAVFileName = My.Settings.AudioFile
        Me.LWDIntervalcb.Text = My.Settings.WaitAudioInterval
        Me.LWDSoundtxt.Text = My.Settings.WaitAudioFile
        LWDWAVFileName = My.Settings.WaitAudioFile
    End Sub
    Private Sub CWIntervalcb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CWIntervalcb.TextChanged
        ' This fires on every edit, so emptying the box or typing a stray letter shows the warning
        ' at once. It only warns; btnOK_Click checks the interval again before saving.
        If Not IsNumeric(Me.CWIntervalcb.Text) Then
            MessageBox.Show("Numbers only, please.")
        End If
    End Sub
    ''' <summary>
    ''' This is the LWD twin of the CW interval check, with the same warning on each non-numeric
    ''' edit.
    ''' </summary>
    Private Sub LWDIntervalcb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LWDIntervalcb.TextChanged
        If Not IsNumeric(Me.LWDIntervalcb.Text) Then
            MessageBox.Show("Numbers only, please.")
        End If
    End Sub
End Class
