<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetThreshold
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetThreshold))
        Me.OKbtn = New System.Windows.Forms.Button()
        Me.Cancelbtn = New System.Windows.Forms.Button()
        Me.Queuelbl = New System.Windows.Forms.Label()
        Me.CallsWaitinglbl = New System.Windows.Forms.Label()
        Me.AgentsAvailablelbl = New System.Windows.Forms.Label()
        Me.CAlertlbl = New System.Windows.Forms.Label()
        Me.CWarningLevel = New System.Windows.Forms.Label()
        Me.AAlertlbl = New System.Windows.Forms.Label()
        Me.AWarninglbl = New System.Windows.Forms.Label()
        Me.LongestWaitDurationlbl = New System.Windows.Forms.Label()
        Me.LWarninglbl = New System.Windows.Forms.Label()
        Me.LAlertlbl = New System.Windows.Forms.Label()
        Me.Instructionslbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OKbtn
        '
        Me.OKbtn.Location = New System.Drawing.Point(357, 289)
        Me.OKbtn.Name = "OKbtn"
        Me.OKbtn.Size = New System.Drawing.Size(75, 23)
        Me.OKbtn.TabIndex = 2000
        Me.OKbtn.Text = "OK"
        Me.OKbtn.UseVisualStyleBackColor = True
        '
        'Cancelbtn
        '
        Me.Cancelbtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancelbtn.Location = New System.Drawing.Point(438, 289)
        Me.Cancelbtn.Name = "Cancelbtn"
        Me.Cancelbtn.Size = New System.Drawing.Size(75, 23)
        Me.Cancelbtn.TabIndex = 2001
        Me.Cancelbtn.Text = "Cancel"
        Me.Cancelbtn.UseVisualStyleBackColor = True
        '
        'Queuelbl
        '
        Me.Queuelbl.AutoSize = True
        Me.Queuelbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Queuelbl.Location = New System.Drawing.Point(12, 9)
        Me.Queuelbl.Name = "Queuelbl"
        Me.Queuelbl.Size = New System.Drawing.Size(42, 13)
        Me.Queuelbl.TabIndex = 990
        Me.Queuelbl.Text = "Queue:"
        '
        'CallsWaitinglbl
        '
        Me.CallsWaitinglbl.AutoSize = True
        Me.CallsWaitinglbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CallsWaitinglbl.Location = New System.Drawing.Point(137, 9)
        Me.CallsWaitinglbl.Name = "CallsWaitinglbl"
        Me.CallsWaitinglbl.Size = New System.Drawing.Size(71, 13)
        Me.CallsWaitinglbl.TabIndex = 991
        Me.CallsWaitinglbl.Text = "Calls Waiting:"
        '
        'AgentsAvailablelbl
        '
        Me.AgentsAvailablelbl.AutoSize = True
        Me.AgentsAvailablelbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AgentsAvailablelbl.Location = New System.Drawing.Point(267, 9)
        Me.AgentsAvailablelbl.Name = "AgentsAvailablelbl"
        Me.AgentsAvailablelbl.Size = New System.Drawing.Size(89, 13)
        Me.AgentsAvailablelbl.TabIndex = 993
        Me.AgentsAvailablelbl.Text = "Agents Available:"
        '
        'CAlertlbl
        '
        Me.CAlertlbl.AutoSize = True
        Me.CAlertlbl.Location = New System.Drawing.Point(197, 40)
        Me.CAlertlbl.Name = "CAlertlbl"
        Me.CAlertlbl.Size = New System.Drawing.Size(31, 13)
        Me.CAlertlbl.TabIndex = 995
        Me.CAlertlbl.Text = "Alert:"
        '
        'CWarningLevel
        '
        Me.CWarningLevel.AutoSize = True
        Me.CWarningLevel.Location = New System.Drawing.Point(137, 40)
        Me.CWarningLevel.Name = "CWarningLevel"
        Me.CWarningLevel.Size = New System.Drawing.Size(50, 13)
        Me.CWarningLevel.TabIndex = 994
        Me.CWarningLevel.Text = "Warning:"
        '
        'AAlertlbl
        '
        Me.AAlertlbl.AutoSize = True
        Me.AAlertlbl.Location = New System.Drawing.Point(327, 40)
        Me.AAlertlbl.Name = "AAlertlbl"
        Me.AAlertlbl.Size = New System.Drawing.Size(31, 13)
        Me.AAlertlbl.TabIndex = 997
        Me.AAlertlbl.Text = "Alert:"
        '
        'AWarninglbl
        '
        Me.AWarninglbl.AutoSize = True
        Me.AWarninglbl.Location = New System.Drawing.Point(267, 40)
        Me.AWarninglbl.Name = "AWarninglbl"
        Me.AWarninglbl.Size = New System.Drawing.Size(50, 13)
        Me.AWarninglbl.TabIndex = 996
        Me.AWarninglbl.Text = "Warning:"
        '
        'LongestWaitDurationlbl
        '
        Me.LongestWaitDurationlbl.AutoSize = True
        Me.LongestWaitDurationlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LongestWaitDurationlbl.Location = New System.Drawing.Point(397, 9)
        Me.LongestWaitDurationlbl.Name = "LongestWaitDurationlbl"
        Me.LongestWaitDurationlbl.Size = New System.Drawing.Size(116, 13)
        Me.LongestWaitDurationlbl.TabIndex = 993
        Me.LongestWaitDurationlbl.Text = "Longest Wait Duration:"
        '
        'LWarninglbl
        '
        Me.LWarninglbl.AutoSize = True
        Me.LWarninglbl.Location = New System.Drawing.Point(397, 40)
        Me.LWarninglbl.Name = "LWarninglbl"
        Me.LWarninglbl.Size = New System.Drawing.Size(50, 13)
        Me.LWarninglbl.TabIndex = 994
        Me.LWarninglbl.Text = "Warning:"
        '
        'LAlertlbl
        '
        Me.LAlertlbl.AutoSize = True
        Me.LAlertlbl.Location = New System.Drawing.Point(457, 40)
        Me.LAlertlbl.Name = "LAlertlbl"
        Me.LAlertlbl.Size = New System.Drawing.Size(31, 13)
        Me.LAlertlbl.TabIndex = 995
        Me.LAlertlbl.Text = "Alert:"
        '
        'Instructionslbl
        '
        Me.Instructionslbl.AutoSize = True
        Me.Instructionslbl.Location = New System.Drawing.Point(34, 250)
        Me.Instructionslbl.Name = "Instructionslbl"
        Me.Instructionslbl.Size = New System.Drawing.Size(413, 13)
        Me.Instructionslbl.TabIndex = 2003
        Me.Instructionslbl.Text = "Please enter values in seconds for the Longest Wait Duration warning and alert le" & _
    "vels."
        '
        'SetThreshold
        '
        Me.AcceptButton = Me.OKbtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancelbtn
        Me.ClientSize = New System.Drawing.Size(526, 324)
        Me.Controls.Add(Me.Instructionslbl)
        Me.Controls.Add(Me.AWarninglbl)
        Me.Controls.Add(Me.AAlertlbl)
        Me.Controls.Add(Me.LWarninglbl)
        Me.Controls.Add(Me.CWarningLevel)
        Me.Controls.Add(Me.LAlertlbl)
        Me.Controls.Add(Me.CAlertlbl)
        Me.Controls.Add(Me.LongestWaitDurationlbl)
        Me.Controls.Add(Me.AgentsAvailablelbl)
        Me.Controls.Add(Me.CallsWaitinglbl)
        Me.Controls.Add(Me.Queuelbl)
        Me.Controls.Add(Me.Cancelbtn)
        Me.Controls.Add(Me.OKbtn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SetThreshold"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Thresholds"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKbtn As System.Windows.Forms.Button
    Friend WithEvents Cancelbtn As System.Windows.Forms.Button
    Friend WithEvents Queuelbl As System.Windows.Forms.Label
    Friend WithEvents CallsWaitinglbl As System.Windows.Forms.Label
    Friend WithEvents AgentsAvailablelbl As System.Windows.Forms.Label
    Friend WithEvents CAlertlbl As System.Windows.Forms.Label
    Friend WithEvents CWarningLevel As System.Windows.Forms.Label
    Friend WithEvents AAlertlbl As System.Windows.Forms.Label
    Friend WithEvents AWarninglbl As System.Windows.Forms.Label
    Friend WithEvents LongestWaitDurationlbl As System.Windows.Forms.Label
    Friend WithEvents LWarninglbl As System.Windows.Forms.Label
    Friend WithEvents LAlertlbl As System.Windows.Forms.Label
    Friend WithEvents Instructionslbl As System.Windows.Forms.Label
End Class
