''' <summary>
''' Tests that New and Cancel ask before dropping unsaved edits, and that closing the form releases
''' its back-end object.
''' </summary>
Public Class LeaveTests
    <Fact>
    Sub NewAndCancelAskBeforeDroppingChangesAndClosingTellsTheBackEnd()
        Dim form = Start("T0001")
        form.txtReference.Text = "changed"
        ' Each queued answer replies to one question in turn; No keeps the current task on the
        ' form.
        Answers.Enqueue(DialogResult.No)
        Click(form.cmdNew)
        Assert.Equal("T0001", form.txtTaskName.Text)
        Answers.Enqueue(DialogResult.No)
        Click(form.cmdCancel)
        Assert.True(form.Visible)
        Answers.Enqueue(DialogResult.Yes)
        Click(form.cmdNew)
        Assert.Equal("Create", form.cmdApply.Text)
        ' The three prompts come from New (No), Cancel (No) and New (Yes).
        Assert.Equal(3, Messages.Where(Function(m) m = "Data have been changed. Are you sure you want to quit without saving?").Count)
        form.Close()
        Assert.Null(form.objRfW)
    End Sub
End Class
