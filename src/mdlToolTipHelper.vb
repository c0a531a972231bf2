''' <summary>
''' Creates the two shared ToolTip objects the program uses, g_toolTip for short hints and
''' g_ToolTipActiveTasks for longer-lived ones. ToolTipHelper must run before either is used, since
''' both stay Nothing until then, and each call replaces both with new instances.
''' </summary>
Module mdlToolTipHelper
    Public g_toolTip As ToolTip
    Public g_ToolTipActiveTasks As ToolTip
#Region "Put in status bar updates using tooltips!"
    Public Sub ToolTipHelper()
        ' **************** Method Specific Declarations **********************************************
        ' VB Standard Error Handler Declarations
        Const myNameSpace As String = ""

        '**********************************************************************************************
        On Error GoTo ErrorHandler
        '**********************************************************************************************

        g_toolTip = New ToolTip
        ' Delays are in milliseconds: this tip appears after half a second and hides after 5
        ' seconds.
        g_toolTip.AutoPopDelay = 5000
        g_toolTip.InitialDelay = 500
        g_toolTip.ReshowDelay = 100
        g_toolTip.ShowAlways = True

        g_ToolTipActiveTasks = New ToolTip
        ' This tip stays up for 60 seconds, and moving to another control waits 10 seconds before
        ' the next tip shows.
        g_ToolTipActiveTasks.AutoPopDelay = 60000
        g_ToolTipActiveTasks.InitialDelay = 500
        g_ToolTipActiveTasks.ReshowDelay = 10000
        g_ToolTipActiveTasks.ShowAlways = True

        Exit Sub

ErrorHandler:
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : ToolTipHelper" & vbCrLf & myNameSpace, _
                     vbExclamation, "ToolTipHelper")
            Exit Sub
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : ToolTipHelper" & vbCrLf & Err.Description, _
                    vbExclamation, "ToolTipHelper")
            Exit Sub
        End If
        ' ************************************************
        MsgBox("Error in procedure : ToolTipHelper" & vbCrLf, _
                vbExclamation, "ToolTipHelper")
        ' ************************************************
    End Sub

#End Region
End Module
