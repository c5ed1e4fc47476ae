' Fills a task-editing form either blank for creating a task or from the current task's stored
' fields, and checks it before saving or leaving. FormSetup runs once and wires the four approval
' label/textbox pairs into arrays that RefreshForm later indexes by counter. RefreshFormNew and
' RefreshForm both call ResetInfo to drop cached info texts, set which controls are enabled, and
' pass the work to SiteForm when task variable fields exist. RefreshForm reads all values through
' GetString, GetBool and the tab accessors after a "_tsk_State" call, and it also rebuilds the
' approval history from the log. CheckTask validates the required fields, and ChangeTask confirms
' before unsaved edits are dropped.
Partial Friend Class TaskForm
    Inherits System.Windows.Forms.Form

#Region "Form variables"

    ''' <summary>
    ''' True only while FormSetup is running; FillWhatList returns at once while it is set, so the
    ''' scope combo keeps the single entry FormSetup gives it.
    ''' </summary>
    Public bFormSetUp As Boolean

    ''' <summary>
    ''' Cleared by FormSetup before the task variable fields are read.
    ''' </summary>
    Private bGetInfoBlock As Boolean

    ''' <summary>
    ''' Read from the task's MasterTask and PowerTask flags in RefreshForm and reset by FormSetup;
    ''' when both are set, the label shows master.
    ''' </summary>
    Private bMaster As Boolean
    Private bPower As Boolean

    ''' <summary>
    ''' Each info type (description, solution, documentation, reminder) has cached text plus loaded
    ''' and changed flags; ResetInfo clears all four sets together so nothing carries over to the
    ''' next task.
    ''' </summary>
    Private txtDescription As String
    Private bDescriptionLoaded As Boolean
    Private bDescriptionChanged As Boolean
    Private txtSolution As String
    Private bSolutionLoaded As Boolean
    Private bSolutionChanged As Boolean
    Private txtDocumentation As String
    Private bDocumentationLoaded As Boolean
    Private bDocumentationChanged As Boolean
    Private txtReminder As String
    Private bReminderLoaded As Boolean
    Private bReminderChanged As Boolean
    ''' <summary>
    ''' Set back to True by every ResetInfo.
    ''' </summary>
    Private bReminderFirstFocus As Boolean

#End Region

#Region "Form functions"

    Public Sub FillWhatList(ByRef box As System.Windows.Forms.ComboBox)
        If bFormSetUp Then
            Exit Sub
        End If
        ' Clearing first keeps repeated calls from adding duplicate entries.
        box.Items.Clear()
        box.Items.Add("The selected task")
        box.Items.Add("My ToDo list")

        box.Enabled = True
    End Sub

    ''' <summary>
    ''' Must run before RefreshForm, because RefreshForm indexes lblApproved and txtApproved, which
    ''' are filled here; bFormSetUp stays True for the whole body and is cleared only at the end.
    ''' </summary>
    Private Sub FormSetup()

        bCallFunction = False

        bFormSetUp = True

        bGetInfoBlock = False
        GetTaskVariableFields()

        ' During setup only the "selected task" scope exists, and it is selected so that index 0
        ' is valid when RefreshForm sets it again.
        cmbWhatList.Items.Clear()
        cmbWhatList.Items.Add("The selected task")
        cmbWhatList.SelectedIndex = 0

        ResetInfo()

        bMaster = False
        bPower = False

        ' Slots 0 to 3 map to the on-screen approval rows so the log loop can address a row by its
        ' counter.
        lblApproved(0) = lblApproved1
        lblApproved(1) = lblApproved2
        lblApproved(2) = lblApproved3
        lblApproved(3) = lblApproved4

        txtApproved(0) = txtApproved1
        txtApproved(1) = txtApproved2
        txtApproved(2) = txtApproved3
        txtApproved(3) = txtApproved4

        SiteForm.FormSetup()

        bFormSetUp = False
    End Sub

    Private Sub ResetInfo()
        ' An empty curInfo tells RefreshForm to load the description again.
        curInfo = ""
        optDescription.Checked = True
        txtDescription = ""
        bDescriptionChanged = False
        bDescriptionLoaded = False
        txtSolution = ""
        bSolutionChanged = False
        bSolutionLoaded = False
        txtDocumentation = ""
        bDocumentationChanged = False
        bDocumentationLoaded = False
        txtReminder = ""
        bReminderChanged = False
        bReminderLoaded = False
        bReminderFirstFocus = True
    End Sub

    ''' <summary>
    ''' Puts the form into create mode: it blanks values, enables the input combos and shows the
    ''' required-field markers.
    ''' </summary>
    Private Sub RefreshFormNew()

        Dim nTabSize As Int32

        StartWait()

        bNewTask = True
        SetFormCaption("New task")
        ResetInfo()

        cmbToDo.SelectedIndex = -1
        cmbToDo.Text = ""

        txtTaskName.Text = "<new>"
        txtTaskName.Enabled = False
        lblErrTaskName.Visible = False
        ' If the task option table is empty, the options are opened once and the size is read
        ' again; if it is still zero, the name stays "<new>" and disabled.
        nTabSize = GetTabSize("fmtTaskFixed")
        If nTabSize = 0 Then
            Call CallFunction("cfgOpenNoKey", "RisTaskOption", "")
            nTabSize = GetTabSize("fmtTaskFixed")
        End If
        If nTabSize > 0 Then
            ' Hidden name field: stays disabled as "<new>". Visible with TaskFieldME: emptied with
            ' its error label shown, so the user must type a name. Visible without it: enabled
            ' with "<new>".
            If Not GetTabBool("fmtTaskFixed", 0, "TaskFieldHidden") Then
                If GetTabBool("fmtTaskFixed", 0, "TaskFieldME") Then
                    lblErrTaskName.Visible = True
                    txtTaskName.Text = ""
                Else
                    txtTaskName.Text = "<new>"
                End If
                txtTaskName.Enabled = True
            End If
        End If

        txtTaskStatus.Text = ""
        txtTaskSubStatus.Text = ""

        lblMasterPower.Text = ""

        cmbCompileQueue.Enabled = True
        cmbDepartment.Enabled = True

        cmbEnvironment.Enabled = True

        cmbSeverity.Enabled = True
        cmbSeverity.SelectedIndex = -1

        cmbProbability.Enabled = True
        cmbProbability.SelectedIndex = -1

        cmbPriority.Enabled = True
        cmbPriority.SelectedIndex = -1

        cmbRelease.Enabled = True

        cmbReportedBy.Enabled = True

        cmbResources.Enabled = True
        cmbResources.SelectedIndex = -1

        cmbSecurity.Enabled = True

        cmbTaskProject.Enabled = True
        lblErrTaskProject.Visible = True

        cmbTaskType.Enabled = True
        lblErrTaskType.Visible = True

        ' Today's date is formatted as yyyyMMdd and then passed through FormatDate, the same path
        ' RefreshForm uses for stored dates.
        txtEntered.Text = FormatDate(Format(Today, "yyyyMMdd"))
        txtDelivery.Text = ""
        txtActualHrs.Text = ""
        txtReference.Text = ""

        optNotAssigned.Checked = True

        cmbHandle.SelectedIndex = -1
        chkInformByEmail.Checked = False
        lblHandle.Text = ""

        cmbDepTask.Visible = True
        cmbDepTask.SelectedIndex = -1

        optTaskNone.Checked = True
        optTaskAll.Checked = False
        optTaskMaster.Checked = False

        lblApprBy.Visible = False
        lblApproved1.Visible = False
        lblApproved2.Visible = False
        lblApproved3.Visible = False
        lblApproved4.Visible = False
        txtApproved1.Visible = False
        txtApproved2.Visible = False
        txtApproved3.Visible = False
        txtApproved4.Visible = False

        lblErrDescr.Visible = True

        ' A new task can only carry a description; the other info types are enabled by RefreshForm
        ' once the task exists.
        optSolution.Enabled = False
        optDocumentation.Enabled = False
        optReminder.Enabled = False
        optDescription.Enabled = True
        optDescription.Checked = True

        txtInformation.Text = ""
        ' With no task variable fields, the site button is hidden; otherwise SiteForm is reset for
        ' creation as well.
        If nTaskVarFields = 0 Then
            cmdSiteForm.Visible = False
        Else
            SiteForm.RefreshFormNew()
        End If

        ' Ready, Approve and New stay disabled until the task has been created.
        cmdApply.Text = "Create"
        cmdReady.Enabled = False
        cmdApprove.Enabled = False
        cmdNew.Enabled = False

        EndWait()
    End Sub

    ''' <summary>
    ''' Shows the task loaded by "_tsk_State"; every following GetString, GetBool and GetDate reads
    ''' that task's values.
    ''' </summary>
    Private Sub RefreshForm()

        Dim logTabSize, nApproved, n As Int32
        Dim logText As String
        Dim userId, formattedLogTime As String
        Dim statusText As String
        Dim iLogTab As Int32

        StartWait()
        Call CallFunction("_tsk_State", "Task", "")

        cmbWhatList.SelectedIndex = 0

        SetComboIndexToDo(cmbToDo, GetString("TaskName"))
        If (cmbToDo.Text = "") Then
            cmbToDo.Items.Clear()
            cmbToDo.Items.Add(GetString("TaskName") & " " & GetString("Text80_1"))
            cmbToDo.SelectedIndex = 0
            cmbWhatList.SelectedIndex = 0
        End If
        txtTaskName.Text = GetString("TaskName")
        txtTaskName.Enabled = False
        SetFormCaption(txtTaskName.Text)
        lblErrTaskName.Visible = False
        txtTaskStatus.Text = GetString("TaskStatus")
        txtTaskSubStatus.Text = GetString("TaskSubStatus")

        ' ENTERED and SOLVED fill these combos with True; only ENTERED shows the project and type
        ' markers. Any other status passes False and also disables the security combo.
        If txtTaskStatus.Text = "ENTERED" Then
            FillComboListSingleValue(cmbEnvironment, GetString("Environment"), True)
            FillComboListSingleValue(cmbTaskProject, GetString("ProjectName"), True)
            FillComboListSingleValue(cmbTaskType, GetString("TaskType"), True)
            FillComboListSingleValue(cmbSecurity, GetString("SecurityFunc"), True)
            lblErrTaskProject.Visible = True
            lblErrTaskType.Visible = True
        ElseIf txtTaskStatus.Text = "SOLVED" Then
            FillComboListSingleValue(cmbEnvironment, GetString("Environment"), True)
            FillComboListSingleValue(cmbTaskProject, GetString("ProjectName"), True)
            FillComboListSingleValue(cmbTaskType, GetString("TaskType"), True)
            FillComboListSingleValue(cmbSecurity, GetString("SecurityFunc"), True)
            lblErrTaskProject.Visible = False
            lblErrTaskType.Visible = False
        Else
            FillComboListSingleValue(cmbEnvironment, GetString("Environment"), False)
            FillComboListSingleValue(cmbTaskProject, GetString("ProjectName"), False)
            lblErrTaskProject.Visible = False
            FillComboListSingleValue(cmbTaskType, GetString("TaskType"), False)
            lblErrTaskType.Visible = False
            FillComboListSingleValue(cmbSecurity, GetString("SecurityFunc"), False)
            cmbSecurity.Enabled = False
        End If
        LoadSetComboIndex(cmbCompileQueue, GetString("CompileQueue"))
        LoadSetComboIndex(cmbDepartment, GetString("Department"))

        LoadSetComboIndex(cmbSeverity, GetString("TaskSeverity"))
        LoadSetComboIndex(cmbProbability, GetString("TaskProbability"))
        LoadSetComboIndex(cmbPriority, GetString("TaskPriority"))
        LoadSetComboIndex(cmbRelease, GetString("Release"))

        LoadSetComboIndex(cmbReportedBy, GetString("TaskReportedBy"))
        LoadSetComboIndex(cmbResources, GetString("ResourceId"))

        txtEntered.Text = GetDate("TaskReceived")
        txtDelivery.Text = GetDate("TaskDelivery")
        txtActualHrs.Text = GetString("TaskEffort")
        txtReference.Text = GetString("TaskReference")
        ' Handler type is chosen in order user, employee function, team; the first flag that is
        ' True wins, and if none is True the task is shown as not assigned.
        If (GetBool("IsUser")) Then
            optUsercode.Checked = True
            SetListToHandle(ToHandle_Usercode)
            LoadSetComboIndex(cmbHandle, GetString("ByUser"))
            lblHandle.Text = optUsercode.Text
        ElseIf (GetBool("IsEmpFunc")) Then
            optEmployeeFunction.Checked = True
            SetListToHandle(ToHandle_EmpFunc)
            LoadSetComboIndex(cmbHandle, GetString("ByEmpFunc"))
            lblHandle.Text = optEmployeeFunction.Text
        ElseIf (GetBool("IsTeam")) Then
            optTeam.Checked = True
            SetListToHandle(ToHandle_Team)
            LoadSetComboIndex(cmbHandle, GetString("ByTeam"))
            lblHandle.Text = optTeam.Text
        Else
            SetListToHandle(ToHandle_NotAssigned)
            optNotAssigned.Checked = True
            lblHandle.Text = ""
        End If

        GetCheckBox(chkInformByEmail, "InformByEMail")

        bMaster = GetBool("MasterTask")
        bPower = GetBool("PowerTask")
        If bMaster Then
            lblMasterPower.Text = "Master task"
        ElseIf bPower Then
            lblMasterPower.Text = "Power task"
        Else
            lblMasterPower.Text = ""
        End If

        cmbDepTask.Visible = True
        cmbDepTask.SelectedIndex = -1
        optTaskNone.Checked = True
        optTaskAll.Checked = False
        optTaskMaster.Checked = False

        ' When a dependency exists, row 0 of "fmtTaskDep" gives the master name, and its
        ' information is appended only if the name is non-empty.
        If CallFunction("_rpt_IsDepFrom", "Task_Dependent", "") = YesNoCancel.Yes Then
            masterTask = GetTabString("fmtTaskDep", 0, "TaskDepName")
            If masterTask <> "" Then
                masterTask = masterTask & " " & GetTabString("fmtTaskDep", 0, "TaskInformation")
            End If
            FillComboListSingleValue(cmbDepTask, masterTask, True)
        Else
            masterTask = ""
            FillComboListSingleValue(cmbDepTask, "", True)
        End If

        If GetBool("AllowApprove") Then
            cmdApprove.Enabled = True
        Else
            cmdApprove.Enabled = False
        End If

        lblApprBy.Visible = False

        ' All four approval rows are hidden first, so rows from a previously shown task do not
        ' stay visible.
        For n = 0 To 3
            lblApproved(n).Visible = False
            txtApproved(n).Visible = False
        Next n

        ' The approval history is read only for tasks past ENTERED; if the log lookup fails, an
        ' error box is shown and the rows stay hidden.
        If txtTaskStatus.Text <> "ENTERED" Then
            If CallFunction("_ris_BrowseInfo", "LogInfo", "Task,COMPLETE") = YesNoCancel.Yes Then
                logTabSize = GetTabSize("LogInfo")
                nApproved = 0
                For iLogTab = 0 To logTabSize - 1
                    statusText = GetTabString("LogInfo", iLogTab, "LogFunc")
                    If statusText = "Approve" Then
                        logText = GetTabString("LogInfo", iLogTab, "LogText")
                        ' Only LogText that starts with "at status " (10 characters) and is longer
                        ' than that counts; Mid from position 11 keeps the rest, e.g. "at status
                        ' TESTED" gives "TESTED".
                        If (Len(logText) > 10) Then
                            If (Strings.Left(logText, 10) = "at status ") Then
                                statusText = Mid(logText, 11, Len(logText) - 10)
                                userId = GetTabString("LogInfo", iLogTab, "LogUserId")
                                ' The user id is replaced by the user's UserText when the user
                                ' lookup succeeds; otherwise the raw id is shown.
                                PutString("RisUserName", userId)
                                If CallFunction("cfgOpenUser", "RisUser", "") Then
                                    userId = GetString("UserText")
                                End If
                                formattedLogTime = FormatDate(GetTabString("LogInfo", iLogTab, "LogTime"))
                                ' The first four approvals fill rows in order; after that, each
                                ' new one shifts the rows up and drops the oldest. With six
                                ' approvals A to F the rows end up C, D, E, F.
                                If (nApproved < 4) Then
                                    lblApproved(nApproved).Visible = True
                                    lblApproved(nApproved).Text = statusText
                                    txtApproved(nApproved).Visible = True
                                    txtApproved(nApproved).Text = formattedLogTime & " " & userId
                                Else
                                    lblApproved(0).Text = lblApproved(1).Text
                                    lblApproved(1).Text = lblApproved(2).Text
                                    lblApproved(2).Text = lblApproved(3).Text
                                    lblApproved(3).Text = statusText
                                    txtApproved(0).Text = txtApproved(1).Text
                                    txtApproved(1).Text = txtApproved(2).Text
                                    txtApproved(2).Text = txtApproved(3).Text
                                    txtApproved(3).Text = formattedLogTime & " " & userId
                                End If
                                nApproved = nApproved + 1
                            End If
                        End If
                    End If
                Next
                If (nApproved > 0) Then
                    lblApprBy.Visible = True
                End If
            Else
                MsgBox(GetErrorText(), MsgBoxStyle.Critical, "SURE Error")
            End If
        End If

        lblErrDescr.Visible = False

        optDescription.Enabled = True
        optSolution.Enabled = True
        optDocumentation.Enabled = True
        optReminder.Enabled = True

        ' The description is loaded only when no info type is current, which is the state
        ' ResetInfo leaves.
        If curInfo = "" Then
            optDescription.Checked = True
            GetInfoInBox(txtTaskName.Text, InfoType_Description)
        End If

        If nTaskVarFields = 0 Then
            cmdSiteForm.Visible = False
        Else
            SiteForm.RefreshForm()
        End If

        cmdApply.Text = "Apply"
        cmdNew.Enabled = True
        ' Ready is offered only for statuses other than SOLVED and ENTERED.
        If (txtTaskStatus.Text = "SOLVED") Or (txtTaskStatus.Text = "ENTERED") Then
            cmdReady.Enabled = False
        Else
            cmdReady.Enabled = True
        End If

        ' The changed flag is cleared after loading, so filling the controls does not count as a
        ' user edit.
        SetChanged(False)

        EndWait()
    End Sub

    ''' <summary>
    ''' Returns True when something is missing. All checks run and color their labels red or black,
    ''' but only the first missing field shows a message and gets focus; the description is checked
    ''' only while the description option is selected.
    ''' </summary>
    Private Function CheckTask() As Boolean

        Dim bError As Boolean

        bError = False

        If cmbTaskProject.Text = "" Then
            If Not bError Then
                MsgBox("Enter a Project name", MsgBoxStyle.Critical, "Error")
                cmbTaskProject.Focus()
                bError = True
            End If
            lblErrTaskProject.ForeColor = System.Drawing.Color.Red
        Else
            lblErrTaskProject.ForeColor = System.Drawing.Color.Black
        End If

        If cmbTaskType.Text = "" Then
            If Not bError Then
                MsgBox("Enter a Type", MsgBoxStyle.Critical, "Error")
                cmbTaskType.Focus()
                bError = True
            End If
            lblErrTaskType.ForeColor = System.Drawing.Color.Red
        Else
            lblErrTaskType.ForeColor = System.Drawing.Color.Black
        End If

        If optDescription.Checked Then
            If (txtInformation.Text = "") Then
                If Not bError Then
                    MsgBox("Enter a Description", MsgBoxStyle.Critical, "Error")
                    txtInformation.Focus()
                    bError = True
                End If
                lblErrDescr.ForeColor = System.Drawing.Color.Red
            Else
                lblErrDescr.ForeColor = System.Drawing.Color.Black
            End If
        End If

        CheckTask = bError

    End Function

    ''' <summary>
    ''' Asks only when bChanged is set. Yes clears it so the caller may close; No, the default
    ''' button, leaves it set.
    ''' </summary>
    Private Sub ChangeTask()
        If bChanged Then
            If MsgBox("Data have been changed. Are you sure you want to quit without saving?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Close") = MsgBoxResult.Yes Then
                bChanged = False
            End If
        End If
    End Sub

#End Region

End Class
