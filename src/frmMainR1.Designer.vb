<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainR1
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsTrialvsnShortTimeProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabOptions = New System.Windows.Forms.TabPage()
        Me.chkShowAllTabs = New System.Windows.Forms.CheckBox()
        Me.TabGraphs = New System.Windows.Forms.TabPage()
        Me.TabGauges = New System.Windows.Forms.TabPage()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslLabel1, Me.tsProgressBar, Me.tsTrialvsnShortTimeProgressBar})
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabOptions)
        Me.TabControl.Controls.Add(Me.TabGraphs)
        Me.TabControl.Controls.Add(Me.TabGauges)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabOptions
        '
        Me.TabOptions.Controls.Add(Me.chkShowAllTabs)
        Me.TabOptions.Name = "TabOptions"
        Me.TabOptions.Text = "Options"
        '
        'chkShowAllTabs
        '
        Me.chkShowAllTabs.AutoSize = True
        Me.chkShowAllTabs.Location = New System.Drawing.Point(8, 8)
        Me.chkShowAllTabs.Text = "Show all tabs"
        '
        'TabGraphs
        '
        Me.TabGraphs.Name = "TabGraphs"
        Me.TabGraphs.Text = "Graphs"
        '
        'TabGauges
        '
        Me.TabGauges.Name = "TabGauges"
        Me.TabGauges.Text = "Gauges"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 100
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 10000
        '
        'frmMainR1
        '
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Text = "PerfMonVBWinFormsClient"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabOptions.ResumeLayout(False)
        Me.TabOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsTrialvsnShortTimeProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabOptions As System.Windows.Forms.TabPage
    Friend WithEvents chkShowAllTabs As System.Windows.Forms.CheckBox
    Friend WithEvents TabGraphs As System.Windows.Forms.TabPage
    Friend WithEvents TabGauges As System.Windows.Forms.TabPage
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

End Class
