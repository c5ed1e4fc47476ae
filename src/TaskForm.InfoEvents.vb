Partial Friend Class TaskForm
	Inherits System.Windows.Forms.Form

	Public Enum YesNoCancel As Integer
		Yes = 1
		No = 0
		Cancel = -1
	End Enum
	
	Private Sub cmbToDo_Change() Handles cmbToDo.TextChanged, cmbToDo.SelectedIndexChanged
		Dim sNameTxt As String
		Dim sNameCmb As String
		'Only if the name is really changed.
		If cmbToDo.Text <> "" Then
			'Keep name before change
			sNameTxt = txtTaskName.Text
			'Get the task name
			sNameCmb = GetTaskName(cmbToDo.Text)
			'Determine current selected task name from cmbToDo to make sure that
			'the first part of the name is already included in there.
			If sNameTxt <> Strings.Left(sNameCmb, Len(txtTaskName.Text)) Then
				' Every path that calls StartWait reaches EndWait below, whether or not the task
				' is found.
				StartWait()
				bNewTask = False
				'The name is already known. Move the pointer to the already known name.
				'Do this before setting the focus otherwise infinate loop!
				txtTaskName.Text = GetTaskName(cmbToDo.Text)
				'Set the task name in the registry
				PutString("TaskName", txtTaskName.Text)
				'request the details for the task.
				If CallFunction("_cmd_Property", "Task", "") Then
					ResetInfo()
					'Refresh the form.
					RefreshForm()
					'Go to first tab
					optDescription_Click()
					
					' Loading the task and switching tabs set the text box, which fires
					' TextChanged and marks the task as changed. The flag is cleared only after
					' both steps.
					SetChanged(False)
				Else
					MsgBox(txtTaskName.Text & ": Task not found", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Error")
				End If
				EndWait()
			End If
		End If
	End Sub
	
	'Get the description into the info box
	Private Sub optDescription_Click() Handles optDescription.Click
		optDescription.Checked = True
		lblErrDescr.Visible = False
		GetInfoInBox(txtTaskName.Text, InfoType_Description)
	End Sub
	
	'Get the documentation into the info box
	Private Sub optDocumentation_Click() Handles optDocumentation.Click
		lblErrDescr.Visible = False
		GetInfoInBox(txtTaskName.Text, InfoType_Documentation)
	End Sub
	
	'Get the reminder into the info box
	Private Sub optReminder_Click() Handles optReminder.Click
		lblErrDescr.Visible = False
		GetInfoInBox(txtTaskName.Text, InfoType_Reminder)
		'Add some text when entering the tab for the first time
		If bReminderFirstFocus Then
			' Setting the text below fires TextChanged, which marks the task as changed. The flag
			' is saved first and restored afterwards, so the prefix alone does not mark the task
			' as changed.
			Dim bTmpChanged As Boolean
			Dim iReminderPrefixLen As Integer
			'Store the changed
			bTmpChanged = bChanged
			'Add reminder prefix (date time by user)
			sReminderPrefix = Format(Today, "dd-MM-yyyy") & " " & Format(Now, "HH:mm:ss") & " by " & GetString("UserCode") & CRLF & "   "
			' The length is measured before the placeholder is added, so it is the offset where
			' the placeholder starts.
			iReminderPrefixLen = Len(sReminderPrefix)
			' The trailing CRLF keeps the existing reminder text on its own line below the new
			' entry.
			sReminderPrefix = sReminderPrefix & "... new ..." & CRLF
			txtInformation.Text = sReminderPrefix & txtInformation.Text
			'Select the "new" text
			txtInformation.SelectionStart = iReminderPrefixLen
			' 11 is the length of "... new ...", so only the placeholder is selected and the
			' user's typing replaces it.
			txtInformation.SelectionLength = 11
			'Reset the first focus flag
			bReminderFirstFocus = False
			'Restore the changed flag
			SetChanged(bTmpChanged)
			'Set the focus back to the info box
			txtInformation.Focus()
		End If
	End Sub
	
	'Get the solution into the info box
	Private Sub optSolution_Click() Handles optSolution.Click
		lblErrDescr.Visible = False
		GetInfoInBox(txtTaskName.Text, InfoType_Solution)
		If txtInformation.Text = "" Then
			'Need to save the default solution, because when we need to save
			'it and the user pressed save button but did not move out of the tab
			'it was not saved.
			txtDefaultSolution = GetInfoNew(cmbTaskType.Text, InfoType_Solution)
			' Because this assignment fires TextChanged, the default solution counts as a change.
			txtInformation.Text = txtDefaultSolution
		End If
	End Sub
	
	'When double-clicking on the info box is performed, try to browse
	'a URL link.  First use the selected text and if not a valid link
	'then try the contents of the text-box.
	Private Sub txtInformation_DblClick() Handles txtInformation.DoubleClick
		'Only try to browse an URL if there is no text selected
		If txtInformation.SelectedText = "" Then
			' Whether the browse worked is ignored, since there is nothing else to try.
			BrowseUrl(txtInformation.Text)
		Else
			'Try to browse the selected text
			If Not BrowseUrl(txtInformation.SelectedText) Then
				'If that did not work, try to browse the contents.
				BrowseUrl(txtInformation.Text)
			End If
		End If
	End Sub
	
	'If the description changes then set the changed flag
	Private Sub txtInformation_Change() Handles txtInformation.TextChanged
		' This also fires when the code itself sets the text, not only when the user types.
		SetChanged(True)
	End Sub
	
	'Set the InfoHasFocus flag
	Private Sub txtInformation_GotFocus() Handles txtInformation.GotFocus
		bInfoHasFocus = True
	End Sub
	
	'Unset the InfoHasFocus flag
	Private Sub txtInformation_LostFocus() Handles txtInformation.LostFocus
		bInfoHasFocus = False
	End Sub
	
	Private Sub txtInformation_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtInformation.KeyDown
		' Ctrl+Shift+A and Ctrl+Alt+A are excluded. Only plain Ctrl+A selects everything.
		If eventArgs.KeyCode = System.Windows.Forms.Keys.A And eventArgs.Control And Not eventArgs.Shift And Not eventArgs.Alt Then
			'Select everything
			txtInformation.SelectionStart = 0
			txtInformation.SelectionLength = Len(txtInformation.Text)
		End If
	End Sub
	
	'Show the site form (for printing etc.)
	Private Sub cmdSiteForm_Click() Handles cmdSiteForm.Click
		My.Forms.SiteForm.Show()
	End Sub
End Class
