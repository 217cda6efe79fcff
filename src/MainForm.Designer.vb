<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetCallsWaitingThresholdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetAgentsAvailableThresholdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThresholdsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontSizesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AudioAlertsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.setThresholdCM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetThresholdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.QueueStatsItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenu1.SuspendLayout()
        Me.ContextMenu2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.setThresholdCM.SuspendLayout()
        CType(Me.QueueStatsItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetCallsWaitingThresholdToolStripMenuItem})
        Me.ContextMenu1.Name = "ContextMenu1"
        Me.ContextMenu1.Size = New System.Drawing.Size(147, 26)
        '
        'SetCallsWaitingThresholdToolStripMenuItem
        '
        Me.SetCallsWaitingThresholdToolStripMenuItem.Name = "SetCallsWaitingThresholdToolStripMenuItem"
        Me.SetCallsWaitingThresholdToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SetCallsWaitingThresholdToolStripMenuItem.Text = "Set Threshold"
        '
        'ContextMenu2
        '
        Me.ContextMenu2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetAgentsAvailableThresholdToolStripMenuItem})
        Me.ContextMenu2.Name = "ContextMenu2"
        Me.ContextMenu2.Size = New System.Drawing.Size(147, 26)
        '
        'SetAgentsAvailableThresholdToolStripMenuItem
        '
        Me.SetAgentsAvailableThresholdToolStripMenuItem.Name = "SetAgentsAvailableThresholdToolStripMenuItem"
        Me.SetAgentsAvailableThresholdToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SetAgentsAvailableThresholdToolStripMenuItem.Text = "Set Threshold"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(413, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QueuesToolStripMenuItem, Me.ColumnsToolStripMenuItem, Me.ThresholdsToolStripMenuItem, Me.FontSizesToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'QueuesToolStripMenuItem
        '
        Me.QueuesToolStripMenuItem.Name = "QueuesToolStripMenuItem"
        Me.QueuesToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.QueuesToolStripMenuItem.Text = "Queues"
        '
        'ColumnsToolStripMenuItem
        '
        Me.ColumnsToolStripMenuItem.Name = "ColumnsToolStripMenuItem"
        Me.ColumnsToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ColumnsToolStripMenuItem.Text = "Columns"
        '
        'ThresholdsToolStripMenuItem
        '
        Me.ThresholdsToolStripMenuItem.Name = "ThresholdsToolStripMenuItem"
        Me.ThresholdsToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ThresholdsToolStripMenuItem.Text = "Thresholds"
        '
        'FontSizesToolStripMenuItem
        '
        Me.FontSizesToolStripMenuItem.Name = "FontSizesToolStripMenuItem"
        Me.FontSizesToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.FontSizesToolStripMenuItem.Text = "Font Size Adjustment"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AudioAlertsToolStripMenuItem, Me.AlwaysOnTopToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'AudioAlertsToolStripMenuItem
        '
        Me.AudioAlertsToolStripMenuItem.Name = "AudioAlertsToolStripMenuItem"
        Me.AudioAlertsToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.AudioAlertsToolStripMenuItem.Text = "Audio Alerts"
        '
        'AlwaysOnTopToolStripMenuItem
        '
        Me.AlwaysOnTopToolStripMenuItem.CheckOnClick = True
        Me.AlwaysOnTopToolStripMenuItem.Name = "AlwaysOnTopToolStripMenuItem"
        Me.AlwaysOnTopToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.AlwaysOnTopToolStripMenuItem.Text = "Always On Top"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.AboutToolStripMenuItem.Text = "About Q-View"
        '
        'setThresholdCM
        '
        Me.setThresholdCM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetThresholdToolStripMenuItem})
        Me.setThresholdCM.Name = "setThresholdCM"
        Me.setThresholdCM.Size = New System.Drawing.Size(152, 26)
        '
        'SetThresholdToolStripMenuItem
        '
        Me.SetThresholdToolStripMenuItem.Name = "SetThresholdToolStripMenuItem"
        Me.SetThresholdToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SetThresholdToolStripMenuItem.Text = "Set Thresholds"
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LayoutPanel.BackColor = System.Drawing.SystemColors.Control
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutPanel.Location = New System.Drawing.Point(0, 24)
        Me.LayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutPanel.Name = "LayoutPanel"
        Me.LayoutPanel.Padding = New System.Windows.Forms.Padding(2)
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(413, 168)
        Me.LayoutPanel.TabIndex = 7
        '
        'Timer4
        '
        Me.Timer4.Interval = 5000
        '
        'QueueStatsItemBindingSource
        '
        Me.QueueStatsItemBindingSource.DataSource = GetType(Vertical.Wave.ViewPoint.Api.QueueStats.QueueStatsItem)
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 192)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Q-View"
        Me.ContextMenu1.ResumeLayout(False)
        Me.ContextMenu2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.setThresholdCM.ResumeLayout(False)
        CType(Me.QueueStatsItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents QueueStatsItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetCallsWaitingThresholdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetAgentsAvailableThresholdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents setThresholdCM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetThresholdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThresholdsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlwaysOnTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontSizesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AudioAlertsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer


End Class
