' Drives two progress bars on the main form's status strip. StatusBarInit sets up a general bar
' that ProgressBarUpdate then moves back and forth between 0 and 100. ShortTestStatusBarInit fills
' a second bar that ShortTestProgressBarUpdate drains, writing the remaining time of a five-minute
' span into the status strip's tooltip. Each init routine must run before its update routine,
' because the updates rely on the range, step and value set there. Every routine catches its own
' exception and reports it in a message box instead of passing it on, and Option Strict Off lets
' the Double results of the step and seconds arithmetic be stored in Integer properties and
' variables.
Option Strict Off
Option Explicit On

Module mdlStatusBar
    ''' <summary>
    ''' Prepares the general bar and its label, and has to run before ProgressBarUpdate, whose
    ''' direction test depends on the Maximum set here.
    ''' </summary>
    Public Sub StatusBarInit()
        Dim eThisError As Exception
        Dim myNameSpace As String = ""

        Try
            ' ************************************************
            frmMainR1.tsProgressBar.Minimum = 0
            frmMainR1.tsProgressBar.Maximum = 100
            ' With a range of 100 and a step of 5, the bar crosses from one end to the other in 20
            ' calls to ProgressBarUpdate.
            frmMainR1.tsProgressBar.Step = 5
            frmMainR1.tsslLabel1.Text = "Performance Doctor: "
            ' Spring lets the label take whatever width of the strip the other items leave.
            frmMainR1.tsslLabel1.Spring = True
            frmMainR1.tsslLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            ' ************************************************
            If (1 = 0) Then
                Throw New ApplicationException(" " & _
                             """StatusBarInit""" & " error.")
            End If
        Catch ex As Exception
            eThisError = ex
            ' myNameSpace is still empty on this path, so the report below falls through to its
            ' later checks.
            GoTo ErrorHandler
        End Try

        Exit Sub

' Shows exactly one message box, built from the first non-empty source among myNameSpace,
' Err.Description and the caught exception's message. The bare message at the end runs only when
' all three are empty, and the other routines in this module follow the same order.
ErrorHandler:
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : StatusBarInit" & vbCrLf & myNameSpace, _
                vbExclamation, "StatusBarInit")
            Exit Sub
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : StatusBarInit" & vbCrLf & Err.Description, _
                    vbExclamation, "StatusBarInit")
            Exit Sub
        End If
        ' ************************************************
        If (eThisError.Message <> "") Then
            MsgBox("Error in procedure : StatusBarInit" & vbCrLf & "This routine " & _
                   "got an error. The message returned is:" & vbCrLf & eThisError.Message, _
                   vbExclamation, "StatusBarInit")
            Exit Sub
        End If
        ' ************************************************
DeepDoHickey:
        MsgBox("Error in procedure : StatusBarInit" & vbCrLf, _
                vbExclamation, "StatusBarInit")
    End Sub
    ''' <summary>
    ''' Moves the general bar one step, and reverses its direction whenever the current value is a
    ''' whole multiple of Maximum, which within the 0 to 100 range from StatusBarInit means 0 or
    ''' 100.
    ''' </summary>
    Public Sub ProgressBarUpdate()
        Dim eThisError As Exception
        Dim myNameSpace As String = ""
        Dim srcProbar As ToolStripProgressBar

        Try
            ' Get a reference to the ToolStripProgressBar
            srcProbar = frmMainR1.tsProgressBar
            ' If the value of the progress bar has reached
            ' the maximum value, reverse the Step direction
            If (srcProbar.Value Mod srcProbar.Maximum = 0) Then
                ' Example with step 5: at 100 the step becomes -5, so the next calls give 95, 90
                ' and so on down to 0, where it flips back to 5. PerformStep keeps the value
                ' inside Minimum and Maximum, and a Maximum of 0 makes the Mod above throw, which
                ' the Catch reports.
                srcProbar.Step = -srcProbar.Step
            End If

            ' Increment the ToolStripProgressBar
            srcProbar.PerformStep()
            srcProbar = Nothing
            ' **********************************************
            If (1 = 0) Then
                myNameSpace = "XXXXXXXXXXXXXXXXXXXXXXX"
                Throw New ApplicationException(" " & _
                             """ProgressBarUpdate""" & " error." & _
                             myNameSpace)
            End If
        Catch ex As Exception
            eThisError = ex
            ' Copying the message here makes the report take its first branch and show the
            ' exception text directly.
            myNameSpace = eThisError.Message
            GoTo ErrorHandler
        End Try

        Exit Sub

ErrorHandler:
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : ProgressBarUpdate" & vbCrLf & myNameSpace, _
                vbExclamation, "ProgressBarUpdate")
            Exit Sub
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : ProgressBarUpdate" & vbCrLf & Err.Description, _
                    vbExclamation, "ProgressBarUpdate")
            Exit Sub
        End If
        ' ************************************************
        If (eThisError.Message <> "") Then
            MsgBox("Error in procedure : ProgressBarUpdate" & vbCrLf & "This routine " & _
                   "got an error. The message returned is:" & vbCrLf & eThisError.Message, _
                   vbExclamation, "ProgressBarUpdate")
            Exit Sub
        End If
        ' ************************************************
DeepDoHickey:
        MsgBox("Error in procedure : ProgressBarUpdate" & vbCrLf, _
                vbExclamation, "ProgressBarUpdate")
    End Sub
    ''' <summary>
    ''' Fills the trial bar to 100 and gives it a negative step, so each ShortTestProgressBarUpdate
    ''' call drains it. The starting text of five minutes is put on the status strip's tooltip and
    ''' also handed back through strTimeRemaining.
    ''' </summary>
    Public Sub ShortTestStatusBarInit(ByRef strTimeRemaining As String)
        Dim eThisError As Exception
        Dim myNameSpace As String = ""
        Dim ToolTipProgressBar As ToolStripProgressBar

        Try
            ' *********************************************************************************
            ToolTipProgressBar = frmMainR1.tsTrialvsnShortTimeProgressBar
            ToolTipProgressBar.Minimum = 0
            ToolTipProgressBar.Maximum = 100
            ' -100 / 30 is the Double -3.33..., which conversion to the Integer Step rounds to -3.
            ' The bar therefore drops 3 per update and reaches 0 on the 34th call, held there by
            ' Minimum.
            ToolTipProgressBar.Step = -ToolTipProgressBar.Maximum / 30
            ' Starting at Maximum means the first update reports just under five minutes.
            ToolTipProgressBar.Value = ToolTipProgressBar.Maximum
            ToolTipProgressBar = Nothing
            'Now create the string to output
            'Every time it increments by 300/30 = 10 seconds
            'I could just say that like this: 300/30 = 10 seconds per STEP but the math
            'just makes it easier to explain.
            strTimeRemaining = 5.ToString & " Minutes and " & 0.ToString & " seconds"
            ' The tooltip is attached to the whole status strip, so hovering anywhere on it shows
            ' the text.
            frmMainR1.ToolTip1.SetToolTip(frmMainR1.StatusStrip1, strTimeRemaining)
            ' *********************************************************************************
            ' ************************************************
            If (1 = 0) Then
                Throw New ApplicationException(" " & _
                             """ShortTestStatusBarInit""" & " error.")
            End If
        Catch ex As Exception
            eThisError = ex
            GoTo ErrorHandler
        End Try

        Exit Sub

ErrorHandler:
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : ShortTestStatusBarInit" & vbCrLf & myNameSpace, _
                     vbExclamation, "ShortTestStatusBarInit")
            Exit Sub
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : ShortTestStatusBarInit" & vbCrLf & Err.Description, _
                    vbExclamation, "ShortTestStatusBarInit")
            Exit Sub
        End If
        ' ************************************************
        If (eThisError.Message <> "") Then
            MsgBox("Error in procedure : ShortTestStatusBarInit" & vbCrLf & "This routine " & _
                   "got an error. The message returned is:" & vbCrLf & eThisError.Message, _
                   vbExclamation, "ShortTestStatusBarInit")
            Exit Sub
        End If
        ' ************************************************
DeepDoHickey:
        MsgBox("Error in procedure : ShortTestStatusBarInit" & vbCrLf, _
                vbExclamation, "ShortTestStatusBarInit")
    End Sub
    ''' <summary>
    ''' Steps the trial bar down and turns the fraction still filled into seconds of a 300-second
    ''' span for the tooltip. It relies on ShortTestStatusBarInit having set the negative step and
    ''' the full starting value.
    ''' </summary>
    Public Sub ShortTestProgressBarUpdate()
        Dim eThisError As Exception
        Dim myNameSpace As String = ""
        Dim ToolTipProgressBar As ToolStripProgressBar
        Dim strTemp As String
        Dim intTotalSeconds As Integer

        Try
            ' ***********************************************************
            ' Increment the ToolStripProgressBar
            ToolTipProgressBar = frmMainR1.tsTrialvsnShortTimeProgressBar
            ToolTipProgressBar.PerformStep()
            ' Every time it increments by 300/30 = 10 seconds
            ' I could just say that like this: 300/30 = 10 seconds per STEP but the math
            ' just makes it easier to explain.
            intTotalSeconds = (ToolTipProgressBar.Value / ToolTipProgressBar.Maximum * 300)
            strTemp = (intTotalSeconds \ 60).ToString & " Minutes and " & _
                      (intTotalSeconds Mod 60).ToString & " seconds remaining in this trial execution"
            frmMainR1.ToolTip1.SetToolTip(frmMainR1.StatusStrip1, strTemp)
            ToolTipProgressBar = Nothing
            ' ************************************************
        Catch ex As Exception
            eThisError = ex
            ' As in ProgressBarUpdate, the message goes into myNameSpace so the report shows it
            ' first.
            myNameSpace = eThisError.Message
            GoTo ErrorHandler
        End Try

        Exit Sub

ErrorHandler:
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : ShortTestProgressBarUpdate" & vbCrLf & myNameSpace, _
                     vbExclamation, "ShortTestProgressBarUpdate")
            Exit Sub
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : ShortTestProgressBarUpdate" & vbCrLf & Err.Description, _
                    vbExclamation, "ShortTestProgressBarUpdate")
            Exit Sub
        End If
        ' ************************************************
        If (eThisError.Message <> "") Then
            MsgBox("Error in procedure : ShortTestProgressBarUpdate" & _
                   vbCrLf & "This routine " & _
                   "got an error. The message returned is:" & _
                   vbCrLf & eThisError.Message, _
                   vbExclamation, "ShortTestProgressBarUpdate")
            Exit Sub
        End If
        ' ************************************************
DeepDoHickey:
        MsgBox("Error in procedure : ShortTestProgressBarUpdate" & vbCrLf, _
                vbExclamation, "ShortTestProgressBarUpdate")
    End Sub
End Module
