' Runs the task maintenance form's commands against the SURE back end: starting from command-line
' switches, saving new or edited tasks, approving, and leaving. Every back-end step follows one
' pattern: values are staged by name with PutString, PutDate, PutBool and similar calls, then
' CallFunction names a command and object, and its YesNoCancel reply decides what follows. The
' staged values are shared state, so each call sees whatever TaskName was last put, which is why
' the dependency code switches it and puts it back. TaskForm_Load connects and registers the
' process before anything else, and closing unregisters and disconnects. The bChanged flag,
' changed through SetChanged, controls whether saving or leaving goes ahead.
Option Strict Off
Option Explicit On
Partial Friend Class TaskForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Compared in SaveChangedData: a reminder that still starts with this prefix is not stored,
	''' and its changed flag stays set.
	''' </summary>
	Dim sReminderPrefix As String
	''' <summary>
	''' Compared in SaveChangedData: a solution equal to this text is not stored, though
	''' bSolutionChanged is still cleared.
	''' </summary>
	Dim txtDefaultSolution As String

    ''' <summary>
    ''' Returns True only when the back end answers Yes to AddTotal for a new task or to
    ''' _task_Modify for an existing one. Validation failures, a No reply (which shows the error
    ''' text) and a Cancel reply all return False.
    ''' </summary>
    Private Function SaveChangedData() As Boolean
		' These LostFocus handlers run first so that their effect on the date and hours boxes is
		' in place before those values are read below.
		txtEntered_LostFocus()
		txtDelivery_LostFocus()
		txtActualHrs_LostFocus()
		
		' Resets the error highlight so that the result of an earlier failed attempt does not stay
		' red.
		lblErrTaskName.ForeColor = System.Drawing.Color.Black
		
		' A new task may keep the "<new>" placeholder, because it is sent as an empty name below.
		' An existing task needs a real name of at most 18 characters with no space, so "TASK 1"
		' is rejected.
		If bNewTask Then
			If txtTaskName.Text = "" Then
				lblErrTaskName.ForeColor = System.Drawing.Color.Red
				MsgBox("Task name not entered", MsgBoxStyle.Critical, "Error")
				SaveChangedData = False
				Exit Function
			End If
		Else
			If (txtTaskName.Text = "") Or (txtTaskName.Text = "<new>") Then
				lblErrTaskName.ForeColor = System.Drawing.Color.Red
				MsgBox("Task name not entered", MsgBoxStyle.Critical, "Error")
				SaveChangedData = False
				Exit Function
			End If
			If Len(txtTaskName.Text) > 18 Or InStr(txtTaskName.Text, " ") > 0 Then
				lblErrTaskName.ForeColor = System.Drawing.Color.Red
				MsgBox("Task name not valid", MsgBoxStyle.Critical, "Error")
				SaveChangedData = False
				Exit Function
			End If
		End If
		
		
		Dim bError As Boolean
		
		' For a new task, a True result ends the function with False and shows no message from
		' here.
		bError = CheckTask()
		Dim reply As YesNoCancel
		Dim colPos As Integer
		Dim sText As String
        If bNewTask Then 
			If bError Then
				Exit Function
			End If
			StartWait()
			
			
			' The back end gets an empty name for the placeholder, and the name it stores is read
			' back after the add.
			If txtTaskName.Text = "<new>" Then
				PutString("TaskName", "")
			Else
				PutString("TaskName", txtTaskName.Text)
			End If
			
            ' The dependency is stored only when its combo is visible and not blank, and
            ' GetTaskName is applied to the combo text first.
            If cmbDepTask.Visible And (LTrim(cmbDepTask.Text) <> "") Then
				PutString("TaskGroup", Me.GetTaskName(cmbDepTask.Text))
			Else
				PutString("TaskGroup", "")
			End If
			
			PutString("TaskProject", cmbTaskProject.Text)
			PutString("TaskType", cmbTaskType.Text)
			PutString("Environment", cmbEnvironment.Text)
						
            PutString("TaskReportedBy", cmbReportedBy.Text)
			PutString("TaskReference", txtReference.Text)
			PutString("MasterTask", CStr(bMaster))
			PutString("PowerTask", CStr(bPower))
			
			PutString("SecurityFunc", cmbSecurity.Text)
			
			PutString("TaskSeverity", cmbSeverity.Text)
			PutString("TaskProbability", cmbProbability.Text)
			PutString("TaskPriority", cmbPriority.Text)
			
            PutString("Department", cmbDepartment.Text)
			PutString("Release", cmbRelease.Text)
			PutString("CompileQueue", cmbCompileQueue.Text)
			PutString("ResourceId", cmbResources.Text)
			
            ' Val reads only a leading number, so hours text without one is stored as "0".
            PutString("TaskEffort", CStr(Val(txtActualHrs.Text)))
            PutDate("TaskReceived", txtEntered.Text)
            PutString("TaskReceivedTime", "")
            PutDate("TaskDelivery", txtDelivery.Text)
			
			PutBool("None", optNotAssigned.Checked)
			PutBool("IsUser", optUsercode.Checked)
			PutBool("IsEmpFunc", optEmployeeFunction.Checked)
			PutBool("IsTeam", optTeam.Checked)
			
			
			' Only the handle for the checked option is stored. When none of the three options is
			' checked, ItIsMine records optItIsMine.
			If optUsercode.Checked Then
				PutString("ByUser", cmbHandle.Text)
			ElseIf optEmployeeFunction.Checked Then 
				PutString("ByEmpFunc", cmbHandle.Text)
			ElseIf optTeam.Checked Then 
				PutString("ByTeam", cmbHandle.Text)
			ElseIf optItIsMine.Checked Then 
				PutBool("ItIsMine", True)
			Else
				PutBool("ItIsMine", False)
			End If
			PutCheckBox("InformByEMail", chkInformByEmail)
			
			PutString("EmailOnEntered", "")
			PutString("EmailOnSolved", "")
			
            txtDescription = txtInformation.Text
			' Builds a short title from the first 60 characters of the description, cut before its
			' first CR. It is put as Text80_1 only after the add succeeds; the add itself uses
			' Default_Text80_1.
			sText = Microsoft.VisualBasic.Left(txtDescription, 60)
			colPos = InStr(sText, CR)
			If colPos > 0 Then
				sText = Microsoft.VisualBasic.Left(sText, colPos - 1)
			End If

			PutString("Text80_1", Default_Text80_1)
			PutString("Text80_2", "")
			PutString("Text80_3", "")
			PutString("Text80_4", "")
			PutString("TaskAtt", "")
			' Attachment handling is opened before AddTotal and closed after it, whatever the
			' reply.
			CallFunction("AttOpenFromManual", "SureBrowser", "")
			

            ' A Cancel reply matches neither branch, so no message is shown and the function
            ' returns False.
            reply = CallFunction("AddTotal", "Task", "")
            
			If reply = YesNoCancel.Yes Then
				
                ' Reads back the name stored by the back end, which matters when "<new>" was sent
                ' as an empty name.
                txtTaskName.Text = GetString("TaskName")
				
                CallFunction("_task_SetVar", "SureBrowser", "")
                ' For a new task, the variable fields are saved only once the task exists.
                If nTaskVarFields > 0 Then
                    SiteForm.SaveChangedData()
                End If
				PutInfoNew(txtTaskName.Text, Me.InfoType_Description, txtInformation.Text)
				
				bNewTask = False
                ' Puts the final name and the short title again, so the calls that follow see this
                ' task.
                PutString("TaskName", txtTaskName.Text)
                PutString("Text80_1", sText)
				
				CallFunction("PostTaskLogic", "SureBrowser", "")
				CallFunction("_cmd_Property", "Task", "")
				RefreshForm()
				txtTaskName.Enabled = False
                Me.SetComboIndexToDo(cmbToDo, txtTaskName.Text)
                If cmbToDo.Text = "" Then
                    cmbToDo.Items.Clear()
                    cmbToDo.Items.Add(txtTaskName.Text & " " & GetString("Text80_1"))
                    cmbToDo.SelectedIndex = 0
					cmbWhatList.SelectedIndex = 0
				End If
				SaveChangedData = True
				cmdApply.Text = "Apply"
            ElseIf reply = YesNoCancel.No Then 
				MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
				SaveChangedData = False
			End If
			CallFunction("AttCloseFromManual", "SureBrowser", "")
			
			EndWait()
		Else
			StartWait()
			
			PutString("TaskType", cmbTaskType.Text)
			PutString("TaskProject", cmbTaskProject.Text)
            PutString("ProjectName", cmbTaskProject.Text)
			
			PutString("TaskReference", txtReference.Text)
            PutString("Environment", cmbEnvironment.Text)
			PutString("MasterTask", CStr(bMaster))
			PutString("PowerTask", CStr(bPower))
			
			PutString("SecurityFunc", cmbSecurity.Text)
			
			PutString("TaskSeverity", cmbSeverity.Text)
			PutString("TaskProbability", cmbProbability.Text)
			PutString("TaskPriority", cmbPriority.Text)
			
            PutString("Department", cmbDepartment.Text)
			PutString("Release", cmbRelease.Text)
			PutString("CompileQueue", cmbCompileQueue.Text)
			PutString("ResourceId", cmbResources.Text)
			
            PutString("TaskReportedBy", cmbReportedBy.Text)
            PutString("TaskEffort", CStr(Val(txtActualHrs.Text)))
			
            PutDate("TaskReceived", txtEntered.Text)
            PutString("TaskReceivedTime", "")
            PutDate("TaskDelivery", txtDelivery.Text)
			
			PutCheckBox("InformByEMail", chkInformByEmail)
			PutString("EmailOnEntered", "")
			PutString("EmailOnSolved", "")
			
			' For an existing task, the variable fields are saved before _task_Modify, not after
			' it.
			If nTaskVarFields > 0 Then
                SiteForm.SaveChangedData()
            End If
			
            PutBool("None", optNotAssigned.Checked)
			PutBool("IsUser", optUsercode.Checked)
			PutBool("IsEmpFunc", optEmployeeFunction.Checked)
			PutBool("IsTeam", optTeam.Checked)
			
			If optUsercode.Checked Then
				PutString("ByUser", cmbHandle.Text)
			ElseIf optEmployeeFunction.Checked Then 
				PutString("ByEmpFunc", cmbHandle.Text)
			ElseIf optTeam.Checked Then 
				PutString("ByTeam", cmbHandle.Text)
			End If
            ' This path always stores ItIsMine as False.
            PutBool("ItIsMine", False)
			
			PutString("TaskAtt", attName)
			PutString("TaskName", txtTaskName.Text)
			
			' When the chosen dependency differs from masterTask, the old link is removed first.
			' TaskName becomes the master and TaskDepName this task for _ris_Delete, then TaskName
			' is put back so that _task_Modify acts on this task. A failed delete shows its error
			' but the save continues.
			If GetTaskName(masterTask) <> Me.GetTaskName(cmbDepTask.Text) Then
				If LTrim(masterTask) <> "" Then
					PutString("TaskName", Me.GetTaskName(masterTask))
					PutString("TaskDepName", txtTaskName.Text)
					reply = CallFunction("_ris_Delete", "Task_Dependent", "")
                    If reply = YesNoCancel.No Then
						MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
					End If
					PutString("TaskName", txtTaskName.Text)
				End If
			End If
			
            reply = CallFunction("_task_Modify", "Task", "")
			
			If reply = YesNoCancel.Yes Then
                ' The new link is added only after the modify succeeds, with this task as TaskName
                ' and the selected task as TaskDepName. A hidden or blank combo adds no link.
                If GetTaskName(masterTask) <> Me.GetTaskName(cmbDepTask.Text) Then
					If cmbDepTask.Visible And (LTrim(cmbDepTask.Text) <> "") Then
						PutString("TaskName", txtTaskName.Text)
						PutString("TaskDepName", Me.GetTaskName(cmbDepTask.Text))
                        If CallFunction("_tsk_AddDep", "Task_Dependent", "") = YesNoCancel.No Then
                            MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
                        End If
					End If
				End If
				
                ' Each info text below is written only when its flag is set, and the flag is
                ' cleared once it is written.
                SaveCurrentInfo()
				
				If bDescriptionChanged Then
					PutInfoNew(txtTaskName.Text, Me.InfoType_Description, txtDescription)
					bDescriptionChanged = False
				End If
				
				If bSolutionChanged Then
					If txtSolution <> txtDefaultSolution Then
						PutInfoNew(txtTaskName.Text, Me.InfoType_Solution, txtSolution)
					End If
					bSolutionChanged = False
				End If
				
				If bDocumentationChanged Then
					PutInfoNew(txtTaskName.Text, Me.InfoType_Documentation, txtDocumentation)
					bDocumentationChanged = False
				End If
				
				If bReminderChanged Then
					' A reminder still starting with the prefix is skipped and bReminderChanged
					' stays True, so a later save checks it again.
					If Microsoft.VisualBasic.Left(txtReminder, Len(sReminderPrefix)) <> sReminderPrefix Then
						PutInfoNew(txtTaskName.Text, Me.InfoType_Reminder, txtReminder)
						bReminderChanged = False
					End If
				End If
				
				PutString("TaskName", txtTaskName.Text)
				CallFunction("_cmd_Property", "Task", "")
                RefreshForm()
				SaveChangedData = True
				
				CallFunction("RefreshTaskLogic", "SureBrowser", "")
			ElseIf reply = YesNoCancel.No Then 
				MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
				SaveChangedData = False
			End If
			EndWait()
			
		End If
		
		' Clears bChanged only when the back end took the change. A refused call and the
		' validation exits above leave it set.
		If SaveChangedData Then SetChanged(False)
	End Function
	
	''' <summary>
	''' Inserts CRLF at the caret and moves the caret past both characters. For example, "abc" with
	''' the caret at 1 becomes "a" &amp; CRLF &amp; "bc" with the caret at 3.
	''' </summary>
	Private Sub EnterInInfo()
		Dim nStartPos As Integer
		
        nStartPos = txtInformation.SelectionStart
        ' With the caret at position 0, the break is added at the end of the text, not at the
        ' start.
        If nStartPos > 0 Then
            txtInformation.Text = Microsoft.VisualBasic.Left(txtInformation.Text, nStartPos) & CRLF & Mid(txtInformation.Text, nStartPos + 1)
            txtInformation.SelectionStart = nStartPos + 2
        Else
            txtInformation.Text = txtInformation.Text & CRLF
            txtInformation.SelectionStart = Len(txtInformation.Text)
        End If
		SetChanged(True)
	End Sub

	Dim attUpdate As String
	
	''' <summary>
	''' Returns True only when attUpdate is set and the downloaded attachment's file time is later.
	''' Both values are fixed-width yyyyMMddHHmmss strings that run from year down to seconds, so a
	''' plain string comparison orders them by time. Any error, such as a missing file, jumps to
	''' NotFound and leaves False.
	''' </summary>
	Private Function AttIsModified() As Boolean
		Dim dtFile As Date
        Dim updateDate As String
		AttIsModified = False
		On Error GoTo NotFound
		If attUpdate <> "" Then
            dtFile = FileDateTime(GetDownloadDir() & attName)
            updateDate = Format(dtFile, "yyyyMMddHHmmss")
            If updateDate > attUpdate Then
                AttIsModified = True
            Else
                AttIsModified = False
            End If
        Else
            AttIsModified = False
        End If
        Exit Function
NotFound:
    End Function

    Private Sub TaskForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sTask As String
        Dim bConnected As Boolean
        Dim SureCommand As String
        Dim CommandArguments As String
        sTask = ""


        CommandArguments = Trim(Command())

        ' Reads leading switches until an argument does not start with "/". /A starts a new task,
        ' /U takes the following argument as the task to edit, and /O takes the following argument
        ' as OLEID; other letters are skipped.
        Do While Microsoft.VisualBasic.Left(CommandArguments, 1) = "/"
            SureCommand = UCase(Mid(CommandArguments, 2, 1))
            CommandArguments = SkipArg(CommandArguments)

            Select Case SureCommand
                Case "A"
                    sTask = ""
                    bNewTask = True
                Case "U"
                    sTask = NextArg(CommandArguments)
                    bNewTask = False
                    CommandArguments = SkipArg(CommandArguments)
                Case "O"
                    OLEID = NextArg(CommandArguments)
                    CommandArguments = SkipArg(CommandArguments)
            End Select
        Loop
        bConnected = False
        ' Keeps retrying the connection; choosing Cancel ends the whole program.
        Do
            bConnected = ConnectToSURE()
            If Not bConnected Then
                If MsgBox("Cannot conncet to SURE", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Connectie SURE") = MsgBoxResult.Cancel Then
                    End
                End If
            End If
        Loop Until bConnected

        ' The process id is put as TaskMaintPID before TaskMaintOpen, and again before
        ' TaskMaintClose when leaving.
        PutInt("TaskMaintPID", System.Diagnostics.Process.GetCurrentProcess.Id)
        CallFunction("TaskMaintOpen", "SureBrowser", "")

        lblWait.Visible = False
        SetFormCaption("")
        FormSetup()

        If bNewTask Then
            RefreshFormNew()
        Else
            Me.thisTask = sTask
            PutString("TaskName", sTask)
            ' _cmd_Property loads the task named in TaskName; if it fails, the name box shows
            ' "Task not found".
            If CallFunction("_cmd_Property", "Task", "") = YesNoCancel.Yes Then
                RefreshForm()
            Else
                txtTaskName.Text = "Task not found"
                MsgBox(sTask & ": Task not found", MsgBoxStyle.Critical, "Error")
            End If
        End If

        ' Cleared after the form is filled, so loading does not count as an edit.
        SetChanged(False)
    End Sub
	
	''' <summary>
	''' When the form closes, SureBrowser is refreshed for the shown task, then the process
	''' unregisters and disconnects.
	''' </summary>
	Private Sub TaskForm_Unload(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.FormClosing
        ' Form is unloading!
        PutString("TaskName", txtTaskName.Text)
        CallFunction("RefreshTaskLogic", "SureBrowser", "")
        PutInt("TaskMaintPID", System.Diagnostics.Process.GetCurrentProcess.Id)
        CallFunction("TaskMaintClose", "SureBrowser", "")
		DisconnectFromSURE()

    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        ' While the information box has focus, this button, Cancel and New insert a line break
        ' instead.
        If bInfoHasFocus Then
            EnterInInfo()
        ElseIf bChanged Then
            ' Saves only when there are unsaved edits.
            If SaveChangedData() Then
                SetChanged(False)
            End If
        End If
    End Sub
	
	''' <summary>
	''' After a successful approval the task is reloaded and the description view is selected. A
	''' Cancel reply shows nothing.
	''' </summary>
	Private Sub cmdApprove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApprove.Click
		Dim reply As YesNoCancel
		StartWait()
        reply = CallFunction("_tsk_Approve", "Task", "")
        If reply = YesNoCancel.Yes Then
            If CallFunction("_cmd_Property", "Task", "") = YesNoCancel.Yes Then
                RefreshForm()
                optDescription_Click()
                SetChanged(False)
            Else
                MsgBox(txtTaskName.Text & ": Task not found", MsgBoxStyle.Critical, "Error")
            End If
        ElseIf reply = YesNoCancel.No Then
            MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
        End If
        EndWait()
    End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		If bInfoHasFocus Then
			EnterInInfo()
		Else
            ' ChangeTask runs first. The program ends only if bChanged is False afterwards, after
            ' the same unregister and disconnect as closing the form.
            ChangeTask()
			If bChanged = False Then
                PutInt("TaskMaintPID", System.Diagnostics.Process.GetCurrentProcess.Id)
                CallFunction("TaskMaintClose", "SureBrowser", "")
				DisconnectFromSURE()
				End
			End If
		End If
	End Sub
	
	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		If bInfoHasFocus Then
			EnterInInfo()
		Else
            ' The blank new-task form is shown only if bChanged is False after ChangeTask.
            ChangeTask()
            If bChanged = False Then
                RefreshFormNew()
            End If
		End If
	End Sub
	
End Class
