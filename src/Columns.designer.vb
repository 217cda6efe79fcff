<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Columns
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Columns))
        Me.lstUnusedColumns = New System.Windows.Forms.ListBox
        Me.lstSelectedColumns = New System.Windows.Forms.ListBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.lblUnused = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblSelected = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstUnusedColumns
        '
        Me.lstUnusedColumns.FormattingEnabled = True
        Me.lstUnusedColumns.Location = New System.Drawing.Point(12, 38)
        Me.lstUnusedColumns.Name = "lstUnusedColumns"
        Me.lstUnusedColumns.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstUnusedColumns.Size = New System.Drawing.Size(111, 121)
        Me.lstUnusedColumns.TabIndex = 0
        '
        'lstSelectedColumns
        '
        Me.lstSelectedColumns.FormattingEnabled = True
        Me.lstSelectedColumns.Location = New System.Drawing.Point(229, 38)
        Me.lstSelectedColumns.Name = "lstSelectedColumns"
        Me.lstSelectedColumns.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSelectedColumns.Size = New System.Drawing.Size(111, 121)
        Me.lstSelectedColumns.TabIndex = 0
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(138, 88)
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
        Me.lblUnused.Size = New System.Drawing.Size(90, 13)
        Me.lblUnused.TabIndex = 2
        Me.lblUnused.Text = "Unused Columns:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(184, 180)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(265, 180)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblSelected
        '
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Location = New System.Drawing.Point(229, 20)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(95, 13)
        Me.lblSelected.TabIndex = 4
        Me.lblSelected.Text = "Selected Columns:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(138, 54)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Add  >>"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Columns
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(353, 217)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblSelected)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblUnused)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.lstSelectedColumns)
        Me.Controls.Add(Me.lstUnusedColumns)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Columns"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Column Chooser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstUnusedColumns As System.Windows.Forms.ListBox
    Friend WithEvents lstSelectedColumns As System.Windows.Forms.ListBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lblUnused As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
