''' <summary>
''' Builds one row of six threshold text boxes for each queue when the form loads, filling them from
''' saved settings, and on OK writes the edited text back into the same settings arrays and saves
''' them. QueueCountValue must be set before the form loads, because the load handler reads
''' QueueCount to decide how many rows to build. Each text box is tied to its settings slot only by
''' its name, which holds a column prefix and the queue index.
''' </summary>
Public Class SetThreshold
    Private QueueCount As Integer

    Public Property QueueCountValue() As Integer
        Get

            Return QueueCount

        End Get
        Set(ByVal value As Integer)

            QueueCount = value
        End Set
    End Property

    Private Sub SetThreshold_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When QueueCount is zero no rows are added, and the instructions, buttons and form height
        ' keep their designer values.
        For i As Integer = 0 To QueueCount - 1

            ' Doubling each ampersand stops the label from treating it as a mnemonic marker. The
            ' last five characters are cut off below, so a name shorter than five throws.
            Dim queuename As String = My.Settings.QueueNames(i).Replace("&", "&&")
            Dim QTitleLabel As New Label

            With QTitleLabel
                ' The control name uses the unescaped queue name, while the text uses the escaped
                ' one.
                .Name = "lbl" + My.Settings.QueueNames(i).Substring(0, My.Settings.QueueNames(i).Length - 5)
                .Parent = Me
                .Left = 12
                ' Rows are 26 pixels apart, and labels sit 3 pixels lower than their row's boxes;
                ' for queue 2 the label is at 120 and the boxes at 117.
                .Top = (68 + (i * 26))
                .Text = (queuename.Substring(0, queuename.Length - 5)) + ":"
                .Width = 130
                ' A tab index of 999 places the labels after every text box in tab order.
                .TabIndex = 999
            End With
            QTitleLabel = Nothing

            Dim CWTextBox As New TextBox

            With CWTextBox
                .Name = "txtCW_" & i
                .Parent = Me
                ' Each box is placed 3 pixels right of its column heading.
                .Left = (CWarningLevel.Left + 3)
                .Top = (65 + (i * 26))
                .Text = My.Settings.LastCallsWarningThresholds(i)
                .Width = 39
                ' Tab index is the queue index times ten plus the column offset 0 to 5, so tabbing
                ' runs across a row; queue 1 gets 10 to 15.
                .TabIndex = i * 10
            End With
            CWTextBox = Nothing
            Dim CATextBox As New TextBox

            With CATextBox
                .Name = "txtCA_" & i
                .Parent = Me
                .Left = (CAlertlbl.Left + 3)
                .Top = (65 + (i * 26))
                .Text = My.Settings.LastCallsAlertThresholds(i)
                .Width = 39
                .TabIndex = (i * 10) + 1
            End With
            CATextBox = Nothing
            Dim AWTextBox As New TextBox

            With AWTextBox
                .Name = "txtAW_" & i
                .Parent = Me
                .Left = (AWarninglbl.Left + 3)
                .Top = (65 + (i * 26))
                .Text = My.Settings.LastAgentsWarningThresholds(i)
                .Width = 39
                .TabIndex = (i * 10) + 2
            End With
            AWTextBox = Nothing
            Dim AATextBox As New TextBox

            With AATextBox
                .Name = "txtAA_" & i
                .Parent = Me
                .Left = (AAlertlbl.Left + 3)
                .Top = (65 + (i * 26))
                .Text = My.Settings.LastAgentsAlertThresholds(i)
                .Width = 39
                .TabIndex = (i * 10) + 3
            End With
            AATextBox = Nothing
            Dim LWTextBox As New TextBox

            With LWTextBox
                .Name = "txtLW_" & i
                .Parent = Me
                .Left = (LWarninglbl.Left + 3)
                .Top = (65 + (i * 26))
                .Text = My.Settings.LastWaitWarningThresholds(i)
                .Width = 39
                .TabIndex = (i * 10) + 4
            End With
            LWTextBox = Nothing
            Dim LATextBox As New TextBox

            With LATextBox
                .Name = "txtLA_" & i
                .Parent = Me
                .Left = (LAlertlbl.Left + 3)
                .Top = (65 + (i * 26))
                .Text = My.Settings.LastWaitAlertThresholds(i)
                .Width = 39
                .TabIndex = (i * 10) + 5
            End With
            LATextBox = Nothing

            ' These run on every pass, so only the last row's values stay; with three queues i
            ' ends at 2, putting the buttons at 182 and the height at 257.
            Instructionslbl.Top = (100 + (i * 26))
            Instructionslbl.Left = 12
            OKbtn.Top = (130 + (i * 26))
            Cancelbtn.Top = (130 + (i * 26))
            Me.Height = (205 + (i * 26))
        Next
    End Sub

    Private Sub OKbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKbtn.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Labels fail the TypeOf test. For each text box the inner loop tries every queue index,
        ' and the name matches at most one case.
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is TextBox Then
                For c As Integer = 0 To (QueueCount - 1)
                    Select Case ctrl.name
                        Case "txtCW_" & c
                            My.Settings.LastCallsWarningThresholds(c) = ctrl.text
                        Case "txtCA_" & c
                            My.Settings.LastCallsAlertThresholds(c) = ctrl.text
                        Case "txtAW_" & c
                            My.Settings.LastAgentsWarningThresholds(c) = ctrl.text
                        Case "txtAA_" & c
                            My.Settings.LastAgentsAlertThresholds(c) = ctrl.text
                        Case "txtLW_" & c
                            My.Settings.LastWaitWarningThresholds(c) = ctrl.text
                        Case "txtLA_" & c
                            My.Settings.LastWaitAlertThresholds(c) = ctrl.text
                    End Select
                Next
            End If
        Next
        ' Saving here persists all six threshold arrays at once.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' No settings are written, so any edits in the boxes are not kept.
    ''' </summary>
    Private Sub Cancelbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancelbtn.Click

    End Sub
End Class
