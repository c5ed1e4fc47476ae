' Event handlers for the task form: printing a task sheet, running task actions on the server,
' checking hours and dates when a field loses focus, filling combo lists on demand, and marking
' the form as changed after edits. Server work goes through CallFunction, which answers
' YesNoCancel. Values are passed in with PutString and read back with GetString, or from tables
' through GetTabSize and GetTabString. After a successful action, the handlers reload the task
' with _cmd_Property and then call RefreshForm, optDescription_Click and SetChanged(False), in
' that order. StartWait and EndWait bracket the slower operations.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class TaskForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Prints the task through the VB6-compatible Printer in this order: the task name, a one-line
	''' subtitle, label/value rows in two columns (label at TAB 18, value at TAB 54), the linked
	''' objects, the approval history, and finally the full description wrapped at 72 characters.
	''' </summary>
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		Dim j As Integer
		Dim Txt As String
		Dim TxtInfo As String
		Dim MyPrinter As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer()
		
		
		StartWait()
		
		
		' A new task, or one showing the description tab, prints the edit box text. Otherwise the
		' description is fetched once with GetInfo and cached in txtDescription, and
		' bDescriptionLoaded stops later prints from fetching it again.
		If bNewTask Or optDescription.Checked Then
			TxtInfo = txtInformation.Text
		Else
			If Not bDescriptionLoaded Then
				TxtInfo = GetInfo(txtTaskName.Text, InfoType_Description)
				txtDescription = TxtInfo
				bDescriptionLoaded = True
			Else
				TxtInfo = txtDescription
			End If
		End If
		
		' The subtitle is at most the first 60 characters, cut at the first CR. For "Crash on
		' save" & CR & "details", it is "Crash on save". If the text starts with CR, j is 1 and
		' the subtitle is empty.
		Txt = VB.Left(TxtInfo, 60)
		
		j = InStr(Txt, CR)
		If j > 0 Then
			Txt = VB.Left(Txt, j - 1)
		End If
		
		' Calling Scale with no arguments resets the printer to its default coordinate system
		' before anything is drawn.
		MyPrinter.Scale()
		
		'Select Courier New BOLD 18
		MyPrinter.Font = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
		' These property settings override the 10-point regular font built on the line above, so
		' the title prints at 18 points in bold.
		MyPrinter.FontSize = 18
		MyPrinter.FontBold = True
		
		
		MyPrinter.Print()
		' TAB(n) moves the print position to character column n, so all rows line up in the same
		' two columns.
		MyPrinter.Print(TAB(10), txtTaskName.Text)
		
		MyPrinter.FontSize = 14
		MyPrinter.FontBold = True
		MyPrinter.Print(TAB(13), Txt)
		
		MyPrinter.Print()
		
		MyPrinter.FontSize = 10
		MyPrinter.FontBold = False
		
		' Status and sub-status share one value cell, joined by two spaces.
		MyPrinter.Print(TAB(18), lblTaskStatus.Text, TAB(54), txtTaskStatus.Text & "  " & txtTaskSubStatus.Text)
		MyPrinter.Print()
		MyPrinter.Print(TAB(18), lblTaskProject.Text, TAB(54), cmbTaskProject.Text)
		MyPrinter.Print(TAB(18), lblTaskType.Text, TAB(54), cmbTaskType.Text)
		' The dependent task row is printed only when the combo is visible and holds text.
		If cmbDepTask.Visible And cmbDepTask.Text <> "" Then
			MyPrinter.Print(TAB(18), lblDepTask.Text, TAB(54), cmbDepTask.Text)
		End If
		MyPrinter.Print()
		MyPrinter.Print(TAB(18), lblCompileQueue.Text, TAB(54), cmbCompileQueue.Text)
		MyPrinter.Print(TAB(18), lblSeverity.Text, TAB(54), cmbSeverity.Text)
		MyPrinter.Print(TAB(18), lblProbability.Text, TAB(54), cmbProbability.Text)
		MyPrinter.Print(TAB(18), lblPriority.Text, TAB(54), cmbPriority.Text)
		MyPrinter.Print(TAB(18), lblResources.Text, TAB(54), cmbResources.Text)
		MyPrinter.Print()
		MyPrinter.Print(TAB(18), lblEntered.Text, TAB(54), txtEntered.Text)
		MyPrinter.Print(TAB(18), lblDelivery.Text, TAB(54), txtDelivery.Text)
		MyPrinter.Print(TAB(18), lblActualHrs.Text, TAB(54), txtActualHrs.Text)
		MyPrinter.Print()
		' The handler row shows the checked option's caption, plus cmbHandle's text for every
		' option except Not assigned. If no option is checked, the row is left out.
		If optNotAssigned.Checked Then
			MyPrinter.Print(TAB(18), frmToHandleBy.Text, TAB(54), optNotAssigned.Text)
		ElseIf optUsercode.Checked Then 
			MyPrinter.Print(TAB(18), frmToHandleBy.Text, TAB(54), optUsercode.Text & "  " & cmbHandle.Text)
		ElseIf optEmployeeFunction.Checked Then 
			MyPrinter.Print(TAB(18), frmToHandleBy.Text, TAB(54), optEmployeeFunction.Text & "  " & cmbHandle.Text)
		ElseIf optTeam.Checked Then 
			MyPrinter.Print(TAB(18), frmToHandleBy.Text, TAB(54), optTeam.Text & "  " & cmbHandle.Text)
		End If
		MyPrinter.Print(TAB(18), chkInformByEmail.Text, TAB(54), YesNo(chkInformByEmail.CheckState))
		
		MyPrinter.Print()
		
		MyPrinter.Print()
		' _tsk_Linked fills the TaskItemBrowse table. Only rows whose _ObjectLinked is "1" are
		' printed, as type and item. If the call does not answer Yes, the whole section is
		' skipped, including its trailing blank line.
		If CallFunction("_tsk_Linked", "Task_Func", "COMPLETE") = YesNoCancel.Yes Then 
			Dim nTabSize As Integer
			nTabSize = GetTabSize("TaskItemBrowse")
			For j = 0 To nTabSize - 1
				If GetTabString("TaskItemBrowse", j, "_ObjectLinked") = "1" Then
					MyPrinter.Print(TAB(18), GetTabString("TaskItemBrowse", j, "_ObjectType"), TAB(54), GetTabString("TaskItemBrowse", j, "_ObjectItem"))
				End If
			Next 
			MyPrinter.Print()
		End If
		
		Dim RisUserId As String
		Dim RisLogTime As String
		Dim RisLogText As String
		Dim i As Integer
		Dim TabSize As Integer
		
		' Tasks still at status ENTERED print no approval section.
		If txtTaskStatus.Text <> "ENTERED" Then
			If CallFunction("_ris_BrowseInfo", "LogInfo", "Task,COMPLETE") = YesNoCancel.Yes Then 
				TabSize = GetTabSize("LogInfo")
				i = 0
				For j = 0 To TabSize - 1
					' Only log rows with LogFunc "Approve" whose LogText is longer than 10
					' characters and starts with "at status " are printed.
					If GetTabString("LogInfo", j, "LogFunc") = "Approve" Then
						
						RisLogText = GetTabString("LogInfo", j, "LogText")
						
						If Len(RisLogText) > 10 Then
							If VB.Left(RisLogText, 10) = "at status " Then 
								' Removes the 10-character prefix. For example, "at status SOLVED"
								' has length 16, so Mid(text, 11, 6) gives "SOLVED". The length
								' check above ensures something remains.
								RisLogText = Mid(RisLogText, 11, Len(RisLogText) - 10)
								RisUserId = GetTabString("LogInfo", j, "LogUserId")
								' Passes the log's user id to cfgOpenUser. If that call answers
								' Yes, the user's display text replaces the id; otherwise the raw
								' id is printed.
								Call PutString("RisUserName", RisUserId)
								If CallFunction("cfgOpenUser", "RisUser", "") = YesNoCancel.Yes Then 
									RisUserId = GetString("UserText")
								End If
								RisLogTime = FormatDate(GetTabString("LogInfo", j, "LogTime"))
								i = i + 1
								' i counts matching entries, so the heading and the blank line
								' before it appear once, just before the first approval.
								If (i = 1) Then 
									MyPrinter.Print()
									MyPrinter.Print(TAB(18), lblApprBy.Text)
								End If
								MyPrinter.Print(TAB(18), RisLogText, TAB(54), RisLogTime & " " & RisUserId)
							End If
						End If
					End If
				Next 
				' This blank line prints whenever the log call succeeds, even if no row matched.
				MyPrinter.Print()
			End If
		End If
		
		MyPrinter.FontSize = 10
		MyPrinter.FontBold = True
		MyPrinter.Print(TAB(18), frmInfo.Text)


		MyPrinter.Print()

		MyPrinter.FontSize = 10
		MyPrinter.FontBold = False

		Dim CurrLine As String
		' Each pass takes the text before the next CR and skips two characters, expecting CR to be
		' followed by LF. Lines longer than 72 characters print in 72-character pieces: a
		' 150-character line gives 72, 72 and 6. An empty line prints as a blank row.
		While Len(TxtInfo) > 0
			j = InStr(TxtInfo, CR)
			If j > 0 Then
				CurrLine = VB.Left(TxtInfo, j - 1)
				TxtInfo = VB.Mid(TxtInfo, j + 2)
				While Len(CurrLine) > 72
					MyPrinter.Print(TAB(18), VB.Left(CurrLine, 72))
					
					CurrLine = VB.Mid(CurrLine, 73)
				End While
				MyPrinter.Print(TAB(18), CurrLine)
			Else
				' The text after the last break gets a break of its own, so it wraps like the
				' lines before it.
				TxtInfo = TxtInfo & CRLF
			End If
		End While

		' EndDoc ends the document so it is sent to the printer.
		MyPrinter.EndDoc()

		EndWait()
	End Sub
	
	
	''' <summary>
	''' Marks the task ready on the server. Yes reloads the form. No shows the server's error text.
	''' Cancel does nothing.
	''' </summary>
	Private Sub cmdReady_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReady.Click
		StartWait()
		
		Dim sts As YesNoCancel
		
		sts = CallFunction("_tsk_Ready", "Task", "")
		If sts = YesNoCancel.Yes Then 
			If CallFunction("_cmd_Property", "Task", "") = YesNoCancel.Yes Then 
				RefreshForm()
				optDescription_Click()
				SetChanged(False)
			Else
				VB.MsgBox(txtTaskName.Text & ": Task not found", MsgBoxStyle.Critical, "Error")
			End If
		ElseIf sts = YesNoCancel.No Then 
			VB.MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
		End If
		
		EndWait()
	End Sub
	
	
	
	Private Sub txtActualHrs_Change() Handles txtActualHrs.TextChanged
		SetChanged(True)
	End Sub
	
	Private Sub txtActualHrs_LostFocus() Handles txtActualHrs.LostFocus
		' When the value fails IsValidInt, a message is shown and focus goes back to the box so
		' the user corrects it before moving on.
		If Not IsValidInt(txtActualHrs.Text, False, 0) Then
			VB.MsgBox(lblActualHrs.Text & ": Invalid value", MsgBoxStyle.Critical, "Error")
			txtActualHrs.Focus()
		End If
	End Sub
	
	Private Sub cmbCompileQueue_DropDown() Handles cmbCompileQueue.DropDown
		' The list is filled only while the combo's Tag still holds CBTag_Initial, which defers
		' the lookup until the user first opens the list.
		If cmbCompileQueue.Tag = CBTag_Initial Then
			FillComboList(cmbCompileQueue, "COMPILE-QUEUE", True, True)
		End If
	End Sub
	
	Private Sub cmbCompileQueue_Change() Handles cmbCompileQueue.TextChanged, cmbCompileQueue.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	
	Private Sub txtDelivery_Change() Handles txtDelivery.TextChanged
		SetChanged(True)
	End Sub
	
	Private Sub txtDelivery_LostFocus() Handles txtDelivery.LostFocus
		Dim ComposeDate As Date
		
		' An empty field is allowed and left as it is.
		If txtDelivery.Text = "" Then Exit Sub
		' A parsable date is rewritten in the current culture's short date format, so the box
		' always holds one consistent form.
		If Date.TryParse(txtDelivery.Text, ComposeDate) Then
			txtDelivery.Text = ComposeDate.ToString("d")
		Else
			VB.MsgBox(lblDelivery.Text & ": Invalid date", MsgBoxStyle.Critical, "Error")
			txtDelivery.Focus()
		End If
	End Sub
	
    Private Sub cmbDepartment_DropDown() Handles cmbDepartment.DropDown
        If cmbDepartment.Tag = CBTag_Initial Then
            FillComboList(cmbDepartment, "DEPARTMENT", True, True)
        End If
    End Sub
	
	Private Sub cmbDepartment_Change() Handles cmbDepartment.TextChanged, cmbDepartment.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	Private Sub txtEntered_Change() Handles txtEntered.TextChanged
		SetChanged(True)
	End Sub
	
	Private Sub txtEntered_LostFocus() Handles txtEntered.LostFocus
        Dim ComposeDate As Date

        If txtEntered.Text = "" Then Exit Sub
        If Date.TryParse(txtEntered.Text, ComposeDate) Then
            txtEntered.Text = ComposeDate.ToString("d")
        Else
            VB.MsgBox(lblEntered.Text & ": Invalid date", MsgBoxStyle.Critical, "Error")
            txtEntered.Focus()
        End If
    End Sub
	
	Private Sub cmbEnvironment_DropDown() Handles cmbEnvironment.DropDown
		If cmbEnvironment.Tag = CBTag_Initial Then
			' The second FillComboList argument depends on whether the task status is SOLVED.
			FillComboList(cmbEnvironment, "RIS-VERSION", txtTaskStatus.Text <> "SOLVED", True)
		End If
	End Sub
	
	Private Sub cmbEnvironment_Change() Handles cmbEnvironment.TextChanged, cmbEnvironment.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	Private Sub cmbSeverity_DropDown() Handles cmbSeverity.DropDown
		If cmbSeverity.Tag = CBTag_Initial Then
			FillComboList(cmbSeverity, "SEVERITY", True, True)
		End If
	End Sub
	
	Private Sub cmbSeverity_Change() Handles cmbSeverity.TextChanged, cmbSeverity.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	Private Sub cmbProbability_DropDown() Handles cmbProbability.DropDown
		If cmbProbability.Tag = CBTag_Initial Then
			FillComboList(cmbProbability, "PROBABILITY", True, True)
		End If
	End Sub
	
	Private Sub cmbProbability_Change() Handles cmbProbability.TextChanged, cmbProbability.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	Private Sub cmbPriority_DropDown() Handles cmbPriority.DropDown
		If cmbPriority.Tag = CBTag_Initial Then
			FillComboList(cmbPriority, "PRIORITY", True, True)
		End If
	End Sub
	
	Private Sub cmbPriority_Change() Handles cmbPriority.TextChanged, cmbPriority.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	Private Sub txtReference_Change() Handles txtReference.TextChanged
		SetChanged(True)
	End Sub
	Private Sub cmbRelease_DropDown() Handles cmbRelease.DropDown
		If cmbRelease.Tag = CBTag_Initial Then
			FillComboList(cmbRelease, "SOLVED-IN-RELEASE", True, True)
		End If
	End Sub
	
	Private Sub cmbRelease_Change() Handles cmbRelease.TextChanged, cmbRelease.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	Private Sub cmbReportedBy_DropDown() Handles cmbReportedBy.DropDown
		If cmbReportedBy.Tag = CBTag_Initial Then
			FillComboList(cmbReportedBy, "ANNOUNCED", True, True)
		End If
	End Sub
	
	Private Sub cmbReportedBy_Change() Handles cmbReportedBy.TextChanged, cmbReportedBy.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	Private Sub cmbResources_DropDown() Handles cmbResources.DropDown
		If cmbResources.Tag = CBTag_Initial Then
			FillComboList(cmbResources, "RESOURCE-DEF", True, True)
		End If
	End Sub
	
	Private Sub cmbResources_Change() Handles cmbResources.TextChanged, cmbResources.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	
	Private Sub cmbSecurity_DropDown() Handles cmbSecurity.DropDown
		If cmbSecurity.Tag = CBTag_Initial Then
			FillComboList(cmbSecurity, "EMPLOYEE-FUNCTION", True, True)
		End If
	End Sub
	
	Private Sub cmbSecurity_Change() Handles cmbSecurity.TextChanged, cmbSecurity.SelectedIndexChanged
		SetChanged(True)
	End Sub
	
	Private Sub txtTaskName_Change() Handles txtTaskName.TextChanged
		SetChanged(True)
	End Sub
	
    Private Sub cmbTaskProject_DropDown() Handles cmbTaskProject.DropDown
        If cmbTaskProject.Tag = CBTag_Initial Then
            ' Project and task type pass False as the last FillComboList argument, where the other
            ' combos pass True.
            FillComboList(cmbTaskProject, "PROJECT", True, False)
        End If
    End Sub

	Private Sub cmbTaskProject_Change() Handles cmbTaskProject.TextChanged, cmbTaskProject.SelectedIndexChanged
		' Editing the value turns the error label black without hiding it.
		If lblErrTaskProject.Visible Then
			lblErrTaskProject.ForeColor = System.Drawing.Color.Black
		End If
		SetChanged(True)
	End Sub

    Private Sub cmbTaskType_DropDown() Handles cmbTaskType.DropDown
        If cmbTaskType.Tag = CBTag_Initial Then
            FillComboList(cmbTaskType, "PROBLEM-TYPE", True, False)
        End If
    End Sub

    Private Sub cmbTaskType_Change() Handles cmbTaskType.TextChanged, cmbTaskType.SelectedIndexChanged
		If lblErrTaskType.Visible Then
			lblErrTaskType.ForeColor = System.Drawing.Color.Black
		End If
		
		' Replaces default text only when the user has not changed it. For a new task, a
		' description still equal to the old type's default is cleared, the new type's default is
		' fetched, and it fills the box only if the box is empty. Typed text survives. Existing
		' tasks apply the same rule to the solution: the edit box if the solution tab is shown,
		' otherwise the cached txtSolution.
		If bNewTask Then
			If txtInformation.Text = txtDefaultDescription Then
				txtInformation.Text = ""
			End If
			txtDefaultDescription = GetInfoNew(cmbTaskType.Text, InfoType_Description)
			If txtInformation.Text = "" Then
				txtInformation.Text = txtDefaultDescription
			End If
		Else
			If optSolution.Checked Then 
				If txtInformation.Text = txtDefaultSolution Then
					txtInformation.Text = ""
				End If
			Else
				If txtSolution = txtDefaultSolution Then
					txtSolution = ""
				End If
			End If
			txtDefaultSolution = GetInfoNew(cmbTaskType.Text, InfoType_Solution)
			If optSolution.Checked Then 
				If txtInformation.Text = "" Then
					txtInformation.Text = txtDefaultSolution
				End If
			Else
				If txtSolution = "" Then
					txtSolution = txtDefaultSolution
				End If
			End If
			
		End If
		SetChanged(True)
	End Sub
	
	''' <summary>
	''' Takes ownership of an existing task; for a new task the handler does nothing. If
	''' _tsk_Current answers No, the task is reactivated and assigned to the user, then _tsk_Current
	''' is tried again. Cancel skips both.
	''' </summary>
	Private Sub optItIsMine_Click() Handles optItIsMine.Click
		If Not bNewTask Then
			Dim sts As YesNoCancel
			
			StartWait()
			
			sts = CallFunction("_tsk_Current", "Task", "")
			If sts = YesNoCancel.Yes Then 
				If CallFunction("_cmd_Property", "Task", "") = YesNoCancel.Yes Then 
					RefreshForm()
					optDescription_Click()
					SetChanged(False)
				Else
					VB.MsgBox(txtTaskName.Text & ": Task not found", MsgBoxStyle.Critical, "Error")
				End If
			ElseIf sts = YesNoCancel.No Then 
				' Parameters read by _tsk_Reactivate. The version comes from Environment, and only
				' IsUser is "Y", so the assignment goes to a user rather than a team or employee
				' function.
				Call PutString("TaskVersion", GetString("Environment"))
				Call PutString("DoRequestFiles", "N")
				Call PutString("InformByEMail", "")
				Call PutString("SameAssign", "N")
				'For func to take user from task, not from list
				Call PutString("ByUser", "")
				Call PutString("IsTeam", "N")
                Call PutString("IsEmpFunc", "N")
				Call PutString("IsUser", "Y")
				
				sts = CallFunction("_tsk_Reactivate", "Task", "")
				
				If sts = YesNoCancel.Yes Then 
					sts = CallFunction("_tsk_Current", "Task", "")
					If sts = YesNoCancel.Yes Then 
						If CallFunction("_cmd_Property", "Task", "") = YesNoCancel.Yes Then 
							RefreshForm()
							optDescription_Click()
							SetChanged(False)
						Else
							VB.MsgBox(txtTaskName.Text & ": Task not found", MsgBoxStyle.Critical, "Error")
						End If
					ElseIf sts = YesNoCancel.No Then 
						VB.MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
					End If
				ElseIf sts = YesNoCancel.No Then 
					VB.MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
				End If
				
			End If
			' The ItIsMine flag and the three SureBrowser calls run whatever the outcome above,
			' and their results are ignored. The calls must stay in Open, PostTaskLogic, Close
			' order.
			Call PutString("ItIsMine", "Y")
			
			CallFunction("AttOpenFromManual", "SureBrowser", "")
			CallFunction("PostTaskLogic", "SureBrowser", "")
			CallFunction("AttCloseFromManual", "SureBrowser", "")
			
			EndWait()
		End If
	End Sub
	
	
	Private Sub optEmployeeFunction_Click() Handles optEmployeeFunction.Click
		
		' Shows the chosen assignment kind as the label, tells SetListToHandle which list applies,
		' and enables the handler combo.
		lblHandle.Text = optEmployeeFunction.Text
		SetListToHandle(ToHandle_EmpFunc)
		cmbHandle.Enabled = True
		
		SetChanged(True)
	End Sub
	
	Private Sub optNotAssigned_Click() Handles optNotAssigned.Click
		
		lblHandle.Text = ""
		SetListToHandle(ToHandle_NotAssigned)
		' Not assigned empties and disables the handler combo, so no stale handler stays selected.
		cmbHandle.Items.Clear()
		cmbHandle.Enabled = False
		
		SetChanged(True)
	End Sub
	
	Private Sub optTeam_Click() Handles optTeam.Click
		lblHandle.Text = optTeam.Text
		SetListToHandle(ToHandle_Team)
		cmbHandle.Enabled = True
		SetChanged(True)
	End Sub
	
	
	Private Sub optUsercode_Click() Handles optUsercode.Click
		lblHandle.Text = optUsercode.Text
		SetListToHandle(ToHandle_Usercode)
		cmbHandle.Enabled = True
		SetChanged(True)
	End Sub
	
	Private Sub chkInformByEmail_Click() Handles chkInformByEmail.Click
		SetChanged(True)
	End Sub
	
	Private Sub cmbHandle_DropDown() Handles cmbHandle.DropDown
		If cmbHandle.Tag = CBTag_Initial Then
			' Uses curHandle as the list name, so the entries follow the assignment option last
			' chosen.
			FillComboList(cmbHandle, curHandle, True, True)
		End If
	End Sub
	
	Private Sub cmbHandle_Change() Handles cmbHandle.TextChanged
		SetChanged(True)
	End Sub
	
	
	Private Sub optTaskAll_Click() Handles optTaskAll.Click
		StartWait()
		
		' Refills the dependent-task list from a query macro (all unsolved tasks here; only
		' unsolved master tasks in the next handler) and reselects masterTask if it is present.
		FillComboListFromMacro(cmbDepTask, "NOT STATUS(SOLVED)", True)
		SetComboIndex(cmbDepTask, masterTask)
		
		EndWait()
	End Sub
	
	Private Sub optTaskMaster_Click() Handles optTaskMaster.Click
		StartWait()
		
		FillComboListFromMacro(cmbDepTask, "MASTER() AND NOT STATUS(SOLVED)", True)
		SetComboIndex(cmbDepTask, masterTask)
		
		EndWait()
	End Sub
	
	Private Sub optTaskNone_Click() Handles optTaskNone.Click
		
		' With no filter, the list holds a single entry built from the first row of the fmtTaskDep
		' table: its name and information joined by a space.
		FillComboListSingleValue(cmbDepTask, GetTabString("fmtTaskDep", 0, "TaskDepName") & " " & GetTabString("fmtTaskDep", 0, "TaskInformation"), True)
		SetComboIndex(cmbDepTask, masterTask)
		
	End Sub
	
	Private Sub cmbDepTask_Click() Handles cmbDepTask.Click
		
		' A click is handled exactly like a text change.
		cmbDepTask_Change()
		
	End Sub
	
	Private Sub cmbDepTask_Change() Handles cmbDepTask.TextChanged
		If lblErrTaskProject.Visible Then
			lblErrTaskProject.ForeColor = System.Drawing.Color.Black
		End If
		SetChanged(True)
	End Sub
	
	
	Private Sub cmbWhatList_GotFocus() Handles cmbWhatList.GotFocus
		' A list holding exactly one item is taken as not yet loaded. It is filled on first focus
		' and its first entry selected. That selection raises cmbWhatList_Change, which refreshes
		' the to-do list.
		If cmbWhatList.Items.Count = 1 Then
			StartWait()
			
			FillWhatList(cmbWhatList)
			cmbWhatList.SelectedIndex = 0
			EndWait()
		End If
	End Sub
	
	Private Sub cmbWhatList_Change() Handles cmbWhatList.TextChanged, cmbWhatList.SelectedIndexChanged
		' Every text or selection change reloads the to-do list.
		RefreshToDo()
	End Sub
End Class
