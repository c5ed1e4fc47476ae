''' <summary>
''' Checks the workflow actions on an opened task. Approve, Ready and It is mine each move the
''' task's status on, and the approval rows show the logged approvals. Message boxes are answered
''' from Answers through the Ui module's timer, which gives OK or Yes when nothing is queued.
''' </summary>
Public Class WorkflowTests
    <Fact>
    Sub ApproveMovesTheStatusOnAndAddsTheApproval()
        Dim form = Start("T0001")
        Click(form.optDocumentation)
        Click(form.cmdApprove)
        ' Back on the description, with its option checked.
        Assert.True(form.optDescription.Checked)
        Assert.StartsWith("Login fails after timeout", form.txtInformation.Text)
        ' APPROVED moves on to TESTED, and the new approval row is labelled with the status it was
        ' given at, dated today.
        Assert.Equal("TESTED", form.txtTaskStatus.Text)
        Assert.Equal("APPROVED", form.lblApproved2.Text)
        Assert.Equal(Today.ToString("d") & " John Doe", form.txtApproved2.Text)
        Assert.False(form.cmdApprove.Enabled)
    End Sub

    <Fact>
    Sub MoreThanFourApprovalsShowTheLastFour()
        ' Five more Approve entries are added after the seeded one. Their LogTime values, such as
        ' 20261203, are shown as short dates with the logging user.
        Dim form = Start("T0001", Sub(data)
                                      For i = 1 To 4
                                          data.Add(<LogInfo TaskName="T0001" LogFunc="Approve" LogText=<%= "at status S" & i %> LogUserId="NOBODY" LogTime="20261203"/>)
                                      Next
                                      data.Add(<LogInfo TaskName="T0001" LogFunc="Approve" LogText="approved anyway" LogUserId="JDOE" LogTime="20261204"/>)
                                  End Sub)
        ' The four rows show S1 to S4 from the log text, and row four carries the S4 entry's date
        ' and user.
        Assert.Equal({"S1", "S2", "S3", "S4"}, {form.lblApproved1.Text, form.lblApproved2.Text, form.lblApproved3.Text, form.lblApproved4.Text})
        Assert.Equal(New Date(2026, 12, 3).ToString("d") & " NOBODY", form.txtApproved4.Text)
    End Sub

    <Fact>
    Sub ReadyWithoutASolutionAsksFirstAndCancelLeavesTheTask()
        Dim form = Start("T0001")
        ' Cancel on the first box leaves the task's status unchanged.
        Answers.Enqueue(DialogResult.Cancel)
        Click(form.cmdReady)
        Assert.Equal("APPROVED", form.txtTaskStatus.Text)
        Assert.Equal({"Task T0001 has no solution. Make it ready all the same?"}, Messages)
        ' OK makes the task solved despite the missing solution. The second box is only counted,
        ' not matched, below.
        Answers.Enqueue(DialogResult.OK)
        Click(form.cmdReady)
        Assert.Equal("SOLVED", form.txtTaskStatus.Text)
        Assert.Equal("SOLVED", StoredTask("T0001").@TaskStatus)
        Assert.False(form.cmdReady.Enabled)
        Assert.Equal(2, Messages.Count)
    End Sub

    <Fact>
    Sub ItIsMineReactivatesASolvedTaskAndAssignsItToTheUser()
        Dim form = Start("T0003")
        ' On the solved T0003, It is mine asks nothing and reactivates the task. It stores IsUser
        ' Y and the user code as ByUser.
        Click(form.optItIsMine)
        Assert.Empty(Messages)
        Assert.Equal("APPROVED", form.txtTaskStatus.Text)
        Assert.True(form.optUsercode.Checked)
        Assert.Equal("JDOE", form.cmbHandle.Text)
        Assert.Equal({"Y", "JDOE"}, {StoredTask("T0003").@IsUser, StoredTask("T0003").@ByUser})
    End Sub
End Class
