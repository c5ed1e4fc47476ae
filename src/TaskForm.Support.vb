' Supports the task form by exchanging named values and tables with the backend through objRfW and
' running backend methods on named objects. CallFunction is the guarded entry most helpers use: it
' blocks nested calls and runs the method. When the backend sets Method-command to 4 or 7, it asks
' the user to confirm and runs the method again. The other helpers set request values first, make
' the call, then read result tables such as fmtSccTypeList or AsDbBrowseAtrTask to fill combo
' boxes. The information helpers move four kinds of text between the shared txtInformation box and
' cached variables. The wait counter lets StartWait and EndWait nest.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class TaskForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only SetListToHandle writes it in this code, and it passes the value to FillComboList as the
    ''' SccItemName whose list fills cmbHandle.
    ''' </summary>
    Private curHandle As String         ' Current handle type: the list the handler is chosen from

    ' -------------------------------------------------------------------------
    '   CallFunction() ----------------------------------------------------------
    '      This function will dispolay a non-fatak error pop-up if the system 
    '      notifies this by passing a method-command value of 4 or 7. When the OK
    '      button is pressed once, the system is notified and will pass an
    '      additional (S)URE value of 5 to the call. When evaluating the result
    '      we must distinguish between No and Cancel which otherwise are 
    '      identical in their result value of 0.
    ' -------------------------------------------------------------------------
    Public Function CallFunction(ByVal methodName As String, ByVal objectName As String, Optional ByVal callingObject As String = "") As YesNoCancel
		Dim nResult As Integer

		' A call made while another is still running, for example from an event raised while the
		' confirmation box is open, returns No and only sets ErrorText; it never reaches the
		' backend.
		If bCallFunction Then
            objRfW.SetValue("ErrorText", "busy doing SURE function, please wait")
			CallFunction = YesNoCancel.No
		Else
			' The flag is set before the first backend call so that the confirmation dialog and
			' the second call are covered as well; it is cleared only after both have finished.
			bCallFunction = True
            nResult = objRfW.MethodForObject(methodName, objectName, callingObject)

            ' Any positive backend result counts as Yes and zero or below counts as No, so Cancel
            ' can only come from the dialog below.
            If nResult > 0 Then
                CallFunction = YesNoCancel.Yes
            Else
                CallFunction = YesNoCancel.No
            End If
            ' The backend asks for confirmation through the Method-command value, which is read
            ' after the first call; with Or both sides are evaluated, so GetInt runs twice.
            If Me.GetInt("Method-command") = 4 Or Me.GetInt("Method-command") = 7 Then
                ' DefaultButton2 makes Cancel the default button, so pressing Enter declines; only
                ' an explicit OK reruns the method.
                If MsgBox(Me.GetErrorText(), _
                  VB.MsgBoxStyle.OKCancel + VB.MsgBoxStyle.Critical + VB.MsgBoxStyle.DefaultButton2, _
                  "SURE verification required") = MsgBoxResult.Ok Then
                    ' The same method, object and caller are sent again, and the second result
                    ' replaces the one from the first call.
                    Me.PutInt("Method-command", 5)
                    nResult = objRfW.MethodForObject(methodName, objectName, callingObject)

                    If nResult > 0 Then
                        CallFunction = YesNoCancel.Yes
                    Else
                        CallFunction = YesNoCancel.No
                    End If
                Else
                    ' Cancel stays separate from No so callers can tell a declined confirmation
                    ' from a failed call; GetIniSetting, for example, turns both into an empty
                    ' string.
                    CallFunction = YesNoCancel.Cancel
                End If
            End If
			bCallFunction = False
		End If
	End Function

    ' -----------------------------------------------------------------------
    '   Attach all (old) todo tasks to the Browse function
    ' -----------------------------------------------------------------------
    Public Function GetToDo() As Boolean
        objRfW.SetValue("BrowseOptionEx-S", New String("N"c, 32))
        objRfW.SetValue("BrowseOption-S", New String("N"c, 32))
        objRfW.SetValue("BrowseName", "")
        objRfW.SetValue("BrowseType", "TASKTODO")
        ' Because this goes through CallFunction, a busy nested call or a declined confirmation
        ' also gives False; FillComboToDo reads the resulting rows from AsDbBrowseAtrTask.
        GetToDo = (Me.CallFunction("_val_AsDbTaskAtr", "Task", "complete") = YesNoCancel.Yes)
    End Function
    ' -----------------------------------------------------------------------
    '   Execute a (pre-defined) macro to get the todo list for the current user
    ' -----------------------------------------------------------------------
    Public Function ExecuteMacro(ByVal queryText As String) As Boolean
        objRfW.SetValue("ShowAllFiles", "N")
        ' The query is cut into nine 72-character slices: Text_1 holds characters 1-72, Text_2
        ' holds 73-144 and so on up to Text_9 with 577-648. Anything past 648 is dropped, and Mid
        ' past the end gives "", so a 100-character query fills Text_1 with 72 characters, Text_2
        ' with 28 and leaves the rest empty.
        objRfW.SetValue("Text_1", VB.Left(queryText, 72))
        objRfW.SetValue("Text_2", Mid(queryText, 73, 72))
        objRfW.SetValue("Text_3", Mid(queryText, 145, 72))
        objRfW.SetValue("Text_4", Mid(queryText, 217, 72))
        objRfW.SetValue("Text_5", Mid(queryText, 289, 72))
        objRfW.SetValue("Text_6", Mid(queryText, 361, 72))
        objRfW.SetValue("Text_7", Mid(queryText, 433, 72))
        objRfW.SetValue("Text_8", Mid(queryText, 505, 72))
        objRfW.SetValue("Text_9", Mid(queryText, 577, 72))

        objRfW.SetValue("BrowseId", "2")
        objRfW.SetValue("QueryLimit", "")
        objRfW.SetValue("BrowseOption-S", New String("N"c, 32))
        objRfW.SetValue("BrowseOptionEx-S", New String("N"c, 32))
        ' This calls MethodForObject directly, so it skips CallFunction's busy flag and
        ' confirmation dialog; FillComboListFromMacro reads the rows from AsDbBrowseAtrTask.
        ExecuteMacro = (objRfW.MethodForObject("_tsk_br_Query", "Task", "complete") > 0)
    End Function

	' #########################################################################
    '   High level (SURE) functions
    ' #########################################################################
    ' -----------------------------------------------------------------------
    '   Get a rray of all items, e.g. all database names
    ' -----------------------------------------------------------------------
    Public Function GetItemArray(ByRef arr As String(), ByVal itemName As String) As Boolean
        ' True only when the backend call succeeds and returns at least one row; otherwise arr is
        ' returned as it was passed in, not resized.
        Dim bDone As Boolean = False
        Dim nSize As Integer
        Dim nIndex As Integer

        objRfW.SetValue("SccItemName", itemName)
        ' This is a direct backend call with no CallFunction guard or confirmation handling.
        If objRfW.MethodForObject("SccGetTypeList", "SCC", "") > 0 Then
            nSize = objRfW.GetTabOccurs("fmtSccTypeList")
            If nSize > 0 Then
                ' ReDim without Preserve drops the old contents and sizes the array to exactly the
                ' row count, indexed from zero.
                ReDim arr(nSize - 1)
                For nIndex = 0 To nSize - 1
                    arr(nIndex) = objRfW.GetTabValue("fmtSccTypeList", "SccItemName", nIndex, False)
                Next nIndex
                bDone = True
            End If
        End If
        GetItemArray = bDone
    End Function
    ' -----------------------------------------------------------------------
    '   Get client dependant variable from the ini file(s)
    '      be sure to set defaults for all variables used!
    ' -----------------------------------------------------------------------
    Public Function GetIniSetting(ByVal section As String, ByVal key As String) As String
        ' Section and key travel as named values; any outcome other than Yes (failure, busy or
        ' cancel) returns "", the same as a missing key.
        Me.PutString("SccIniSection", section)
        Me.PutString("SccIniKey", key)
        If CallFunction("SccGetIniValue", "SCC") = YesNoCancel.Yes Then
            GetIniSetting = Me.GetString("SccIniValue")
        Else
            GetIniSetting = ""
        End If
    End Function
    Public Function GetDownloadDir() As String
        Dim fileSystem As Object
        ' The result is cached in downloadDir. After the first run it always ends in a backslash,
        ' so it is never empty again and the ini lookup happens only once.
        If downloadDir = "" Then
            downloadDir = GetIniSetting("SURE", "DOWNLOAD")
            If downloadDir = "" Then
                ' This falls back to the FileSystemObject special folder 2, the temporary folder;
                ' it is late-bound, which Option Strict Off allows, and the folder object's
                ' default value (its path) is stored.
                fileSystem = CreateObject("Scripting.FileSystemObject")
                downloadDir = fileSystem.GetSpecialFolder(2)
                fileSystem = Nothing
            End If
            ' A trailing backslash is added so callers can append a file name directly, e.g.
            ' "C:\Temp" becomes "C:\Temp\".
            If VB.Right(downloadDir, 1) <> "\" Then
                downloadDir = downloadDir & "\"
            End If
        End If
        GetDownloadDir = downloadDir
    End Function

    ' #########################################################################
    '   Low level functions
    ' #########################################################################
    ' ___________________________________________________________________________
    '   GetToken     ----------------------------------------------------------
    '   Get next token of a ';' separated string
    ' ___________________________________________________________________________
    '
    Private Function GetToken(ByRef s As String) As String
        Dim nPos As Integer

        ' Consumes s ByRef: "a;b;c" returns "a" and leaves "b;c"; with no ';' the whole string is
        ' returned and s is emptied, so repeated calls end with "" on an empty input.
        nPos = InStr(s, ";")
        If nPos = 0 Then
            GetToken = s
            s = ""
        Else
            GetToken = VB.Left(s, nPos - 1)
            s = Mid(s, nPos + 1)
        End If
    End Function

    ' -----------------------------------------------------------------------
    '   ValidFileName          ------------------------------------------------
    '      Return 'taskName' with all invalid characters replaced by underscore.
    ' -----------------------------------------------------------------------
    Public Function ValidFileName(ByVal taskName As String) As String
        Dim s As String
        Dim valid As String
        Dim c As String

        ' Walks the name one character at a time. The allowed set is tested in upper case, so
        ' lowercase letters pass and keep their case; everything else, including spaces and '/',
        ' becomes '_'. So "My task/1" gives "My_task_1", and the length never changes.
        s = taskName
        valid = ""
        While s <> ""
            c = VB.Left(s, 1)
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789!@#$()_-{}[]',.", UCase(c)) > 0 Then
                valid = valid & c
            Else
                valid = valid & "_"
            End If
            s = Mid(s, 2)
        End While
        ValidFileName = valid
    End Function
    '   GetTaskVariableFields         -------------------------------------------
    '      Return number of fields in fmtTaskVariable without trailing unused
    ' -----------------------------------------------------------------------
    ' ---------------------------------------------------------------------------
    Public Sub GetTaskVariableFields()
        ' The result of the open call is not examined; the table size is read afterwards
        ' regardless.
        Me.CallFunction("cfgOpenNoKey", "RisTaskOption")
        nTaskVarFields = Me.GetTabSize("fmtTaskVariable")  ' This includes trailing unused rows

        If nTaskVarFields > 0 Then
            ' Counts down from the end while the last row's TaskVarName is empty; e.g. a size of
            ' 10 with rows 7-9 blank gives 7, and blank rows in the middle are kept.
            While nTaskVarFields > 0 And Me.GetTabString("fmtTaskVariable", nTaskVarFields - 1, "TaskVarName") = ""
                nTaskVarFields = nTaskVarFields - 1  ' Remove trailing unused blank lines
            End While
        End If
    End Sub

	' #########################################################################
    '   Support functions start here
    ' #########################################################################
    ' ___________________________________________________________________________
    '   LoadSetComboIndex  ----------------------------------------------------------
    ' ___________________________________________________________________________
    '
    Public Sub LoadSetComboIndex(ByRef box As System.Windows.Forms.ComboBox, ByVal valu As String)
        ' The Tag records how the box was filled. Initial replaces the items with the single value
        ' and enables the box, Manual leaves the box untouched, and Loaded or any other tag
        ' selects the matching item.
        Select Case box.Tag
            Case CBTag_Initial
                FillComboListSingleValue(box, valu, True)
            Case CBTag_Manual
            Case CBTag_Loaded
                SetComboIndex(box, valu)
            Case Else
                SetComboIndex(box, valu)
        End Select
    End Sub
    ' ___________________________________________________________________________
    '   FillComboList   ----------------------------------------------------------
    '   Fill the given list with all 'itemName' from the database with append to
    '   current text box value.
    '   Enable the box if 'bEnabled' is true.
    '   If requested, start with an empty item as devault
    ' ___________________________________________________________________________
    '
    Public Sub FillComboList(ByRef box As System.Windows.Forms.ComboBox, ByVal itemName As String, ByVal bEnabled As Boolean, ByVal addEmpty As Boolean)
        Dim s As String
        Dim oldText As String
        Dim nbItems As Integer
        Dim nItem As Integer

        ' The text is remembered before clearing so the earlier choice is reselected afterwards if
        ' it is still listed, or shown as free text in a DropDown box.
        oldText = box.Text
        Me.PutString("SccItemName", itemName)
        box.Items.Clear()
        ' If the list call fails, the box stays completely empty, without even the blank item, yet
        ' is still enabled according to bEnabled.
        If Me.CallFunction("SccGetTypeList", "SCC") = YesNoCancel.Yes Then
            If addEmpty Then
                ' Add first empty item
                box.Items.Add("")
            End If
            ' Add all used items from the browse view
            nbItems = Me.GetTabSize("fmtSccTypeList")
            ' The rows are those that SccGetTypeList produced in fmtSccTypeList for the
            ' SccItemName set above.
            For nItem = 0 To nbItems - 1
                s = Me.GetTabString("fmtSccTypeList", nItem, "SccItemName")
                box.Items.Add(s)
            Next nItem
        End If
        box.Enabled = bEnabled
        SetComboIndex(box, oldText)
    End Sub
    ''' <summary>
    ''' Leaves exactly one item, selected; LoadSetComboIndex uses it for boxes still tagged Initial.
    ''' </summary>
    Public Sub FillComboListSingleValue(ByRef box As System.Windows.Forms.ComboBox, ByVal valu As String, ByVal bEnabled As Boolean)
        box.Items.Clear()
        box.Items.Add(valu)
        box.SelectedIndex = 0
        box.Enabled = bEnabled
    End Sub

    ' ___________________________________________________________________________
    '   FillComboListFromArray  --------------------------------------------------
    '   Fill the given list with all given items with prefilled value from 'preFill'.
    ' ___________________________________________________________________________
    '
    Public Sub FillComboListFromArray(ByRef box As System.Windows.Forms.ComboBox, ByRef items() As String, ByVal prefill As String, ByVal bEnabled As Boolean)
        Dim oldText As String
        Dim idx As Integer

        oldText = box.Text

        box.Items.Clear()
        ' The blank first entry lets the user choose no value; array items follow from index 1
        ' onwards.
        box.Items.Add("")
        For idx = LBound(items) To UBound(items)
            box.Items.Add(items(idx))
        Next idx
        ' With a prefill, that value is selected (or typed in for DropDown style). Without one,
        ' the selection is cleared and the old text is restored after enabling.
        If prefill = "" Then
            box.SelectedIndex = -1
        Else
        	SetComboIndex(box, prefill)
        End If
        box.Enabled = bEnabled
        ' Without a prefill the text the box had is selected again.
        If prefill = "" Then SetComboIndex(box, oldText)
    End Sub

    ' ___________________________________________________________________________
    '   FillComboListFromMacro  --------------------------------------------------
    '   Fill the given list with items from the database query in 'queryText'.
    ' ___________________________________________________________________________
    '
    Public Sub FillComboListFromMacro(ByRef box As System.Windows.Forms.ComboBox, ByVal queryText As String, ByVal bEnabled As Boolean)
        Dim s As String
        Dim oldText As String
        Dim nbItems As Integer
        Dim nItem As Integer

        oldText = box.Text
        box.Items.Clear()
        ' The blank item is added only when the macro succeeds. Only TaskName is listed, whereas
        ' FillComboToDo also appends TaskBrowseText.
        If ExecuteMacro(queryText) Then
            ' Add first empty item
            box.Items.Add("")
            ' Add all used items from the browse view
            nbItems = Me.GetTabSize("AsDbBrowseAtrTask")
            For nItem = 0 To nbItems - 1
                s = Me.GetTabString("AsDbBrowseAtrTask", nItem, "TaskName")
                box.Items.Add(s)
            Next nItem
        End If
        box.Enabled = bEnabled
        SetComboIndex(box, oldText)
    End Sub

    ' ___________________________________________________________________________
    '   SetComboIndex   ----------------------------------------------------------
    '   Set combo entry to item equal to 'valu'. If no item matches, a drop-down
    '   box shows 'valu' as its text.
    ' ___________________________________________________________________________
    '
	Public Sub SetComboIndex(ByRef box As System.Windows.Forms.ComboBox, ByVal valu As String)
		Dim idx As Integer
		Dim foundIdx As Integer

		' The match is exact and case-sensitive on the item text, and the first match wins.
		foundIdx = -1
		For idx = 0 To box.Items.Count - 1
			If VB6.GetItemString(box, idx) = valu Then
				foundIdx = idx
				Exit For
			End If
		Next idx
		' Setting -1 clears the selection when nothing matches.
		box.SelectedIndex = foundIdx
		' Only DropDown style accepts free text, so a DropDownList box with no match is left with
		' no selection.
		If (foundIdx = -1) And (box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown) Then
			box.Text = valu
		End If
	End Sub

	' ___________________________________________________________________________
	'   HandleComboSyncKeyin  ---------------------------------------------------
	'   Returned value indicates if Chr(keyIn) was handled in the sync key in
	' ___________________________________________________________________________
	Public Function HandleComboSyncKeyin(ByRef box As System.Windows.Forms.ComboBox, ByRef strSync As String, ByVal keyIn As Short) As Boolean
		Dim idx As Integer
		Dim foundIdx As Integer

		HandleComboSyncKeyin = False
		' Key 8 is backspace: it drops the last typed character and counts as handled even when
		' the prefix is already empty.
		If (keyIn = 8) Then
			If strSync <> "" Then
				strSync = VB.Left(strSync, VB.Len(strSync) - 1)
			End If
			HandleComboSyncKeyin = True
		Else
			' Printable ASCII from 32 to 126 is appended in upper case; any other key, such as
			' Enter (13), returns False and changes nothing.
			If (keyIn >= 32) And (keyIn <= 126) Then
				strSync = strSync & UCase(VB.Chr(keyIn))
				HandleComboSyncKeyin = True
			End If
		End If

		' strSync is ByRef and keeps the typed prefix between keystrokes; the caller decides when
		' to reset it.
		If HandleComboSyncKeyin Then
			foundIdx = -1
			For idx = 0 To box.Items.Count - 1
				' The prefix is compared without regard to case, and the first item that starts
				' with it wins; "AB" matches "abc" if it comes before "ABD".
				If UCase(VB.Left(VB6.GetItemString(box, idx), VB.Len(strSync))) = UCase(strSync) Then
					foundIdx = idx
					Exit For
				End If
			Next idx
			' With no match, the box text becomes the typed prefix; with a match, that item is
			' selected.
			If foundIdx = -1 Then
				box.Text = strSync
			Else
				box.SelectedIndex = foundIdx
			End If
			' The caret goes right after the typed prefix with nothing selected, so the next
			' keystroke extends the prefix.
			box.SelectionStart = VB.Len(strSync)
			box.SelectionLength = 0
		End If
	End Function
	' ___________________________________________________________________________
	'   SaveCurrentInfo  ---------------------------------------------------------
	'   Copy info from known field variable to the resulting info variable.
	' ___________________________________________________________________________
	'
	Private Sub SaveCurrentInfo()
        ' Save the value of current information
        If curInfo = InfoType_Description Then
            ' Only a real difference between the shared box and the cached text sets the changed
            ' flag, so switching views without editing leaves the flags alone; an unknown curInfo
            ' does nothing.
            If txtDescription <> txtInformation.Text Then
                bDescriptionChanged = True
                txtDescription = txtInformation.Text
            End If
        ElseIf curInfo = InfoType_Documentation Then
            If txtDocumentation <> txtInformation.Text Then
                bDocumentationChanged = True
                txtDocumentation = txtInformation.Text
            End If
        ElseIf curInfo = InfoType_Reminder Then
            If txtReminder <> txtInformation.Text Then
                bReminderChanged = True
                txtReminder = txtInformation.Text
            End If
        ElseIf curInfo = InfoType_Solution Then
            If txtSolution <> txtInformation.Text Then
                bSolutionChanged = True
                txtSolution = txtInformation.Text
            End If
        End If
    End Sub

    ' ___________________________________________________________________________
    '   GetInfoInBox  ------------------------------------------------------------
    '   Reload/refresh all information stuff for the currently active task
    ' ___________________________________________________________________________
    '
    Public Sub GetInfoInBox(ByVal itemName As String, ByVal infoType As String)
        Dim bChg As Boolean

        ' The changed state is saved here and restored at the end, so whatever assigning
        ' txtInformation.Text triggers, the flag and the Apply button end up as they were before
        ' the switch.
        bChg = bChanged
        ' Saving must happen before curInfo changes, so edits go to the kind being left.
        SaveCurrentInfo()

        curInfo = infoType
        If curInfo = InfoType_Description Then
            ' Each kind is fetched from GetInfoNew only while its Loaded flag is False. Later
            ' switches reuse the cached text, including unsaved edits, and ignore itemName.
            If Not bDescriptionLoaded Then
                txtDescription = GetInfoNew(itemName, InfoType_Description)
                bDescriptionLoaded = True
            End If
            txtInformation.Text = txtDescription
        ElseIf curInfo = InfoType_Documentation Then
            If Not bDocumentationLoaded Then
                txtDocumentation = GetInfoNew(itemName, InfoType_Documentation)
                bDocumentationLoaded = True
            End If
            txtInformation.Text = txtDocumentation
        ElseIf curInfo = InfoType_Reminder Then
            If Not bReminderLoaded Then
                txtReminder = GetInfoNew(itemName, InfoType_Reminder)
                bReminderLoaded = True
            End If
            txtInformation.Text = txtReminder
        ElseIf curInfo = InfoType_Solution Then
            If Not bSolutionLoaded Then
                txtSolution = GetInfoNew(itemName, InfoType_Solution)
                bSolutionLoaded = True
            End If
            txtInformation.Text = txtSolution
        End If
        SetChanged(bChg)
    End Sub
    ' ___________________________________________________________________________
    '   GetCheckBox    ----------------------------------------------------------
    '   Get boolean value for the given item name.
	' ___________________________________________________________________________
	Public Sub GetCheckBox(ByRef box As System.Windows.Forms.CheckBox, ByVal itemName As String)
		' Only Checked and Unchecked are ever set; the indeterminate state is not used.
		If Me.GetBool(itemName) Then
			box.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			box.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
	End Sub
	' ___________________________________________________________________________
	'   PutCheckBox    ----------------------------------------------------------
	'   Put boolean value into the variable for the given item name.
    ' ___________________________________________________________________________
    Public Sub PutCheckBox(ByVal itemName As String, ByRef box As System.Windows.Forms.CheckBox)
        ' An indeterminate box is stored as False.
        If box.CheckState = System.Windows.Forms.CheckState.Checked Then
            PutBool(itemName, True)
        Else
            PutBool(itemName, False)
        End If
    End Sub

	' #########################################################################
    '   Other support functions start here
    ' #########################################################################
    ' ___________________________________________________________________________
    '   SetChanged     ----------------------------------------------------------
    '   Set the flaf to know if changes were made to currently displayed information
    ' ___________________________________________________________________________
    '
    Public Sub SetChanged(ByVal chg As Boolean)
        ' The Apply button is enabled exactly when there are pending changes.
        bChanged = chg
        cmdApply.Enabled = bChanged
    End Sub
    ' ___________________________________________________________________________
    '   SetFormCaption     ------------------------------------------------------
    '   Set form caption to non-standard 'standard' prefixed with form specific
    '   text 's'.
    ' ___________________________________________________________________________
    '
    Private Sub SetFormCaption(ByVal s As String)
        ' Four cases: with titleSure "X", an empty s gives "X - Taak" and s "Edit" gives "X -
        ' Edit", without "Taak"; with no titleSure the results are "Taak" and "Taak - Edit".
        If titleSure = "" Then
            If s = "" Then
                formCaption = "Taak"
            Else
                formCaption = "Taak - " & s
            End If
        Else
            If s = "" Then
                formCaption = titleSure & " - Taak"
            Else
                formCaption = titleSure & " - " & s
            End If
        End If
        ' While the wait label is showing, only formCaption is updated; EndWait applies it when
        ' the count returns to zero.
        If Not lblWait.Visible Then
            Me.Text = formCaption
        End If
    End Sub
    ' ___________________________________________________________________________
    '   StartWait  ---------------------------------------------------------------
    '   Wait status, saved up for multiple calls
    ' ___________________________________________________________________________
    '
    Private Sub StartWait()
        ' Only the outermost call changes the caption and label, and Refresh repaints at once so
        ' the wait state shows before the caller's work continues.
        If nWait = 0 Then
            Me.Text = "WAIT..."
            lblWait.Visible = True
            Me.Refresh()
        End If
        ' Calls nest: two StartWait calls followed by one EndWait still show WAIT....
        nWait = nWait + 1
    End Sub
    ' ___________________________________________________________________________
    '   EndWait    ---------------------------------------------------------------
    ' ___________________________________________________________________________
    '
    Private Sub EndWait()
        ' The guard keeps the count from going negative when EndWait is called without a matching
        ' StartWait.
        If nWait > 0 Then
            nWait = nWait - 1
            If nWait = 0 Then
                lblWait.Visible = False
                Me.Text = formCaption
            End If
        End If
    End Sub

    ' -----------------------------------------------------------------------
    '   Get the task name from the task combo box (todo actions)
    ' -----------------------------------------------------------------------
    Public Function GetTaskName(ByRef name As String) As String
        Dim nPos As Integer

        ' Returns the text before the first space, undoing the "name browsetext" layout of
        ' FillComboToDo; "T123 Fix login" gives "T123", and name itself is not changed.
        nPos = InStr(name, " ")
        If nPos > 0 Then
            GetTaskName = VB.Left(name, nPos - 1)
        Else
            GetTaskName = name
        End If
    End Function

    ' ___________________________________________________________________________
    '   SetListToHandle    -------------------------------------------------------
    '   Refill the handle list with all items of the given 'handleType' and
    '   set an empty action in the instruction combo.
    ' ___________________________________________________________________________
    '
    Public Sub SetListToHandle(ByVal handleType As String)
        Dim s As String

        ' The handle type is stored whether or not the box is refilled.
        curHandle = handleType
        ' Only a box already tagged Loaded is refilled; boxes in any other state keep their items.
        If cmbHandle.Tag = CBTag_Loaded Then
            s = cmbHandle.Text
            FillComboList(cmbHandle, curHandle, True, True)
            SetComboIndex(cmbHandle, s)
        End If
    End Sub

    ' -----------------------------------------------------------------------
    '   Fill ToDo list: with tasks satisfiying the method call of _todo_mod_todo
    ' -----------------------------------------------------------------------
    Public Sub FillComboToDo(ByRef box As System.Windows.Forms.ComboBox)
        Dim nbItems As Integer
        Dim nItem As Integer
        Dim itemName As String

        box.Items.Clear()
        ' When "The selected task" is chosen, the box is left with no items but still enabled.
        If cmbWhatList.Text <> "The selected task" Then
            ' The blank entry is added before the query, so it remains even when the query fails.
            box.Items.Add("")
            If GetToDo() Then
                ' Add all used items from the browse view
                nbItems = Me.GetTabSize("AsDbBrowseAtrTask")
                For nItem = 0 To nbItems - 1
                    ' Each entry is the task name, a space and its browse text; SetComboIndexToDo
                    ' relies on this layout.
                    itemName = Me.GetTabString("AsDbBrowseAtrTask", nItem, "TaskName") & " " & Me.GetTabString("AsDbBrowseAtrTask", nItem, "TaskBrowseText")
                    box.Items.Add(itemName)
                Next nItem
            Else
                ' An empty error text is shown as "no tasks" and any other text is shown as the
                ' backend's error.
                If Me.GetErrorText() = "" Then
                    MsgBox("No tasks in ToDo list", VB.MsgBoxStyle.Critical, "SURE Error")
                Else
                    MsgBox(Me.GetErrorText(), VB.MsgBoxStyle.Critical, "SURE Error")
                End If
            End If
        End If
        box.Enabled = True
    End Sub
    ' -----------------------------------------------------------------------
    '   Set combo index for todo lists: ignore any additional text on the line
    '   after the main selected item
    ' -----------------------------------------------------------------------
    Public Sub SetComboIndexToDo(ByRef box As System.Windows.Forms.ComboBox, ByVal valu As String)
        Dim nItem As Integer

        For nItem = 0 To box.Items.Count - 1
            ' Only the part before the first space is compared with valu, and the full entry is
            ' then selected; with no match the box stays as it is.
            If (GetTaskName(box.Items(nItem))) = valu Then
                SetComboIndex(box, box.Items(nItem))
                Exit For
            End If
        Next nItem
    End Sub

    Private Sub RefreshToDo()
        ' The wait state wraps the query, and the task in txtTaskName is reselected because
        ' clearing the list drops the selection.
        Me.StartWait()
        FillComboToDo(cmbToDo)
        SetComboIndexToDo(cmbToDo, txtTaskName.Text)
        Me.EndWait()
    End Sub
End Class
