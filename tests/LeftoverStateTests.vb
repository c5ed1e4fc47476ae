''' <summary>
''' Tests that state left over from one task or dialog does not leak into the next, and that the
''' site dialog keeps its fields.
''' </summary>
Public Class LeftoverStateTests
    <Fact>
    Sub AnotherTaskShowsItsOwnInformationTexts()
        Dim form = Start("T0001")
        Pick(form.cmbWhatList, "My ToDo list")
        Pick(form.cmbToDo, "T0002 Add export to portal")
        Assert.Equal("T0002", form.txtTaskName.Text)
        ' The text shown after picking T0002 must be that task's own, not the one loaded for
        ' T0001.
        Assert.Equal("Add an export button to the portal.", form.txtInformation.Text)
        Click(form.cmdNew)
        Assert.Equal("", form.txtInformation.Text)
    End Sub

    <Fact>
    Sub AMasterThatIsGoneIsNotRemovedAgain()
        Dim form = Start("T0002")
        form.cmbDepTask.Text = ""
        ' The first Apply removes the dependency. The second Apply must not try to remove it
        ' again, which the empty Messages check confirms.
        Click(form.cmdApply)
        form.txtReference.Text = "R2"
        Click(form.cmdApply)
        Assert.Empty(Messages)
        Assert.Empty(XElement.Load(DataFile).Elements("Dependency"))
        Assert.Equal("R2", StoredTask("T0002").@TaskReference)
    End Sub

    <Fact>
    Sub TheSiteDialogClosedWithItsCloseBoxKeepsItsFields()
        Dim form = Start("T0001")
        Click(form.cmdSiteForm)
        Dim site = TaskMnt.My.MyProject.Forms.SiteForm
        ' The close box hides the dialog rather than disposing it.
        site.Close()
        Assert.False(site.IsDisposed Or site.Visible)
        Click(form.cmdSiteForm)
        ' Opening the dialog again reuses the same instance, so the field it already held is still
        ' there.
        Assert.Same(site, TaskMnt.My.MyProject.Forms.SiteForm)
        Assert.Equal("Mary", site.txtCustom1.Text)
    End Sub
End Class
