Public Class ListTests
    <Fact>
    Sub TheToDoListHoldsTheUsersOpenTasksAndPickingOneLoadsIt()
        Dim form = Start("T0002")
        Pick(form.cmbWhatList, "My ToDo list")
        ' The list starts with a blank item, followed by each open task as its name and
        ' description.
        Assert.Equal({"", "T0001 Login fails after timeout", "T0002 Add export to portal"}, form.cmbToDo.Items.Cast(Of String))
        Pick(form.cmbToDo, "T0001 Login fails after timeout")
        Assert.Equal("T0001", form.txtTaskName.Text)
        Assert.Equal("APPROVED", form.txtTaskStatus.Text)
        ' Picking a task only loads it, so nothing is unsaved and Apply is expected to stay
        ' disabled.
        Assert.False(form.cmdApply.Enabled)
    End Sub

    <Fact>
    Sub AnEmptyToDoListSaysSo()
        ' The prepare step sets the data's user attribute to another user, so the list holds only
        ' its blank item.
        Dim form = Start("T0002", Sub(data) data.@user = "ASMITH")
        Pick(form.cmbWhatList, "My ToDo list")
        Assert.Equal({"No tasks in ToDo list"}, Messages)
        Assert.Equal({""}, form.cmbToDo.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub MasterTaskOptionsFillTheListFromTheQuery()
        Dim form = Start("T0002")
        Click(form.optTaskAll)
        Assert.Equal({"", "T0001", "T0002"}, form.cmbDepTask.Items.Cast(Of String))
        Click(form.optTaskMaster)
        Assert.Equal({"", "T0001"}, form.cmbDepTask.Items.Cast(Of String))
        Click(form.optTaskNone)
        ' Here there is no leading blank item: the combo keeps only the task's current dependency.
        Assert.Equal({"T0001 Login fails after timeout"}, form.cmbDepTask.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub HandledByFillsTheHandlerListOrEmptiesAndLocksIt()
        Dim form = Start("T0001")
        Click(form.optTeam)
        ' The handler items are filled on DropDown, so the event is raised before they are read.
        Raise(form.cmbHandle, "DropDown")
        Assert.Equal({"", "ALPHA", "BETA"}, form.cmbHandle.Items.Cast(Of String))
        Assert.Equal(form.optTeam.Text, form.lblHandle.Text)
        Click(form.optEmployeeFunction)
        Raise(form.cmbHandle, "DropDown")
        Assert.Equal({"", "DEVELOPER", "TESTER"}, form.cmbHandle.Items.Cast(Of String))
        Click(form.optNotAssigned)
        ' Not assigned empties and disables the combo and counts as an edit, so Apply turns on.
        Assert.Empty(form.cmbHandle.Items)
        Assert.False(form.cmbHandle.Enabled)
        Assert.True(form.cmdApply.Enabled)
    End Sub
End Class
