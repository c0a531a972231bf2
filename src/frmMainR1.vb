''' <summary>
''' Main form that, on load, sets up tooltips, the status strip and the trial countdown, then hides
''' tabs. Two timers each advance one status-strip bar. A checkbox switches between showing all tabs
''' and hiding them again, and colRemovedTabs holds the pages that are taken out.
''' </summary>
Public Class frmMainR1
    ''' <summary>
    ''' The tests expect this to be empty after all tabs are shown and to hold two pages after they
    ''' are hidden again.
    ''' </summary>
    Public colRemovedTabs As New Collection

    Private Sub frmMainR1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strTimeRemaining As String = ""

        ToolTipHelper()
        StatusBarInit()
        ShortTestStatusBarInit(strTimeRemaining)
        ' Runs after the status strip setup, leaving only the options tab visible.
        HideTabs()
    End Sub

    ' The activity bar moves one step every 100 ms.
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ProgressBarUpdate()
    End Sub

    ' The trial bar counts down one step every 10 seconds.
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ShortTestProgressBarUpdate()
    End Sub

    Private Sub chkShowAllTabs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAllTabs.CheckedChanged
        If chkShowAllTabs.Checked Then
            UnhideTabs()
        Else
            HideTabs()
        End If
    End Sub
End Class
