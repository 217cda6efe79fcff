<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Queues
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Queues))
        Me.lstUnusedQueues = New System.Windows.Forms.ListBox()
        Me.lstSelectedQueues = New System.Windows.Forms.ListBox()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lblUnused = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.lblQueuesFromServer = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstUnusedQueues
        '
        Me.lstUnusedQueues.FormattingEnabled = True
        Me.lstUnusedQueues.Location = New System.Drawing.Point(12, 38)
        Me.lstUnusedQueues.Name = "lstUnusedQueues"
        Me.lstUnusedQueues.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstUnusedQueues.Size = New System.Drawing.Size(158, 251)
        Me.lstUnusedQueues.TabIndex = 0
        '
        'lstSelectedQueues
        '
        Me.lstSelectedQueues.FormattingEnabled = True
        Me.lstSelectedQueues.Location = New System.Drawing.Point(296, 38)
        Me.lstSelectedQueues.Name = "lstSelectedQueues"
        Me.lstSelectedQueues.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSelectedQueues.Size = New System.Drawing.Size(158, 251)
        Me.lstSelectedQueues.TabIndex = 0
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(196, 117)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 1
        Me.btnRemove.Text = "<<  Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lblUnused
        '
        Me.lblUnused.AutoSize = True
        Me.lblUnused.Location = New System.Drawing.Point(12, 20)
        Me.lblUnused.Name = "lblUnused"
        Me.lblUnused.Size = New System.Drawing.Size(84, 13)
        Me.lblUnused.TabIndex = 2
        Me.lblUnused.Text = "Hidden Queues:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(354, 315)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(437, 315)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Location = New System.Drawing.Point(293, 20)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(92, 13)
        Me.lblSelected.TabIndex = 4
        Me.lblSelected.Text = "Selected Queues:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(196, 74)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Add  >>"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnReload
        '
        Me.btnReload.Location = New System.Drawing.Point(12, 315)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(50, 23)
        Me.btnReload.TabIndex = 6
        Me.btnReload.Text = "Reload"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'lblQueuesFromServer
        '
        Me.lblQueuesFromServer.AutoSize = True
        Me.lblQueuesFromServer.Location = New System.Drawing.Point(65, 320)
        Me.lblQueuesFromServer.Name = "lblQueuesFromServer"
        Me.lblQueuesFromServer.Size = New System.Drawing.Size(154, 13)
        Me.lblQueuesFromServer.TabIndex = 7
        Me.lblQueuesFromServer.Text = "queues from the phone system."
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(466, 162)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(46, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Down"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(466, 133)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(46, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Up"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Queues
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(524, 350)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lblQueuesFromServer)
        Me.Controls.Add(Me.btnReload)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblSelected)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblUnused)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.lstSelectedQueues)
        Me.Controls.Add(Me.lstUnusedQueues)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Queues"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Queue Chooser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstUnusedQueues As System.Windows.Forms.ListBox
    Friend WithEvents lstSelectedQueues As System.Windows.Forms.ListBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lblUnused As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents lblQueuesFromServer As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
