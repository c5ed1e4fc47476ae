Partial Class TaskForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskForm))
        Me.cmbWhatList = New System.Windows.Forms.ComboBox()
        Me.cmbToDo = New System.Windows.Forms.ComboBox()
        Me.lblTaskStatus = New System.Windows.Forms.Label()
        Me.txtTaskStatus = New System.Windows.Forms.TextBox()
        Me.txtTaskSubStatus = New System.Windows.Forms.TextBox()
        Me.lblMasterPower = New System.Windows.Forms.Label()
        Me.lblDepTask = New System.Windows.Forms.Label()
        Me.cmbDepTask = New System.Windows.Forms.ComboBox()
        Me.optTaskNone = New System.Windows.Forms.RadioButton()
        Me.optTaskMaster = New System.Windows.Forms.RadioButton()
        Me.optTaskAll = New System.Windows.Forms.RadioButton()
        Me.lblTaskName = New System.Windows.Forms.Label()
        Me.lblEnvironment = New System.Windows.Forms.Label()
        Me.lblTaskProject = New System.Windows.Forms.Label()
        Me.lblTaskType = New System.Windows.Forms.Label()
        Me.lblPriority = New System.Windows.Forms.Label()
        Me.lblCompileQueue = New System.Windows.Forms.Label()
        Me.lblResources = New System.Windows.Forms.Label()
        Me.lblRelease = New System.Windows.Forms.Label()
        Me.lblDepartment = New System.Windows.Forms.Label()
        Me.lblErrTaskName = New System.Windows.Forms.Label()
        Me.lblErrTaskProject = New System.Windows.Forms.Label()
        Me.lblErrTaskType = New System.Windows.Forms.Label()
        Me.txtTaskName = New System.Windows.Forms.TextBox()
        Me.cmbEnvironment = New System.Windows.Forms.ComboBox()
        Me.cmbTaskProject = New System.Windows.Forms.ComboBox()
        Me.cmbTaskType = New System.Windows.Forms.ComboBox()
        Me.cmbPriority = New System.Windows.Forms.ComboBox()
        Me.cmbCompileQueue = New System.Windows.Forms.ComboBox()
        Me.cmbResources = New System.Windows.Forms.ComboBox()
        Me.cmbRelease = New System.Windows.Forms.ComboBox()
        Me.cmbDepartment = New System.Windows.Forms.ComboBox()
        Me.lblReportedBy = New System.Windows.Forms.Label()
        Me.lblEntered = New System.Windows.Forms.Label()
        Me.lblDelivery = New System.Windows.Forms.Label()
        Me.lblActualHrs = New System.Windows.Forms.Label()
        Me.lblSecurity = New System.Windows.Forms.Label()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.cmbReportedBy = New System.Windows.Forms.ComboBox()
        Me.txtEntered = New System.Windows.Forms.TextBox()
        Me.txtDelivery = New System.Windows.Forms.TextBox()
        Me.txtActualHrs = New System.Windows.Forms.TextBox()
        Me.cmbSecurity = New System.Windows.Forms.ComboBox()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.frmToHandleBy = New System.Windows.Forms.GroupBox()
        Me.lblHandle = New System.Windows.Forms.Label()
        Me.chkInformByEmail = New System.Windows.Forms.CheckBox()
        Me.cmbHandle = New System.Windows.Forms.ComboBox()
        Me.optTeam = New System.Windows.Forms.RadioButton()
        Me.optEmployeeFunction = New System.Windows.Forms.RadioButton()
        Me.optUsercode = New System.Windows.Forms.RadioButton()
        Me.optNotAssigned = New System.Windows.Forms.RadioButton()
        Me.optItIsMine = New System.Windows.Forms.RadioButton()
        Me.lblApprBy = New System.Windows.Forms.Label()
        Me.lblApproved1 = New System.Windows.Forms.Label()
        Me.lblApproved2 = New System.Windows.Forms.Label()
        Me.lblApproved3 = New System.Windows.Forms.Label()
        Me.lblApproved4 = New System.Windows.Forms.Label()
        Me.txtApproved1 = New System.Windows.Forms.Label()
        Me.txtApproved2 = New System.Windows.Forms.Label()
        Me.txtApproved3 = New System.Windows.Forms.Label()
        Me.txtApproved4 = New System.Windows.Forms.Label()
        Me.frmInfo = New System.Windows.Forms.GroupBox()
        Me.lblErrDescr = New System.Windows.Forms.Label()
        Me.txtInformation = New System.Windows.Forms.TextBox()
        Me.optReminder = New System.Windows.Forms.RadioButton()
        Me.optDocumentation = New System.Windows.Forms.RadioButton()
        Me.optSolution = New System.Windows.Forms.RadioButton()
        Me.optDescription = New System.Windows.Forms.RadioButton()
        Me.lblWait = New System.Windows.Forms.Label()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdReady = New System.Windows.Forms.Button()
        Me.cmdApprove = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSiteForm = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.lblSeverity = New System.Windows.Forms.Label()
        Me.lblProbability = New System.Windows.Forms.Label()
        Me.cmbSeverity = New System.Windows.Forms.ComboBox()
        Me.cmbProbability = New System.Windows.Forms.ComboBox()
        Me.frmToHandleBy.SuspendLayout()
        Me.frmInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbWhatList
        '
        Me.cmbWhatList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWhatList.FormattingEnabled = True
        Me.cmbWhatList.Location = New System.Drawing.Point(14, 12)
        Me.cmbWhatList.Name = "cmbWhatList"
        Me.cmbWhatList.Size = New System.Drawing.Size(368, 21)
        Me.cmbWhatList.TabIndex = 0
        '
        'cmbToDo
        '
        Me.cmbToDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbToDo.FormattingEnabled = True
        Me.cmbToDo.Location = New System.Drawing.Point(14, 38)
        Me.cmbToDo.Name = "cmbToDo"
        Me.cmbToDo.Size = New System.Drawing.Size(368, 21)
        Me.cmbToDo.TabIndex = 1
        '
        'lblTaskStatus
        '
        Me.lblTaskStatus.Location = New System.Drawing.Point(414, 14)
        Me.lblTaskStatus.Name = "lblTaskStatus"
        Me.lblTaskStatus.Size = New System.Drawing.Size(231, 13)
        Me.lblTaskStatus.TabIndex = 2
        Me.lblTaskStatus.Text = "SURE status"
        '
        'txtTaskStatus
        '
        Me.txtTaskStatus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtTaskStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaskStatus.Location = New System.Drawing.Point(500, 12)
        Me.txtTaskStatus.Name = "txtTaskStatus"
        Me.txtTaskStatus.Size = New System.Drawing.Size(92, 13)
        Me.txtTaskStatus.TabIndex = 3
        '
        'txtTaskSubStatus
        '
        Me.txtTaskSubStatus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtTaskSubStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaskSubStatus.Location = New System.Drawing.Point(592, 12)
        Me.txtTaskSubStatus.Name = "txtTaskSubStatus"
        Me.txtTaskSubStatus.Size = New System.Drawing.Size(92, 13)
        Me.txtTaskSubStatus.TabIndex = 4
        '
        'lblMasterPower
        '
        Me.lblMasterPower.Location = New System.Drawing.Point(694, 14)
        Me.lblMasterPower.Name = "lblMasterPower"
        Me.lblMasterPower.Size = New System.Drawing.Size(76, 13)
        Me.lblMasterPower.TabIndex = 5
        Me.lblMasterPower.Text = "M/P"
        '
        'lblDepTask
        '
        Me.lblDepTask.Location = New System.Drawing.Point(404, 44)
        Me.lblDepTask.Name = "lblDepTask"
        Me.lblDepTask.Size = New System.Drawing.Size(108, 13)
        Me.lblDepTask.TabIndex = 6
        Me.lblDepTask.Text = "Master of this task"
        '
        'cmbDepTask
        '
        Me.cmbDepTask.FormattingEnabled = True
        Me.cmbDepTask.Location = New System.Drawing.Point(522, 42)
        Me.cmbDepTask.Name = "cmbDepTask"
        Me.cmbDepTask.Size = New System.Drawing.Size(248, 21)
        Me.cmbDepTask.TabIndex = 7
        '
        'optTaskNone
        '
        Me.optTaskNone.Location = New System.Drawing.Point(522, 68)
        Me.optTaskNone.Name = "optTaskNone"
        Me.optTaskNone.Size = New System.Drawing.Size(180, 17)
        Me.optTaskNone.TabIndex = 9
        Me.optTaskNone.TabStop = True
        Me.optTaskNone.Text = "Show no task"
        Me.optTaskNone.UseVisualStyleBackColor = True
        '
        'optTaskMaster
        '
        Me.optTaskMaster.Location = New System.Drawing.Point(522, 86)
        Me.optTaskMaster.Name = "optTaskMaster"
        Me.optTaskMaster.Size = New System.Drawing.Size(180, 17)
        Me.optTaskMaster.TabIndex = 10
        Me.optTaskMaster.TabStop = True
        Me.optTaskMaster.Text = "Show all existing master tasks"
        Me.optTaskMaster.UseVisualStyleBackColor = True
        '
        'optTaskAll
        '
        Me.optTaskAll.Location = New System.Drawing.Point(522, 104)
        Me.optTaskAll.Name = "optTaskAll"
        Me.optTaskAll.Size = New System.Drawing.Size(180, 17)
        Me.optTaskAll.TabIndex = 11
        Me.optTaskAll.TabStop = True
        Me.optTaskAll.Text = "Show all open tasks"
        Me.optTaskAll.UseVisualStyleBackColor = True
        '
        'lblTaskName
        '
        Me.lblTaskName.Location = New System.Drawing.Point(10, 78)
        Me.lblTaskName.Name = "lblTaskName"
        Me.lblTaskName.Size = New System.Drawing.Size(76, 13)
        Me.lblTaskName.TabIndex = 12
        Me.lblTaskName.Text = "Identification"
        Me.lblTaskName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEnvironment
        '
        Me.lblEnvironment.Location = New System.Drawing.Point(10, 102)
        Me.lblEnvironment.Name = "lblEnvironment"
        Me.lblEnvironment.Size = New System.Drawing.Size(76, 13)
        Me.lblEnvironment.TabIndex = 13
        Me.lblEnvironment.Text = "Environment"
        Me.lblEnvironment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTaskProject
        '
        Me.lblTaskProject.Location = New System.Drawing.Point(10, 126)
        Me.lblTaskProject.Name = "lblTaskProject"
        Me.lblTaskProject.Size = New System.Drawing.Size(76, 13)
        Me.lblTaskProject.TabIndex = 14
        Me.lblTaskProject.Text = "Project"
        Me.lblTaskProject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTaskType
        '
        Me.lblTaskType.Location = New System.Drawing.Point(10, 150)
        Me.lblTaskType.Name = "lblTaskType"
        Me.lblTaskType.Size = New System.Drawing.Size(76, 13)
        Me.lblTaskType.TabIndex = 15
        Me.lblTaskType.Text = "Type"
        Me.lblTaskType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPriority
        '
        Me.lblPriority.Location = New System.Drawing.Point(10, 222)
        Me.lblPriority.Name = "lblPriority"
        Me.lblPriority.Size = New System.Drawing.Size(76, 13)
        Me.lblPriority.TabIndex = 16
        Me.lblPriority.Text = "Priority"
        Me.lblPriority.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCompileQueue
        '
        Me.lblCompileQueue.Location = New System.Drawing.Point(412, 294)
        Me.lblCompileQueue.Name = "lblCompileQueue"
        Me.lblCompileQueue.Size = New System.Drawing.Size(80, 13)
        Me.lblCompileQueue.TabIndex = 17
        Me.lblCompileQueue.Text = "Compile queue"
        Me.lblCompileQueue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResources
        '
        Me.lblResources.Location = New System.Drawing.Point(10, 247)
        Me.lblResources.Name = "lblResources"
        Me.lblResources.Size = New System.Drawing.Size(76, 13)
        Me.lblResources.TabIndex = 18
        Me.lblResources.Text = "Resources"
        Me.lblResources.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRelease
        '
        Me.lblRelease.Location = New System.Drawing.Point(10, 271)
        Me.lblRelease.Name = "lblRelease"
        Me.lblRelease.Size = New System.Drawing.Size(76, 13)
        Me.lblRelease.TabIndex = 19
        Me.lblRelease.Text = "Release"
        Me.lblRelease.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDepartment
        '
        Me.lblDepartment.Location = New System.Drawing.Point(14, 295)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(72, 13)
        Me.lblDepartment.TabIndex = 20
        Me.lblDepartment.Text = "Department"
        Me.lblDepartment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblErrTaskName
        '
        Me.lblErrTaskName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrTaskName.Location = New System.Drawing.Point(86, 80)
        Me.lblErrTaskName.Name = "lblErrTaskName"
        Me.lblErrTaskName.Size = New System.Drawing.Size(8, 13)
        Me.lblErrTaskName.TabIndex = 21
        Me.lblErrTaskName.Text = "*"
        Me.lblErrTaskName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblErrTaskName.Visible = False
        '
        'lblErrTaskProject
        '
        Me.lblErrTaskProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrTaskProject.Location = New System.Drawing.Point(86, 128)
        Me.lblErrTaskProject.Name = "lblErrTaskProject"
        Me.lblErrTaskProject.Size = New System.Drawing.Size(8, 13)
        Me.lblErrTaskProject.TabIndex = 22
        Me.lblErrTaskProject.Text = "*"
        Me.lblErrTaskProject.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblErrTaskProject.Visible = False
        '
        'lblErrTaskType
        '
        Me.lblErrTaskType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrTaskType.Location = New System.Drawing.Point(86, 152)
        Me.lblErrTaskType.Name = "lblErrTaskType"
        Me.lblErrTaskType.Size = New System.Drawing.Size(8, 13)
        Me.lblErrTaskType.TabIndex = 23
        Me.lblErrTaskType.Text = "*"
        Me.lblErrTaskType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblErrTaskType.Visible = False
        '
        'txtTaskName
        '
        Me.txtTaskName.Location = New System.Drawing.Point(94, 76)
        Me.txtTaskName.Name = "txtTaskName"
        Me.txtTaskName.Size = New System.Drawing.Size(248, 20)
        Me.txtTaskName.TabIndex = 24
        '
        'cmbEnvironment
        '
        Me.cmbEnvironment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEnvironment.FormattingEnabled = True
        Me.cmbEnvironment.Location = New System.Drawing.Point(94, 100)
        Me.cmbEnvironment.Name = "cmbEnvironment"
        Me.cmbEnvironment.Size = New System.Drawing.Size(248, 21)
        Me.cmbEnvironment.TabIndex = 25
        '
        'cmbTaskProject
        '
        Me.cmbTaskProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaskProject.FormattingEnabled = True
        Me.cmbTaskProject.Location = New System.Drawing.Point(94, 124)
        Me.cmbTaskProject.Name = "cmbTaskProject"
        Me.cmbTaskProject.Size = New System.Drawing.Size(248, 21)
        Me.cmbTaskProject.TabIndex = 26
        '
        'cmbTaskType
        '
        Me.cmbTaskType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaskType.FormattingEnabled = True
        Me.cmbTaskType.Location = New System.Drawing.Point(94, 148)
        Me.cmbTaskType.Name = "cmbTaskType"
        Me.cmbTaskType.Size = New System.Drawing.Size(248, 21)
        Me.cmbTaskType.TabIndex = 27
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.FormattingEnabled = True
        Me.cmbPriority.Location = New System.Drawing.Point(94, 220)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(248, 21)
        Me.cmbPriority.TabIndex = 28
        '
        'cmbCompileQueue
        '
        Me.cmbCompileQueue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompileQueue.FormattingEnabled = True
        Me.cmbCompileQueue.Location = New System.Drawing.Point(500, 292)
        Me.cmbCompileQueue.Name = "cmbCompileQueue"
        Me.cmbCompileQueue.Size = New System.Drawing.Size(248, 21)
        Me.cmbCompileQueue.TabIndex = 29
        '
        'cmbResources
        '
        Me.cmbResources.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResources.FormattingEnabled = True
        Me.cmbResources.Location = New System.Drawing.Point(94, 244)
        Me.cmbResources.Name = "cmbResources"
        Me.cmbResources.Size = New System.Drawing.Size(248, 21)
        Me.cmbResources.TabIndex = 30
        '
        'cmbRelease
        '
        Me.cmbRelease.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRelease.FormattingEnabled = True
        Me.cmbRelease.Location = New System.Drawing.Point(94, 268)
        Me.cmbRelease.Name = "cmbRelease"
        Me.cmbRelease.Size = New System.Drawing.Size(248, 21)
        Me.cmbRelease.TabIndex = 31
        '
        'cmbDepartment
        '
        Me.cmbDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartment.FormattingEnabled = True
        Me.cmbDepartment.Location = New System.Drawing.Point(94, 292)
        Me.cmbDepartment.Name = "cmbDepartment"
        Me.cmbDepartment.Size = New System.Drawing.Size(248, 21)
        Me.cmbDepartment.TabIndex = 32
        '
        'lblReportedBy
        '
        Me.lblReportedBy.Location = New System.Drawing.Point(350, 150)
        Me.lblReportedBy.Name = "lblReportedBy"
        Me.lblReportedBy.Size = New System.Drawing.Size(142, 13)
        Me.lblReportedBy.TabIndex = 33
        Me.lblReportedBy.Text = "Reported by"
        Me.lblReportedBy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEntered
        '
        Me.lblEntered.Location = New System.Drawing.Point(350, 174)
        Me.lblEntered.Name = "lblEntered"
        Me.lblEntered.Size = New System.Drawing.Size(142, 13)
        Me.lblEntered.TabIndex = 34
        Me.lblEntered.Text = "Entered"
        Me.lblEntered.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDelivery
        '
        Me.lblDelivery.Location = New System.Drawing.Point(350, 198)
        Me.lblDelivery.Name = "lblDelivery"
        Me.lblDelivery.Size = New System.Drawing.Size(142, 13)
        Me.lblDelivery.TabIndex = 35
        Me.lblDelivery.Text = "Delivery"
        Me.lblDelivery.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblActualHrs
        '
        Me.lblActualHrs.Location = New System.Drawing.Point(350, 222)
        Me.lblActualHrs.Name = "lblActualHrs"
        Me.lblActualHrs.Size = New System.Drawing.Size(142, 13)
        Me.lblActualHrs.TabIndex = 36
        Me.lblActualHrs.Text = "Effort estimated"
        Me.lblActualHrs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSecurity
        '
        Me.lblSecurity.Location = New System.Drawing.Point(350, 246)
        Me.lblSecurity.Name = "lblSecurity"
        Me.lblSecurity.Size = New System.Drawing.Size(142, 13)
        Me.lblSecurity.TabIndex = 37
        Me.lblSecurity.Text = "Temporary employee role"
        Me.lblSecurity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReference
        '
        Me.lblReference.Location = New System.Drawing.Point(350, 270)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(142, 13)
        Me.lblReference.TabIndex = 38
        Me.lblReference.Text = "Reference"
        Me.lblReference.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbReportedBy
        '
        Me.cmbReportedBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportedBy.FormattingEnabled = True
        Me.cmbReportedBy.Location = New System.Drawing.Point(500, 148)
        Me.cmbReportedBy.Name = "cmbReportedBy"
        Me.cmbReportedBy.Size = New System.Drawing.Size(248, 21)
        Me.cmbReportedBy.TabIndex = 39
        '
        'txtEntered
        '
        Me.txtEntered.Location = New System.Drawing.Point(500, 172)
        Me.txtEntered.Name = "txtEntered"
        Me.txtEntered.Size = New System.Drawing.Size(100, 20)
        Me.txtEntered.TabIndex = 40
        '
        'txtDelivery
        '
        Me.txtDelivery.Location = New System.Drawing.Point(500, 196)
        Me.txtDelivery.Name = "txtDelivery"
        Me.txtDelivery.Size = New System.Drawing.Size(100, 20)
        Me.txtDelivery.TabIndex = 41
        '
        'txtActualHrs
        '
        Me.txtActualHrs.Location = New System.Drawing.Point(500, 220)
        Me.txtActualHrs.Name = "txtActualHrs"
        Me.txtActualHrs.Size = New System.Drawing.Size(100, 20)
        Me.txtActualHrs.TabIndex = 42
        '
        'cmbSecurity
        '
        Me.cmbSecurity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecurity.FormattingEnabled = True
        Me.cmbSecurity.Location = New System.Drawing.Point(500, 244)
        Me.cmbSecurity.Name = "cmbSecurity"
        Me.cmbSecurity.Size = New System.Drawing.Size(248, 21)
        Me.cmbSecurity.TabIndex = 43
        '
        'txtReference
        '
        Me.txtReference.Location = New System.Drawing.Point(500, 268)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Size = New System.Drawing.Size(248, 20)
        Me.txtReference.TabIndex = 44
        '
        'frmToHandleBy
        '
        Me.frmToHandleBy.Controls.Add(Me.lblHandle)
        Me.frmToHandleBy.Controls.Add(Me.chkInformByEmail)
        Me.frmToHandleBy.Controls.Add(Me.cmbHandle)
        Me.frmToHandleBy.Controls.Add(Me.optTeam)
        Me.frmToHandleBy.Controls.Add(Me.optEmployeeFunction)
        Me.frmToHandleBy.Controls.Add(Me.optUsercode)
        Me.frmToHandleBy.Controls.Add(Me.optNotAssigned)
        Me.frmToHandleBy.Controls.Add(Me.optItIsMine)
        Me.frmToHandleBy.Location = New System.Drawing.Point(13, 324)
        Me.frmToHandleBy.Name = "frmToHandleBy"
        Me.frmToHandleBy.Size = New System.Drawing.Size(382, 122)
        Me.frmToHandleBy.TabIndex = 45
        Me.frmToHandleBy.TabStop = False
        Me.frmToHandleBy.Text = "To handle by"
        '
        'lblHandle
        '
        Me.lblHandle.Location = New System.Drawing.Point(265, 21)
        Me.lblHandle.Name = "lblHandle"
        Me.lblHandle.Size = New System.Drawing.Size(100, 13)
        Me.lblHandle.TabIndex = 7
        '
        'chkInformByEmail
        '
        Me.chkInformByEmail.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInformByEmail.Location = New System.Drawing.Point(187, 86)
        Me.chkInformByEmail.Name = "chkInformByEmail"
        Me.chkInformByEmail.Size = New System.Drawing.Size(165, 24)
        Me.chkInformByEmail.TabIndex = 6
        Me.chkInformByEmail.Text = "Inform assignment via email"
        Me.chkInformByEmail.UseVisualStyleBackColor = True
        '
        'cmbHandle
        '
        Me.cmbHandle.FormattingEnabled = True
        Me.cmbHandle.Location = New System.Drawing.Point(116, 42)
        Me.cmbHandle.Name = "cmbHandle"
        Me.cmbHandle.Size = New System.Drawing.Size(248, 21)
        Me.cmbHandle.TabIndex = 5
        '
        'optTeam
        '
        Me.optTeam.Location = New System.Drawing.Point(12, 96)
        Me.optTeam.Name = "optTeam"
        Me.optTeam.Size = New System.Drawing.Size(90, 17)
        Me.optTeam.TabIndex = 4
        Me.optTeam.TabStop = True
        Me.optTeam.Text = "Team"
        Me.optTeam.UseVisualStyleBackColor = True
        '
        'optEmployeeFunction
        '
        Me.optEmployeeFunction.Location = New System.Drawing.Point(12, 78)
        Me.optEmployeeFunction.Name = "optEmployeeFunction"
        Me.optEmployeeFunction.Size = New System.Drawing.Size(90, 17)
        Me.optEmployeeFunction.TabIndex = 3
        Me.optEmployeeFunction.TabStop = True
        Me.optEmployeeFunction.Text = "Function"
        Me.optEmployeeFunction.UseVisualStyleBackColor = True
        '
        'optUsercode
        '
        Me.optUsercode.Location = New System.Drawing.Point(12, 60)
        Me.optUsercode.Name = "optUsercode"
        Me.optUsercode.Size = New System.Drawing.Size(90, 17)
        Me.optUsercode.TabIndex = 2
        Me.optUsercode.TabStop = True
        Me.optUsercode.Text = "Usercode"
        Me.optUsercode.UseVisualStyleBackColor = True
        '
        'optNotAssigned
        '
        Me.optNotAssigned.Location = New System.Drawing.Point(12, 42)
        Me.optNotAssigned.Name = "optNotAssigned"
        Me.optNotAssigned.Size = New System.Drawing.Size(90, 17)
        Me.optNotAssigned.TabIndex = 1
        Me.optNotAssigned.TabStop = True
        Me.optNotAssigned.Text = "Not assigned"
        Me.optNotAssigned.UseVisualStyleBackColor = True
        '
        'optItIsMine
        '
        Me.optItIsMine.Location = New System.Drawing.Point(12, 16)
        Me.optItIsMine.Name = "optItIsMine"
        Me.optItIsMine.Size = New System.Drawing.Size(180, 17)
        Me.optItIsMine.TabIndex = 0
        Me.optItIsMine.TabStop = True
        Me.optItIsMine.Text = "I start working for this task"
        Me.optItIsMine.UseVisualStyleBackColor = True
        '
        'lblApprBy
        '
        Me.lblApprBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprBy.Location = New System.Drawing.Point(500, 324)
        Me.lblApprBy.Name = "lblApprBy"
        Me.lblApprBy.Size = New System.Drawing.Size(248, 23)
        Me.lblApprBy.TabIndex = 46
        Me.lblApprBy.Text = "....... Approved by"
        Me.lblApprBy.Visible = False
        '
        'lblApproved1
        '
        Me.lblApproved1.Location = New System.Drawing.Point(424, 350)
        Me.lblApproved1.Name = "lblApproved1"
        Me.lblApproved1.Size = New System.Drawing.Size(72, 13)
        Me.lblApproved1.TabIndex = 47
        Me.lblApproved1.Text = "approved"
        Me.lblApproved1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblApproved1.Visible = False
        '
        'lblApproved2
        '
        Me.lblApproved2.Location = New System.Drawing.Point(424, 370)
        Me.lblApproved2.Name = "lblApproved2"
        Me.lblApproved2.Size = New System.Drawing.Size(72, 13)
        Me.lblApproved2.TabIndex = 48
        Me.lblApproved2.Text = "approved"
        Me.lblApproved2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblApproved2.Visible = False
        '
        'lblApproved3
        '
        Me.lblApproved3.Location = New System.Drawing.Point(424, 390)
        Me.lblApproved3.Name = "lblApproved3"
        Me.lblApproved3.Size = New System.Drawing.Size(72, 13)
        Me.lblApproved3.TabIndex = 49
        Me.lblApproved3.Text = "approved"
        Me.lblApproved3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblApproved3.Visible = False
        '
        'lblApproved4
        '
        Me.lblApproved4.Location = New System.Drawing.Point(424, 410)
        Me.lblApproved4.Name = "lblApproved4"
        Me.lblApproved4.Size = New System.Drawing.Size(72, 13)
        Me.lblApproved4.TabIndex = 50
        Me.lblApproved4.Text = "approved"
        Me.lblApproved4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblApproved4.Visible = False
        '
        'txtApproved1
        '
        Me.txtApproved1.Location = New System.Drawing.Point(500, 350)
        Me.txtApproved1.Name = "txtApproved1"
        Me.txtApproved1.Size = New System.Drawing.Size(100, 13)
        Me.txtApproved1.TabIndex = 51
        Me.txtApproved1.Text = "by"
        Me.txtApproved1.Visible = False
        '
        'txtApproved2
        '
        Me.txtApproved2.Location = New System.Drawing.Point(500, 370)
        Me.txtApproved2.Name = "txtApproved2"
        Me.txtApproved2.Size = New System.Drawing.Size(100, 13)
        Me.txtApproved2.TabIndex = 52
        Me.txtApproved2.Text = "by"
        Me.txtApproved2.Visible = False
        '
        'txtApproved3
        '
        Me.txtApproved3.Location = New System.Drawing.Point(500, 390)
        Me.txtApproved3.Name = "txtApproved3"
        Me.txtApproved3.Size = New System.Drawing.Size(100, 13)
        Me.txtApproved3.TabIndex = 53
        Me.txtApproved3.Text = "by"
        Me.txtApproved3.Visible = False
        '
        'txtApproved4
        '
        Me.txtApproved4.Location = New System.Drawing.Point(500, 410)
        Me.txtApproved4.Name = "txtApproved4"
        Me.txtApproved4.Size = New System.Drawing.Size(100, 13)
        Me.txtApproved4.TabIndex = 54
        Me.txtApproved4.Text = "by"
        Me.txtApproved4.Visible = False
        '
        'frmInfo
        '
        Me.frmInfo.Controls.Add(Me.lblErrDescr)
        Me.frmInfo.Controls.Add(Me.txtInformation)
        Me.frmInfo.Controls.Add(Me.optReminder)
        Me.frmInfo.Controls.Add(Me.optDocumentation)
        Me.frmInfo.Controls.Add(Me.optSolution)
        Me.frmInfo.Controls.Add(Me.optDescription)
        Me.frmInfo.Location = New System.Drawing.Point(15, 458)
        Me.frmInfo.Name = "frmInfo"
        Me.frmInfo.Size = New System.Drawing.Size(754, 131)
        Me.frmInfo.TabIndex = 55
        Me.frmInfo.TabStop = False
        Me.frmInfo.Text = "Information"
        '
        'lblErrDescr
        '
        Me.lblErrDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrDescr.Location = New System.Drawing.Point(112, 18)
        Me.lblErrDescr.Name = "lblErrDescr"
        Me.lblErrDescr.Size = New System.Drawing.Size(8, 13)
        Me.lblErrDescr.TabIndex = 5
        Me.lblErrDescr.Text = "*"
        Me.lblErrDescr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblErrDescr.Visible = False
        '
        'txtInformation
        '
        Me.txtInformation.Location = New System.Drawing.Point(124, 16)
        Me.txtInformation.Multiline = True
        Me.txtInformation.Name = "txtInformation"
        Me.txtInformation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInformation.Size = New System.Drawing.Size(608, 102)
        Me.txtInformation.TabIndex = 4
        '
        'optReminder
        '
        Me.optReminder.Location = New System.Drawing.Point(12, 72)
        Me.optReminder.Name = "optReminder"
        Me.optReminder.Size = New System.Drawing.Size(100, 17)
        Me.optReminder.TabIndex = 3
        Me.optReminder.TabStop = True
        Me.optReminder.Text = "Reminder"
        Me.optReminder.UseVisualStyleBackColor = True
        '
        'optDocumentation
        '
        Me.optDocumentation.Location = New System.Drawing.Point(12, 54)
        Me.optDocumentation.Name = "optDocumentation"
        Me.optDocumentation.Size = New System.Drawing.Size(100, 17)
        Me.optDocumentation.TabIndex = 2
        Me.optDocumentation.TabStop = True
        Me.optDocumentation.Text = "Documentation"
        Me.optDocumentation.UseVisualStyleBackColor = True
        '
        'optSolution
        '
        Me.optSolution.Location = New System.Drawing.Point(12, 36)
        Me.optSolution.Name = "optSolution"
        Me.optSolution.Size = New System.Drawing.Size(100, 17)
        Me.optSolution.TabIndex = 1
        Me.optSolution.TabStop = True
        Me.optSolution.Text = "Solution"
        Me.optSolution.UseVisualStyleBackColor = True
        '
        'optDescription
        '
        Me.optDescription.Location = New System.Drawing.Point(12, 18)
        Me.optDescription.Name = "optDescription"
        Me.optDescription.Size = New System.Drawing.Size(100, 17)
        Me.optDescription.TabIndex = 0
        Me.optDescription.TabStop = True
        Me.optDescription.Text = "Description"
        Me.optDescription.UseVisualStyleBackColor = True
        '
        'lblWait
        '
        Me.lblWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblWait.Location = New System.Drawing.Point(14, 594)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(97, 29)
        Me.lblWait.TabIndex = 56
        Me.lblWait.Text = "WAIT..."
        Me.lblWait.Visible = False
        '
        'cmdNew
        '
        Me.cmdNew.Location = New System.Drawing.Point(203, 600)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(72, 23)
        Me.cmdNew.TabIndex = 57
        Me.cmdNew.Text = "New"
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'cmdReady
        '
        Me.cmdReady.Location = New System.Drawing.Point(283, 600)
        Me.cmdReady.Name = "cmdReady"
        Me.cmdReady.Size = New System.Drawing.Size(72, 23)
        Me.cmdReady.TabIndex = 58
        Me.cmdReady.Text = "Ready"
        Me.cmdReady.UseVisualStyleBackColor = True
        '
        'cmdApprove
        '
        Me.cmdApprove.Location = New System.Drawing.Point(363, 600)
        Me.cmdApprove.Name = "cmdApprove"
        Me.cmdApprove.Size = New System.Drawing.Size(72, 23)
        Me.cmdApprove.TabIndex = 59
        Me.cmdApprove.Text = "Approve"
        Me.cmdApprove.UseVisualStyleBackColor = True
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(443, 600)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(72, 23)
        Me.cmdApply.TabIndex = 60
        Me.cmdApply.Text = "Apply"
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(523, 600)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 23)
        Me.cmdCancel.TabIndex = 61
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSiteForm
        '
        Me.cmdSiteForm.Location = New System.Drawing.Point(633, 192)
        Me.cmdSiteForm.Name = "cmdSiteForm"
        Me.cmdSiteForm.Size = New System.Drawing.Size(136, 28)
        Me.cmdSiteForm.TabIndex = 73
        Me.cmdSiteForm.Text = "Site specific data >>>"
        Me.cmdSiteForm.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Location = New System.Drawing.Point(754, 600)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(28, 25)
        Me.cmdPrint.TabIndex = 67
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'lblSeverity
        '
        Me.lblSeverity.Location = New System.Drawing.Point(14, 175)
        Me.lblSeverity.Name = "lblSeverity"
        Me.lblSeverity.Size = New System.Drawing.Size(76, 13)
        Me.lblSeverity.TabIndex = 74
        Me.lblSeverity.Text = "Severity"
        Me.lblSeverity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProbability
        '
        Me.lblProbability.Location = New System.Drawing.Point(14, 198)
        Me.lblProbability.Name = "lblProbability"
        Me.lblProbability.Size = New System.Drawing.Size(76, 13)
        Me.lblProbability.TabIndex = 75
        Me.lblProbability.Text = "Probability"
        Me.lblProbability.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSeverity
        '
        Me.cmbSeverity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeverity.FormattingEnabled = True
        Me.cmbSeverity.Location = New System.Drawing.Point(94, 172)
        Me.cmbSeverity.Name = "cmbSeverity"
        Me.cmbSeverity.Size = New System.Drawing.Size(248, 21)
        Me.cmbSeverity.TabIndex = 76
        '
        'cmbProbability
        '
        Me.cmbProbability.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProbability.FormattingEnabled = True
        Me.cmbProbability.Location = New System.Drawing.Point(94, 196)
        Me.cmbProbability.Name = "cmbProbability"
        Me.cmbProbability.Size = New System.Drawing.Size(248, 21)
        Me.cmbProbability.TabIndex = 77
        '
        'TaskForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 633)
        Me.Controls.Add(Me.cmbProbability)
        Me.Controls.Add(Me.cmbSeverity)
        Me.Controls.Add(Me.lblProbability)
        Me.Controls.Add(Me.lblSeverity)
        Me.Controls.Add(Me.cmdSiteForm)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cmdApprove)
        Me.Controls.Add(Me.cmdReady)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.lblWait)
        Me.Controls.Add(Me.frmInfo)
        Me.Controls.Add(Me.txtApproved4)
        Me.Controls.Add(Me.txtApproved3)
        Me.Controls.Add(Me.txtApproved2)
        Me.Controls.Add(Me.txtApproved1)
        Me.Controls.Add(Me.lblApproved4)
        Me.Controls.Add(Me.lblApproved3)
        Me.Controls.Add(Me.lblApproved2)
        Me.Controls.Add(Me.lblApproved1)
        Me.Controls.Add(Me.lblApprBy)
        Me.Controls.Add(Me.frmToHandleBy)
        Me.Controls.Add(Me.txtReference)
        Me.Controls.Add(Me.cmbSecurity)
        Me.Controls.Add(Me.txtActualHrs)
        Me.Controls.Add(Me.txtDelivery)
        Me.Controls.Add(Me.txtEntered)
        Me.Controls.Add(Me.cmbReportedBy)
        Me.Controls.Add(Me.lblReference)
        Me.Controls.Add(Me.lblSecurity)
        Me.Controls.Add(Me.lblActualHrs)
        Me.Controls.Add(Me.lblDelivery)
        Me.Controls.Add(Me.lblEntered)
        Me.Controls.Add(Me.lblReportedBy)
        Me.Controls.Add(Me.cmbDepartment)
        Me.Controls.Add(Me.cmbRelease)
        Me.Controls.Add(Me.cmbResources)
        Me.Controls.Add(Me.cmbCompileQueue)
        Me.Controls.Add(Me.cmbPriority)
        Me.Controls.Add(Me.cmbTaskType)
        Me.Controls.Add(Me.cmbTaskProject)
        Me.Controls.Add(Me.cmbEnvironment)
        Me.Controls.Add(Me.txtTaskName)
        Me.Controls.Add(Me.lblErrTaskType)
        Me.Controls.Add(Me.lblErrTaskProject)
        Me.Controls.Add(Me.lblErrTaskName)
        Me.Controls.Add(Me.lblDepartment)
        Me.Controls.Add(Me.lblRelease)
        Me.Controls.Add(Me.lblResources)
        Me.Controls.Add(Me.lblCompileQueue)
        Me.Controls.Add(Me.lblPriority)
        Me.Controls.Add(Me.lblTaskType)
        Me.Controls.Add(Me.lblTaskProject)
        Me.Controls.Add(Me.lblEnvironment)
        Me.Controls.Add(Me.lblTaskName)
        Me.Controls.Add(Me.optTaskAll)
        Me.Controls.Add(Me.optTaskMaster)
        Me.Controls.Add(Me.optTaskNone)
        Me.Controls.Add(Me.cmbDepTask)
        Me.Controls.Add(Me.lblDepTask)
        Me.Controls.Add(Me.lblMasterPower)
        Me.Controls.Add(Me.txtTaskSubStatus)
        Me.Controls.Add(Me.txtTaskStatus)
        Me.Controls.Add(Me.lblTaskStatus)
        Me.Controls.Add(Me.cmbToDo)
        Me.Controls.Add(Me.cmbWhatList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TaskForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TaskForm"
        Me.frmToHandleBy.ResumeLayout(False)
        Me.frmInfo.ResumeLayout(False)
        Me.frmInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
