<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AudioAlerts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AudioAlerts))
        Me.CWEnablecbx = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CWDirectionslbl = New System.Windows.Forms.Label()
        Me.CWOncerb = New System.Windows.Forms.RadioButton()
        Me.CWContrb = New System.Windows.Forms.RadioButton()
        Me.CWgb = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CWIntervalcb = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.CWPreviewbtn = New System.Windows.Forms.Button()
        Me.CWBrowsebtn = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CWSoundtxt = New System.Windows.Forms.TextBox()
        Me.LWDEnablecbx = New System.Windows.Forms.CheckBox()
        Me.LWDDirectionslbl = New System.Windows.Forms.Label()
        Me.LWDgb = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LWDIntervalcb = New System.Windows.Forms.ComboBox()
        Me.LWDOncerb = New System.Windows.Forms.RadioButton()
        Me.LWDContrb = New System.Windows.Forms.RadioButton()
        Me.LWDSoundtxt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LWDBrowsebtn = New System.Windows.Forms.Button()
        Me.LWDPreviewbtn = New System.Windows.Forms.Button()
        Me.CWgb.SuspendLayout()
        Me.LWDgb.SuspendLayout()
        Me.SuspendLayout()
        '
        'CWEnablecbx
        '
        Me.CWEnablecbx.AutoSize = True
        Me.CWEnablecbx.Location = New System.Drawing.Point(13, 17)
        Me.CWEnablecbx.Name = "CWEnablecbx"
        Me.CWEnablecbx.Size = New System.Drawing.Size(227, 17)
        Me.CWEnablecbx.TabIndex = 0
        Me.CWEnablecbx.Text = "Enable audio alert for Calls Waiting column"
        Me.CWEnablecbx.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 404)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(339, 26)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "*Audio alerting is currently available only on the Calls Waiting and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Longest Wait Dura" & _
            "tion columns and only for the ""Alert"" threshold level."
        '
        'CWDirectionslbl
        '
        Me.CWDirectionslbl.AutoSize = True
        Me.CWDirectionslbl.Enabled = False
        Me.CWDirectionslbl.Location = New System.Drawing.Point(10, 40)
        Me.CWDirectionslbl.Name = "CWDirectionslbl"
        Me.CWDirectionslbl.Size = New System.Drawing.Size(460, 26)
        Me.CWDirectionslbl.TabIndex = 2
        Me.CWDirectionslbl.Text = "When the value of the Calls Waiting column for any Queue meets or exceeds the def" & _
            "ined ""Alert""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "threshold level (the cell turns red), play the selected sound:"
        '
        'CWOncerb
        '
        Me.CWOncerb.AutoSize = True
        Me.CWOncerb.Checked = True
        Me.CWOncerb.Enabled = False
        Me.CWOncerb.Location = New System.Drawing.Point(15, 19)
        Me.CWOncerb.Name = "CWOncerb"
        Me.CWOncerb.Size = New System.Drawing.Size(51, 17)
        Me.CWOncerb.TabIndex = 3
        Me.CWOncerb.TabStop = True
        Me.CWOncerb.Text = "Once"
        Me.CWOncerb.UseVisualStyleBackColor = True
        '
        'CWContrb
        '
        Me.CWContrb.AutoSize = True
        Me.CWContrb.Enabled = False
        Me.CWContrb.Location = New System.Drawing.Point(15, 42)
        Me.CWContrb.Name = "CWContrb"
        Me.CWContrb.Size = New System.Drawing.Size(114, 17)
        Me.CWContrb.TabIndex = 3
        Me.CWContrb.Text = "Continuously every"
        Me.CWContrb.UseVisualStyleBackColor = True
        '
        'CWgb
        '
        Me.CWgb.Controls.Add(Me.Label3)
        Me.CWgb.Controls.Add(Me.CWIntervalcb)
        Me.CWgb.Controls.Add(Me.CWOncerb)
        Me.CWgb.Controls.Add(Me.CWContrb)
        Me.CWgb.Enabled = False
        Me.CWgb.Location = New System.Drawing.Point(13, 69)
        Me.CWgb.Name = "CWgb"
        Me.CWgb.Size = New System.Drawing.Size(248, 75)
        Me.CWgb.TabIndex = 4
        Me.CWgb.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(192, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "seconds."
        '
        'CWIntervalcb
        '
        Me.CWIntervalcb.FormattingEnabled = True
        Me.CWIntervalcb.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.CWIntervalcb.Location = New System.Drawing.Point(131, 42)
        Me.CWIntervalcb.Name = "CWIntervalcb"
        Me.CWIntervalcb.Size = New System.Drawing.Size(55, 21)
        Me.CWIntervalcb.TabIndex = 4
        Me.CWIntervalcb.Text = "10"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(362, 405)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(443, 405)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'CWPreviewbtn
        '
        Me.CWPreviewbtn.Enabled = False
        Me.CWPreviewbtn.Location = New System.Drawing.Point(443, 152)
        Me.CWPreviewbtn.Name = "CWPreviewbtn"
        Me.CWPreviewbtn.Size = New System.Drawing.Size(75, 23)
        Me.CWPreviewbtn.TabIndex = 10
        Me.CWPreviewbtn.Text = "Preview"
        Me.CWPreviewbtn.UseVisualStyleBackColor = True
        '
        'CWBrowsebtn
        '
        Me.CWBrowsebtn.Enabled = False
        Me.CWBrowsebtn.Location = New System.Drawing.Point(362, 152)
        Me.CWBrowsebtn.Name = "CWBrowsebtn"
        Me.CWBrowsebtn.Size = New System.Drawing.Size(75, 23)
        Me.CWBrowsebtn.TabIndex = 9
        Me.CWBrowsebtn.Text = "Browse"
        Me.CWBrowsebtn.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(12, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Sound File (WAV):"
        '
        'CWSoundtxt
        '
        Me.CWSoundtxt.Enabled = False
        Me.CWSoundtxt.Location = New System.Drawing.Point(111, 155)
        Me.CWSoundtxt.Name = "CWSoundtxt"
        Me.CWSoundtxt.Size = New System.Drawing.Size(245, 20)
        Me.CWSoundtxt.TabIndex = 7
        '
        'LWDEnablecbx
        '
        Me.LWDEnablecbx.AutoSize = True
        Me.LWDEnablecbx.Location = New System.Drawing.Point(12, 217)
        Me.LWDEnablecbx.Name = "LWDEnablecbx"
        Me.LWDEnablecbx.Size = New System.Drawing.Size(272, 17)
        Me.LWDEnablecbx.TabIndex = 0
        Me.LWDEnablecbx.Text = "Enable audio alert for Longest Wait Duration column"
        Me.LWDEnablecbx.UseVisualStyleBackColor = True
        '
        'LWDDirectionslbl
        '
        Me.LWDDirectionslbl.AutoSize = True
        Me.LWDDirectionslbl.Enabled = False
        Me.LWDDirectionslbl.Location = New System.Drawing.Point(9, 240)
        Me.LWDDirectionslbl.Name = "LWDDirectionslbl"
        Me.LWDDirectionslbl.Size = New System.Drawing.Size(505, 26)
        Me.LWDDirectionslbl.TabIndex = 2
        Me.LWDDirectionslbl.Text = "When the value of the Longest Wait Duration column for any Queue meets or exceeds" & _
            " the defined ""Alert""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "threshold level (the cell turns red), play the se" & _
            "lected sound:"
        '
        'LWDgb
        '
        Me.LWDgb.Controls.Add(Me.Label6)
        Me.LWDgb.Controls.Add(Me.LWDIntervalcb)
        Me.LWDgb.Controls.Add(Me.LWDOncerb)
        Me.LWDgb.Controls.Add(Me.LWDContrb)
        Me.LWDgb.Enabled = False
        Me.LWDgb.Location = New System.Drawing.Point(12, 269)
        Me.LWDgb.Name = "LWDgb"
        Me.LWDgb.Size = New System.Drawing.Size(248, 75)
        Me.LWDgb.TabIndex = 4
        Me.LWDgb.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(192, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "seconds."
        '
        'LWDIntervalcb
        '
        Me.LWDIntervalcb.FormattingEnabled = True
        Me.LWDIntervalcb.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.LWDIntervalcb.Location = New System.Drawing.Point(131, 42)
        Me.LWDIntervalcb.Name = "LWDIntervalcb"
        Me.LWDIntervalcb.Size = New System.Drawing.Size(55, 21)
        Me.LWDIntervalcb.TabIndex = 4
        Me.LWDIntervalcb.Text = "10"
        '
        'LWDOncerb
        '
        Me.LWDOncerb.AutoSize = True
        Me.LWDOncerb.Checked = True
        Me.LWDOncerb.Enabled = False
        Me.LWDOncerb.Location = New System.Drawing.Point(15, 19)
        Me.LWDOncerb.Name = "LWDOncerb"
        Me.LWDOncerb.Size = New System.Drawing.Size(51, 17)
        Me.LWDOncerb.TabIndex = 3
        Me.LWDOncerb.TabStop = True
        Me.LWDOncerb.Text = "Once"
        Me.LWDOncerb.UseVisualStyleBackColor = True
        '
        'LWDContrb
        '
        Me.LWDContrb.AutoSize = True
        Me.LWDContrb.Enabled = False
        Me.LWDContrb.Location = New System.Drawing.Point(15, 42)
        Me.LWDContrb.Name = "LWDContrb"
        Me.LWDContrb.Size = New System.Drawing.Size(114, 17)
        Me.LWDContrb.TabIndex = 3
        Me.LWDContrb.Text = "Continuously every"
        Me.LWDContrb.UseVisualStyleBackColor = True
        '
        'LWDSoundtxt
        '
        Me.LWDSoundtxt.Enabled = False
        Me.LWDSoundtxt.Location = New System.Drawing.Point(110, 355)
        Me.LWDSoundtxt.Name = "LWDSoundtxt"
        Me.LWDSoundtxt.Size = New System.Drawing.Size(245, 20)
        Me.LWDSoundtxt.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.Location = New System.Drawing.Point(11, 357)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Sound File (WAV):"
        '
        'LWDBrowsebtn
        '
        Me.LWDBrowsebtn.Enabled = False
        Me.LWDBrowsebtn.Location = New System.Drawing.Point(361, 352)
        Me.LWDBrowsebtn.Name = "LWDBrowsebtn"
        Me.LWDBrowsebtn.Size = New System.Drawing.Size(75, 23)
        Me.LWDBrowsebtn.TabIndex = 9
        Me.LWDBrowsebtn.Text = "Browse"
        Me.LWDBrowsebtn.UseVisualStyleBackColor = True
        '
        'LWDPreviewbtn
        '
        Me.LWDPreviewbtn.Enabled = False
        Me.LWDPreviewbtn.Location = New System.Drawing.Point(442, 352)
        Me.LWDPreviewbtn.Name = "LWDPreviewbtn"
        Me.LWDPreviewbtn.Size = New System.Drawing.Size(75, 23)
        Me.LWDPreviewbtn.TabIndex = 10
        Me.LWDPreviewbtn.Text = "Preview"
        Me.LWDPreviewbtn.UseVisualStyleBackColor = True
        '
        'AudioAlerts
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(532, 444)
        Me.Controls.Add(Me.LWDPreviewbtn)
        Me.Controls.Add(Me.CWPreviewbtn)
        Me.Controls.Add(Me.LWDBrowsebtn)
        Me.Controls.Add(Me.CWBrowsebtn)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LWDSoundtxt)
        Me.Controls.Add(Me.CWSoundtxt)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LWDgb)
        Me.Controls.Add(Me.CWgb)
        Me.Controls.Add(Me.LWDDirectionslbl)
        Me.Controls.Add(Me.CWDirectionslbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LWDEnablecbx)
        Me.Controls.Add(Me.CWEnablecbx)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AudioAlerts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Audio Alerts"
        Me.CWgb.ResumeLayout(False)
        Me.CWgb.PerformLayout()
        Me.LWDgb.ResumeLayout(False)
        Me.LWDgb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CWEnablecbx As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CWDirectionslbl As System.Windows.Forms.Label
    Friend WithEvents CWOncerb As System.Windows.Forms.RadioButton
    Friend WithEvents CWContrb As System.Windows.Forms.RadioButton
    Friend WithEvents CWgb As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CWIntervalcb As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents CWPreviewbtn As System.Windows.Forms.Button
    Friend WithEvents CWBrowsebtn As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CWSoundtxt As System.Windows.Forms.TextBox
    Friend WithEvents LWDEnablecbx As System.Windows.Forms.CheckBox
    Friend WithEvents LWDDirectionslbl As System.Windows.Forms.Label
    Friend WithEvents LWDgb As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LWDIntervalcb As System.Windows.Forms.ComboBox
    Friend WithEvents LWDOncerb As System.Windows.Forms.RadioButton
    Friend WithEvents LWDContrb As System.Windows.Forms.RadioButton
    Friend WithEvents LWDSoundtxt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LWDBrowsebtn As System.Windows.Forms.Button
    Friend WithEvents LWDPreviewbtn As System.Windows.Forms.Button
End Class
