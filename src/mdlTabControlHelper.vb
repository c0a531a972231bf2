''' <summary>
''' Both routines work on the default instance of frmMainR1 and keep the removed pages in its
''' colRemovedTabs, keyed by page Name.
''' </summary>
Module mdlTabControlHelper
    ' These procedures suppress showing tabs, so only the tabs
    ' that are used are shown, and restore them again from the
    ' collection of removed tabs.

    Public Sub HideTabs()
        ' **************** Method Specific Declarations ***********************************************
        ' VB Standard Error Handler Declarations
        Const myNameSpace As String = ""
        Dim testTabControl As System.Windows.Forms.TabControl
        Dim collTabPages As TabControl.TabPageCollection
        Dim TabPage As System.Windows.Forms.TabPage
        Dim strTabText As String

        On Error GoTo ErrorHandler
        '**********************************************************************************************
        ' assign a reference to the  form to create variables
        Dim frmThisForm As frmMainR1 = frmMainR1
        ' assign the reference for the tabs
        testTabControl = frmThisForm.TabControl
        ' assign the reference for the tab collection
        collTabPages = testTabControl.TabPages
        '*********************************************************************************************

        ' Hide all tabs except for Options which we use to select tables in a data grid view. 
#Region "Hide tabs that aren't being used"
        ' Each page is added to colRemovedTabs before it leaves the control. If Add fails because
        ' the key is already present, the handler ends the loop and that page stays visible.
        For Each TabPage In New ArrayList(collTabPages)
            ' *********************************************************
            ' Convert how we access the common strings to upper case so I don't keep mixing-up the case.
            strTabText = TabPage.Name.ToUpper()
            ' *****************************************************

            If (Not (strTabText = "TABOPTIONS")) Then
                ' *****************************************************
                ' Build a collection that will allow us to hide the tabs and expose them 
                ' VERY Quickly. We save the tab object with it's name
                ' then remove it. The name of the Page is the only info we need to
                ' blow them away and get them back again!
                frmThisForm.colRemovedTabs.Add(TabPage, TabPage.Name)
                ' Get Rid of the tab(s) that are not used in Free Version
                testTabControl.Controls.Remove(TabPage)
            End If
        Next
#End Region
        ' *****************************************************

        Exit Sub
ErrorHandler:
        ' *****************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : HideTabs" & vbCrLf & myNameSpace, _
                     vbExclamation, "HideTabs")
            Exit Sub
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : HideTabs" & vbCrLf & Err.Description, _
                    vbExclamation, "HideTabs")
            Exit Sub
        End If
        ' *****************************************************
        MsgBox("Error in procedure : HideTabs" & vbCrLf, _
                vbExclamation, "HideTabs")
        ' *****************************************************
        Exit Sub
    End Sub
    ''' <summary>
    ''' Puts back every page held in colRemovedTabs and empties the collection, so HideTabs can run
    ''' again later.
    ''' </summary>
    Public Sub UnhideTabs()
        ' **************** Method Specific Declarations **********************************************
        ' VB Standard Error Handler Declarations
        Const myNameSpace As String = ""
        Dim testTabControl As System.Windows.Forms.TabControl
        Dim collTabPages As TabControl.TabPageCollection
        Dim TabPage As System.Windows.Forms.TabPage

        ' TabPages.Add appends, so restored pages come after the pages still showing, in the order
        ' they were hidden rather than in their original positions. Each page is then removed from
        ' colRemovedTabs by its Name, which must not have changed since HideTabs.
        On Error GoTo ErrorHandler
        '*********************************************************************************************
        ' assign a reference to the  form to create variables
        Dim frmThisForm As frmMainR1 = frmMainR1
        ' assign the reference for the tabs
        testTabControl = frmThisForm.TabControl
        ' assign the reference for the tab collection
        collTabPages = testTabControl.TabPages
        '**********************************************************************************************

#Region "Restore the tabs that were hidden"
        ' *****************************************************
        ' Restore every tab that was stored in the collection of removed tabs.
        For Each TabPage In frmThisForm.colRemovedTabs
            ' *****************************************************
            frmThisForm.TabControl.TabPages.Add(TabPage)
            ' *************************************************************************************

            ' *****************************************************
            ' remove the tab now that it has been "lookedup" and re-added to the collection
            frmThisForm.colRemovedTabs.Remove(TabPage.Name)
        Next
#End Region

        Exit Sub

ErrorHandler:
        ' ************************************************
        If (Not (myNameSpace = "")) Then
            MsgBox("Error in procedure : UnhideTabs" & vbCrLf & myNameSpace, _
                     vbExclamation, "UnhideTabs")
            Exit Sub
        End If
        ' ************************************************
        If (Err.Description <> "") Then
            MsgBox("Error in procedure : UnhideTabs" & vbCrLf & Err.Description, _
                    vbExclamation, "UnhideTabs")
            Exit Sub
        End If
        ' ************************************************
        MsgBox("Error in procedure : UnhideTabs" & vbCrLf, _
                vbExclamation, "UnhideTabs")
        ' ************************************************
    End Sub
End Module
