''' <summary>
''' Checks opening, creating and validating tasks on the task form. Opening a name goes through
''' Start's load path and fills the status, project, severity, assignment, master and approval
''' fields. Start with no name gives a new task, whose Apply button reads Create until the back end
''' accepts it. Each failed Apply shows one message and turns the labels of the missing fields red.
''' </summary>
Public Class TaskTests
    <Fact>
    Sub OpeningATaskShowsItsFieldsAssignmentMasterAndApprovals()
        Dim form = Start("T0001")
        Assert.Equal("SURE Tasks - T0001", form.Text)
        Assert.Equal("APPROVED", form.txtTaskStatus.Text)
        Assert.Equal("CORE", form.cmbTaskProject.Text)
        Assert.Equal("HIGH", form.cmbSeverity.Text)
        ' The entered date is shown in the current culture's short date format.
        Assert.Equal(New Date(2026, 12, 1).ToString("d"), form.txtEntered.Text)
        Assert.True(form.optUsercode.Checked)
        Assert.Equal("JDOE", form.cmbHandle.Text)
        ' T0001 is the master that T0002 depends on, as the dependency text checked for T0002
        ' below shows.
        Assert.Equal("Master task", form.lblMasterPower.Text)
        Assert.Equal("ENTERED", form.lblApproved1.Text)
        Assert.Equal(New Date(2026, 12, 2).ToString("d") & " Anne Smith", form.txtApproved1.Text)
        ' Only one approval is logged for T0001, so the second approval row stays hidden.
        Assert.False(form.txtApproved2.Visible)
        Assert.StartsWith("Login fails after timeout", form.txtInformation.Text)
        form = Start("T0002")
        Assert.Equal("T0001 Login fails after timeout", form.cmbDepTask.Text)
        Assert.Equal("T0002", form.txtTaskName.Text)
    End Sub

    <Fact>
    Sub AnUnknownTaskIsNotFound()
        Dim form = Start("NOPE")
        Assert.Equal("Task not found", form.txtTaskName.Text)
        Assert.EndsWith(": Task not found", Messages.Single())
    End Sub

    <Fact>
    Sub CreateMakesTheTaskAndShowsItUnderItsName()
        Dim form = Start()
        Pick(form.cmbTaskProject, "PORTAL")
        ' The project items are loaded by the DropDown that Pick raises.
        Assert.Equal({"CORE", "PORTAL"}, form.cmbTaskProject.Items.Cast(Of String))
        Pick(form.cmbTaskType, "BUG")
        ' Picking the BUG type fills the empty description with that type's template.
        Assert.Equal("What goes wrong:" & vbCrLf & "How to repeat it:", form.txtInformation.Text)
        form.txtInformation.Text = "Export crashes" & vbCrLf & "on empty lists"
        Click(form.cmdSiteForm)
        TaskMnt.My.MyProject.Forms.SiteForm.txtCustom1.Text = "Ann"
        ' Closing the dialog without OK still keeps the edited value, as the stored SiteContact
        ' shows.
        TaskMnt.My.MyProject.Forms.SiteForm.Close()
        Click(form.cmdApply)
        Assert.Empty(Messages)
        ' The name generated after the seeded T0001 to T0003 is T0004.
        Assert.Equal("T0004", form.txtTaskName.Text)
        Assert.Equal("ENTERED", form.txtTaskStatus.Text)
        Assert.Equal("Apply", form.cmdApply.Text)
        Assert.Equal("SURE Tasks - T0004", form.Text)
        Dim task = StoredTask("T0004")
        Assert.Equal("PORTAL", task.@ProjectName)
        ' Text80_1 holds only the description's first line, "Export crashes", not the text after
        ' the line break.
        Assert.Equal({"Export crashes", "Ann"}, {task.@Text80_1, task.@SiteContact})
    End Sub

    <Fact>
    Sub CreateAsksForEachMissingFieldAndMarksItsLabel()
        Dim form = Start()
        form.txtReference.Text = "R1"
        Click(form.cmdApply)
        ' Only the first missing field is reported. All missing fields' labels turn red at once.
        Assert.Equal({"Enter a Project name"}, Messages)
        Assert.Equal(Drawing.Color.Red, form.lblErrTaskType.ForeColor)
        Assert.Equal(Drawing.Color.Red, form.lblErrDescr.ForeColor)
        Messages.Clear()
        Pick(form.cmbTaskProject, "CORE")
        Click(form.cmdApply)
        Assert.Equal({"Enter a Type"}, Messages)
        Messages.Clear()
        Pick(form.cmbTaskType, "CHANGE")
        Click(form.cmdApply)
        Assert.Equal({"Enter a Description"}, Messages)
        ' A label goes back to black once its field is filled in.
        Assert.Equal(Drawing.Color.Black, form.lblErrTaskType.ForeColor)
        Messages.Clear()
        form.txtTaskName.Text = ""
        Click(form.cmdApply)
        ' A new task also needs a name, and clearing the generated one triggers that check.
        Assert.Equal({"Task name not entered"}, Messages)
        Assert.Equal(Drawing.Color.Red, form.lblErrTaskName.ForeColor)
    End Sub

    <Fact>
    Sub CreatingATakenNameShowsTheBackEndsError()
        Dim form = Start()
        form.txtTaskName.Text = "T0001"
        Pick(form.cmbTaskProject, "CORE")
        Pick(form.cmbTaskType, "CHANGE")
        form.txtInformation.Text = "Again"
        Click(form.cmdApply)
        Assert.Equal({"Task T0001 already exists"}, Messages)
        ' The back end's refusal leaves the form in create mode.
        Assert.Equal("Create", form.cmdApply.Text)
        ' The refused task is still unsaved.
        Assert.True(form.cmdApply.Enabled)
    End Sub
End Class
