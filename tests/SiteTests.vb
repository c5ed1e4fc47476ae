''' <summary>
''' Checks the site dialog that a task's site variables fill. Each numbered row shows a label and a
''' text box, check box or combo according to the variable's type. OK checks the values one at a
''' time, and the values are written to the stored task only when Apply is clicked on the task form.
''' The dialog is the program's default SiteForm instance, opened with cmdSiteForm, and saved values
''' are read back from the data file with StoredTask.
''' </summary>
Public Class SiteTests
    <Fact>
    Sub TheSiteDialogShowsEachTypeAndItsValuesAreSavedWithApply()
        Dim form = Start("T0001")
        Click(form.cmdSiteForm)
        Dim site = TaskMnt.My.MyProject.Forms.SiteForm
        Assert.Equal({"Contact person", "Mary"}, {site.lblCustom1.Text, site.txtCustom1.Text})
        Assert.Equal("3", site.txtCustom2.Text)
        ' Dates appear in the current culture's short date format, so the expected text is built
        ' the same way.
        Assert.Equal(New Date(2027, 1, 15).ToString("d"), site.txtCustom3.Text)
        Assert.True(site.chkCustom4.Visible And site.chkCustom4.Checked)
        Assert.False(site.txtCustom5.Visible Or site.chkCustom5.Visible Or site.cmbCustom5.Visible)
        Assert.Equal({"NORTH", "SOUTH"}, site.cmbCustom6.Items.Cast(Of String))
        Assert.Equal("NORTH", site.cmbCustom6.Text)
        Assert.False(site.lblCustom7.Visible)
        site.txtCustom2.Text = "12"
        ' OK only hides the dialog, and the new value reaches the data file once the task is
        ' applied.
        Click(site.cmdOK)
        Assert.False(site.Visible)
        Click(form.cmdApply)
        Assert.Equal("12", StoredTask("T0001").@SiteCount)
    End Sub

    <Fact>
    Sub OkRefusesEachFieldThatFailsItsCheck()
        Dim form = Start("T0001")
        Click(form.cmdSiteForm)
        Dim site = TaskMnt.My.MyProject.Forms.SiteForm
        site.txtCustom1.Text = ""
        site.txtCustom2.Text = "x1"
        site.txtCustom3.Text = "no date"
        ' Each OK reports only the first failing field. The four clicks therefore fix one field at
        ' a time: empty name, then 21 characters, then the bad number, then the bad date, giving
        ' exactly the four messages asserted below.
        Click(site.cmdOK)
        ' 21 characters is one past the size of 20 named in the message.
        site.txtCustom1.Text = New String("a"c, 21)
        Click(site.cmdOK)
        site.txtCustom1.Text = "Ann"
        Click(site.cmdOK)
        site.txtCustom2.Text = "7"
        Click(site.cmdOK)
        Assert.Equal({"The field Contact person must be entered", "The size of the field Contact person is too long ( 20)",
                      "Invalid numeric value for the field Number of sites", "Invalid date value for the field Go-live date"}, Messages)
        Assert.True(site.Visible)
        ' A date that is not mandatory may stay empty.
        site.txtCustom3.Text = ""
        Click(site.cmdOK)
        ' The count stays at four because the successful OK adds no message.
        Assert.Equal(4, Messages.Count)
        Assert.False(site.Visible)
    End Sub
    <Fact>
    Sub RowsWithoutANameOrPastTheEighteenthTakeNoSlot()
        ' The prepare step moves SiteUrgent to the front behind a nameless row and appends 13 note
        ' rows. The nameless row must take no slot. With SiteNote1 landing in slot 7, as asserted
        ' below, thirteen notes would need slots 7 to 19.
        Dim form = Start("T0001", Sub(data)
                                      Dim urgent = data.Elements("fmtTaskVariable").Single(Function(r) r.@TaskVarName = "SiteUrgent")
                                      urgent.Remove()
                                      data.Element("fmtTaskVariable").AddBeforeSelf(<fmtTaskVariable TaskVarName="" TaskVarType="1"/>, urgent)
                                      For i = 1 To 13
                                          data.Add(<fmtTaskVariable TaskVarName=<%= "SiteNote" & i %> TaskVarDescr="Note" TaskVarType="1"/>)
                                      Next
                                  End Sub)
        Click(form.cmdSiteForm)
        Dim site = TaskMnt.My.MyProject.Forms.SiteForm
        Assert.True(site.chkCustom1.Visible And site.chkCustom1.Checked)
        ' The check box takes the same vertical position as the text box in its row.
        Assert.Equal(site.txtCustom1.Top, site.chkCustom1.Top)
        Assert.Equal({"Contact person", "Mary"}, {site.lblCustom2.Text, site.txtCustom2.Text})
        Assert.Equal("NORTH", site.cmbCustom6.Text)
        site.txtCustom2.Text = ""
        Click(site.cmdOK)
        ' The mandatory check moves with the variable to its new slot 2, and the message names the
        ' variable by its description.
        Assert.Equal({"The field Contact person must be entered"}, Messages)
        ' A field with no size takes text of any length.
        site.txtCustom2.Text = "Ann"
        site.txtCustom7.Text = "Call first"
        site.chkCustom1.Checked = False
        Click(site.cmdOK)
        Assert.False(site.Visible)
        Click(form.cmdApply)
        Dim task = StoredTask("T0001")
        ' The unchecked box is stored as an empty string, while the number keeps its seeded value.
        Assert.Equal({"Ann", "3", "", "Call first"}, {task.@SiteContact, task.@SiteCount, task.@SiteUrgent, task.@SiteNote1})
    End Sub
End Class
