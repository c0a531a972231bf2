''' <summary>
''' Provides small string helpers that report failures in message boxes. buildEscapedString checks
''' that a path starts with a drive letter and a colon, then inserts a backslash after the first
''' character. DropString returns the trimmed text that follows a search string, and EnhancedSplit
''' splits on several delimiters while dropping blank pieces. Each helper handles its own errors by
''' showing a message box and returning a fallback value rather than throwing, and they share no
''' state.
''' </summary>
Module mdlStringSupport
    ''' <summary>
    ''' Returns False both after a successful build and after a failed colon check, and True only
    ''' when a runtime error reaches the handler, so False alone does not mean strNew was written. A
    ''' first character outside A to F only warns and does not stop the work.
    ''' </summary>
    Public Function buildEscapedString(ByVal strTemp As String, ByRef strNew As String) As Boolean
        Const myNameSpace As String = ""

        On Error GoTo ErrorHandler
        ' Mid returns an empty string for an empty input, which lands in Case Else and then also
        ' fails the colon check below.
        Select Case Mid(strTemp, 1, 1)
            Case "A", "B", "C", "D", "E", "F"
            Case Else
                MsgBox("WARNING: The first char, " & Chr(34) & Mid(strTemp, 1, 1) & _
                        Chr(34) & ", " & _
                        "of the string parameter is not a likely DRIVE letter between A nd F. This might indicate " & _
                        "an illegal Path variable." & vbCrLf & "The complete string is :" & vbCrLf & _
                        strTemp, MsgBoxStyle.Exclamation, "buildEscapedString")
        End Select

        If (Not (Mid(strTemp, 2, 1) = ":")) Then
            MsgBox("The second character in this string must be a " & Chr(34) & ":" & _
                   Chr(34) & ". The character that was found is:" & _
                   Chr(34) & Mid(strTemp, 2, 1) & Chr(34) & "." & vbCrLf & _
                   "The complete string evaluated is :" & vbCrLf & _
                    strTemp, MsgBoxStyle.Critical, "buildEscapedString")
            ' strNew is left as the caller passed it on this path.
            Exit Function
        End If
        'If this logic worked right then just return .
        strNew = Mid(strTemp, 1, 1) & "\" & Mid(strTemp, 2, Len(strTemp) - 1)
        ' Example: "C:\Temp" becomes "C" & "\" & ":\Temp", that is "C\:\Temp", and the return
        ' value stays False.
        Exit Function

ErrorHandler:
        ' Reached only through On Error. myNameSpace is a constant empty string here, so the
        ' report starts from Err.Description.
        buildEscapedString = True
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : " & vbCrLf & _
                   "buildEscapedString" & vbCrLf & _
                   myNameSpace, MsgBoxStyle.Exclamation, _
                   "buildEscapedString")
            Exit Function
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : " & vbCrLf & _
                    "buildEscapedString" & vbCrLf & _
                    Err.Description, MsgBoxStyle.Exclamation, _
                    "buildEscapedString")
            Exit Function
        End If
        ' ************************************************
        MsgBox("Error in procedure : " & vbCrLf & _
               "buildEscapedString" & vbCrLf, _
               MsgBoxStyle.Exclamation, _
               "buildEscapedString")
    End Function
    'Generic utility substring function
    Public Function DropString(ByVal strToProcess As String, _
                               ByVal strWhatToLookFor As String) As String
        ' Finds the first case-insensitive match of strWhatToLookFor and returns everything after
        ' it, trimmed. When there is no match or an error occurs, it shows a message box and
        ' returns strToProcess unchanged.
        Dim eThisError As Exception
        Dim myNameSpace As String = ""
        Dim intLoc As Integer
        Dim intNewLen As Integer
        Dim strReturn As String

        Try
            intLoc = strToProcess.IndexOf(strWhatToLookFor, StringComparison.OrdinalIgnoreCase)
            ' this could be done real quickly using substring and aguments
            ' (inside the IF statement)
            If (intLoc >= 0) Then
                ' Example: for "Server= abc " (12 chars) with "server=" found at 0, intNewLen is
                ' 12 - 7 = 5. The Substring starts at 7 and takes " abc ", and Trim gives "abc".
                ' An empty search string matches at 0, so the whole input comes back trimmed.
                intNewLen = strToProcess.Length - (intLoc + _
                            strWhatToLookFor.Length())
                strReturn = strToProcess.Substring(strToProcess.Length - _
                            intNewLen, intNewLen)
                strReturn = Trim(strReturn)
                Return strReturn
            End If
            myNameSpace = "String " & Chr(34) & strWhatToLookFor & Chr(34) & _
                " was not present in:" & Chr(34) & strToProcess & Chr(34)
            ' The not-found case is raised as an exception so it shares the Catch and message path
            ' with real errors.
            Throw New ApplicationException(" " & _
                         """DropString""" & " error." & myNameSpace)
        Catch ex As Exception
            eThisError = ex
            myNameSpace = eThisError.Message
        End Try

' Reached by falling out of the Catch. The found path has already returned, so only failures
' arrive here.
ErrorHandler:
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : DropString" & vbCrLf & myNameSpace, _
                        vbExclamation, "DropString")
            Return strToProcess
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : DropString" & vbCrLf & Err.Description, _
                    vbExclamation, "DropString")
            Return strToProcess
        End If
        ' ************************************************
        If (eThisError.Message <> "") Then
            MsgBox("Error in procedure : DropString" & vbCrLf & "This routine " & _
                   "got an error. The message returned is:" & vbCrLf & eThisError.Message, _
                   vbExclamation, "DropString")
            Return strToProcess
        End If
        ' ************************************************
DeepDoHickey:
        MsgBox("Error in procedure : DropString" & vbCrLf, _
                vbExclamation, "DropString")
        ' ************************************************
        Return strToProcess
    End Function
    ' ************************** EnhancedSplit() *************************************
    ' Splits a string on the given delimiters, trims each piece and
    ' leaves out the empty ones.
    Public Function EnhancedSplit(ByVal stringToSplit As String, ByVal delimiters As Char()) As String()
        Const myNameSpace As String = ""

        On Error GoTo ErrorHandler
#Region "Return the Array of Strings As built by Visual Basic.Net"
        ' An empty delimiters array makes String.Split break on white space instead.
        Dim pieces() As String = stringToSplit.Split(delimiters)
#End Region

#Region "Now convert the array into something to send back for Error Checking"
        Dim splitStrings As ArrayList = New ArrayList()

        For Each piece As String In pieces
            ' Emptiness is tested after Trim, so a piece made only of spaces is left out too.
            ' For example, "a, ,b" split on "," gives "a" and "b".
            If piece.Trim() <> String.Empty Then
                splitStrings.Add(piece.Trim())
            End If
        Next

        ' An input with no non-blank pieces, such as "" or ", ,", gives an empty array rather than
        ' Nothing.
        Return CType(splitStrings.ToArray(GetType(String)), String())
#End Region

' A Nothing stringToSplit fails at the Split call and lands here, and after the message box the
' function returns Nothing.
ErrorHandler:
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : EnhancedSplit" & vbCrLf & myNameSpace, _
                     vbExclamation, "EnhancedSplit")
            Exit Function
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : EnhancedSplit" & vbCrLf & Err.Description, _
                    vbExclamation, "EnhancedSplit")
            Exit Function
        End If
        ' ************************************************
        MsgBox("Error in procedure : EnhancedSplit" & vbCrLf, _
                vbExclamation, "EnhancedSplit")
        ' ************************************************
    End Function

End Module
