<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogonForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogonForm))
        Me.Instructionslbl = New System.Windows.Forms.Label
        Me.Userlbl = New System.Windows.Forms.Label
        Me.Passwordlbl = New System.Windows.Forms.Label
        Me.Serverlbl = New System.Windows.Forms.Label
        Me.Languagelbl = New System.Windows.Forms.Label
        Me.userNameTextBox = New System.Windows.Forms.TextBox
        Me.passwordTextBox = New System.Windows.Forms.TextBox
        Me.serverTextBox = New System.Windows.Forms.TextBox
        Me.languageComboBox = New System.Windows.Forms.ComboBox
        Me.cancelbtn = New System.Windows.Forms.Button
        Me.okButton = New System.Windows.Forms.Button
        Me.SavePasswordcb = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Instructionslbl
        '
        Me.Instructionslbl.AutoSize = True
        Me.Instructionslbl.Location = New System.Drawing.Point(12, 9)
        Me.Instructionslbl.Name = "Instructionslbl"
        Me.Instructionslbl.Size = New System.Drawing.Size(186, 13)
        Me.Instructionslbl.TabIndex = 100
        Me.Instructionslbl.Text = "Please enter your credentials to log in:"
        '
        'Userlbl
        '
        Me.Userlbl.AutoSize = True
        Me.Userlbl.Location = New System.Drawing.Point(29, 39)
        Me.Userlbl.Name = "Userlbl"
        Me.Userlbl.Size = New System.Drawing.Size(32, 13)
        Me.Userlbl.TabIndex = 101
        Me.Userlbl.Text = "User:"
        '
        'Passwordlbl
        '
        Me.Passwordlbl.AutoSize = True
        Me.Passwordlbl.Location = New System.Drawing.Point(29, 73)
        Me.Passwordlbl.Name = "Passwordlbl"
        Me.Passwordlbl.Size = New System.Drawing.Size(56, 13)
        Me.Passwordlbl.TabIndex = 102
        Me.Passwordlbl.Text = "Password:"
        '
        'Serverlbl
        '
        Me.Serverlbl.AutoSize = True
        Me.Serverlbl.Location = New System.Drawing.Point(29, 107)
        Me.Serverlbl.Name = "Serverlbl"
        Me.Serverlbl.Size = New System.Drawing.Size(41, 13)
        Me.Serverlbl.TabIndex = 103
        Me.Serverlbl.Text = "Server:"
        '
        'Languagelbl
        '
        Me.Languagelbl.AutoSize = True
        Me.Languagelbl.Location = New System.Drawing.Point(29, 268)
        Me.Languagelbl.Name = "Languagelbl"
        Me.Languagelbl.Size = New System.Drawing.Size(58, 13)
        Me.Languagelbl.TabIndex = 4
        Me.Languagelbl.Text = "Language:"
        Me.Languagelbl.Visible = False
        '
        'userNameTextBox
        '
        Me.userNameTextBox.Location = New System.Drawing.Point(91, 35)
        Me.userNameTextBox.Name = "userNameTextBox"
        Me.userNameTextBox.Size = New System.Drawing.Size(206, 20)
        Me.userNameTextBox.TabIndex = 0
        '
        'passwordTextBox
        '
        Me.passwordTextBox.Location = New System.Drawing.Point(91, 69)
        Me.passwordTextBox.Name = "passwordTextBox"
        Me.passwordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.passwordTextBox.Size = New System.Drawing.Size(206, 20)
        Me.passwordTextBox.TabIndex = 1
        '
        'serverTextBox
        '
        Me.serverTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.serverTextBox.Location = New System.Drawing.Point(91, 103)
        Me.serverTextBox.Name = "serverTextBox"
        Me.serverTextBox.Size = New System.Drawing.Size(206, 20)
        Me.serverTextBox.TabIndex = 2
        '
        'languageComboBox
        '
        Me.languageComboBox.FormattingEnabled = True
        Me.languageComboBox.Location = New System.Drawing.Point(91, 264)
        Me.languageComboBox.Name = "languageComboBox"
        Me.languageComboBox.Size = New System.Drawing.Size(206, 21)
        Me.languageComboBox.TabIndex = 4
        Me.languageComboBox.Visible = False
        '
        'cancelbtn
        '
        Me.cancelbtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelbtn.Location = New System.Drawing.Point(222, 164)
        Me.cancelbtn.Name = "cancelbtn"
        Me.cancelbtn.Size = New System.Drawing.Size(75, 23)
        Me.cancelbtn.TabIndex = 5
        Me.cancelbtn.Text = "Cancel"
        Me.cancelbtn.UseVisualStyleBackColor = True
        '
        'okButton
        '
        Me.okButton.Location = New System.Drawing.Point(141, 164)
        Me.okButton.Name = "okButton"
        Me.okButton.Size = New System.Drawing.Size(75, 23)
        Me.okButton.TabIndex = 4
        Me.okButton.Text = "OK"
        Me.okButton.UseVisualStyleBackColor = True
        '
        'SavePasswordcb
        '
        Me.SavePasswordcb.AutoSize = True
        Me.SavePasswordcb.Location = New System.Drawing.Point(91, 137)
        Me.SavePasswordcb.Name = "SavePasswordcb"
        Me.SavePasswordcb.Size = New System.Drawing.Size(141, 17)
        Me.SavePasswordcb.TabIndex = 3
        Me.SavePasswordcb.Text = "Remember my password"
        Me.SavePasswordcb.UseVisualStyleBackColor = True
        '
        'LogonForm
        '
        Me.AcceptButton = Me.okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cancelbtn
        Me.ClientSize = New System.Drawing.Size(324, 201)
        Me.Controls.Add(Me.SavePasswordcb)
        Me.Controls.Add(Me.okButton)
        Me.Controls.Add(Me.cancelbtn)
        Me.Controls.Add(Me.languageComboBox)
        Me.Controls.Add(Me.serverTextBox)
        Me.Controls.Add(Me.passwordTextBox)
        Me.Controls.Add(Me.userNameTextBox)
        Me.Controls.Add(Me.Languagelbl)
        Me.Controls.Add(Me.Serverlbl)
        Me.Controls.Add(Me.Passwordlbl)
        Me.Controls.Add(Me.Userlbl)
        Me.Controls.Add(Me.Instructionslbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "LogonForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Logon"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Instructionslbl As System.Windows.Forms.Label
    Friend WithEvents Userlbl As System.Windows.Forms.Label
    Friend WithEvents Passwordlbl As System.Windows.Forms.Label
    Friend WithEvents Serverlbl As System.Windows.Forms.Label
    Friend WithEvents Languagelbl As System.Windows.Forms.Label
    Friend WithEvents userNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents passwordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents serverTextBox As System.Windows.Forms.TextBox
    Friend WithEvents languageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents cancelbtn As System.Windows.Forms.Button
    Friend WithEvents okButton As System.Windows.Forms.Button
    Friend WithEvents SavePasswordcb As System.Windows.Forms.CheckBox
End Class
