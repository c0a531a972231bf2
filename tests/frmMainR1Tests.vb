' Every test starts from a freshly shown default instance, as the program starts it.
Public Class frmMainR1Tests
    Private ReadOnly form As frmMainR1

    Public Sub New()
        ' Clearing the default instance makes the next access create a new form, so no state
        ' carries over between tests.
        Global.PerfMonVBWinFormsClient.My.MyProject.Forms.frmMainR1 = Nothing
        form = Global.PerfMonVBWinFormsClient.My.MyProject.Forms.frmMainR1
        ' Both timers are stopped so that ticks cannot move the bars while assertions run; the
        ' tests call the update routines directly.
        form.Timer1.Enabled = False
        form.Timer2.Enabled = False
        ' Show raises Load, which runs all of the form's setup.
        form.Show()
    End Sub

    <Fact>
    Public Sub LoadLeavesOptionsTabAndStartsTheStatusStrip()
        Assert.Equal(New String() {"TabOptions"}, form.TabControl.TabPages.Cast(Of System.Windows.Forms.TabPage).Select(Function(p) p.Name).ToArray())
        Assert.Equal("Performance Doctor: ", form.tsslLabel1.Text)
        Assert.Equal(100, form.tsTrialvsnShortTimeProgressBar.Value)
        Assert.Equal("5 Minutes and 0 seconds", form.ToolTip1.GetToolTip(form.StatusStrip1))
        Assert.Equal(5000, g_toolTip.AutoPopDelay)
    End Sub

    <Fact>
    Public Sub ActivityBarClimbsToMaximumAndTurnsBack()
        Dim bar = form.tsProgressBar
        ' Twenty-one steps reach the maximum of 100. The twenty-second step drops to 95, which
        ' shows that the bar reverses direction at the top.
        For i = 1 To 21
            ProgressBarUpdate()
        Next
        Assert.Equal(100, bar.Value)
        ProgressBarUpdate()
        Assert.Equal(95, bar.Value)
    End Sub

    <Fact>
    Public Sub TrialCountdownStepsDownAndStopsAtZero()
        ' One step moves the bar from 100 to 97 and the remaining time from 5:00 to 4:51.
        ShortTestProgressBarUpdate()
        Assert.Equal(97, form.tsTrialvsnShortTimeProgressBar.Value)
        Assert.Equal("4 Minutes and 51 seconds remaining in this trial execution", form.ToolTip1.GetToolTip(form.StatusStrip1))
        ' Forty more steps of 3 would pass zero, so the two asserts below show that both the bar
        ' and the time stop at zero.
        For i = 1 To 40
            ShortTestProgressBarUpdate()
        Next
        Assert.Equal(0, form.tsTrialvsnShortTimeProgressBar.Value)
        Assert.Equal("0 Minutes and 0 seconds remaining in this trial execution", form.ToolTip1.GetToolTip(form.StatusStrip1))
    End Sub

    <Fact>
    Public Sub ShowAllTabsBringsBackAndHidesThePages()
        ' Setting Checked raises CheckedChanged, which restores the two removed pages.
        form.chkShowAllTabs.Checked = True
        Assert.Equal(3, form.TabControl.TabPages.Count)
        Assert.Equal(0, form.colRemovedTabs.Count)
        form.chkShowAllTabs.Checked = False
        Assert.Equal(1, form.TabControl.TabPages.Count)
        Assert.Equal(2, form.colRemovedTabs.Count)
    End Sub
End Class
