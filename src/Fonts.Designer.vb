<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fonts
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fonts))
        Me.lblQueueColumn = New System.Windows.Forms.Label()
        Me.nudQueueColumn = New System.Windows.Forms.NumericUpDown()
        Me.lblOtherColumns = New System.Windows.Forms.Label()
        Me.nudOtherColumns = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudQueueColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOtherColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lblQueueColumn.AutoSize = True
        Me.lblQueueColumn.Location = New System.Drawing.Point(12, 20)
        Me.lblQueueColumn.Name = "lblQueueColumn"
        Me.lblQueueColumn.Size = New System.Drawing.Size(120, 13)
        Me.lblQueueColumn.TabIndex = 0
        Me.lblQueueColumn.Text = "Queue column (1-10):"
        Me.nudQueueColumn.Location = New System.Drawing.Point(150, 18)
        Me.nudQueueColumn.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudQueueColumn.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudQueueColumn.Name = "nudQueueColumn"
        Me.nudQueueColumn.Size = New System.Drawing.Size(50, 20)
        Me.nudQueueColumn.TabIndex = 1
        Me.nudQueueColumn.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.lblOtherColumns.AutoSize = True
        Me.lblOtherColumns.Location = New System.Drawing.Point(12, 52)
        Me.lblOtherColumns.Name = "lblOtherColumns"
        Me.lblOtherColumns.Size = New System.Drawing.Size(120, 13)
        Me.lblOtherColumns.TabIndex = 2
        Me.lblOtherColumns.Text = "Other columns (1-5):"
        Me.nudOtherColumns.Location = New System.Drawing.Point(150, 50)
        Me.nudOtherColumns.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudOtherColumns.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOtherColumns.Name = "nudOtherColumns"
        Me.nudOtherColumns.Size = New System.Drawing.Size(50, 20)
        Me.nudOtherColumns.TabIndex = 3
        Me.nudOtherColumns.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(44, 90)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(125, 90)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(214, 127)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.nudOtherColumns)
        Me.Controls.Add(Me.lblOtherColumns)
        Me.Controls.Add(Me.nudQueueColumn)
        Me.Controls.Add(Me.lblQueueColumn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fonts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Font Sizes"
        CType(Me.nudQueueColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOtherColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblQueueColumn As System.Windows.Forms.Label
    Friend WithEvents nudQueueColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOtherColumns As System.Windows.Forms.Label
    Friend WithEvents nudOtherColumns As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
