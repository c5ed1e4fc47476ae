''' <summary>
''' Tests that Apply writes a task's edits to the data file and Print lays out the task sheet. Each
''' test opens a task, changes the form's controls and then checks the stored XML, the form or
''' printer.txt.
''' </summary>
Public Class ChangeTests
    <Fact>
    Sub ApplySendsFieldsAssignmentMasterAndChangedTexts()
        Dim form = Start("T0002")
        Pick(form.cmbSeverity, "HIGH")
        Click(form.optUsercode)
        Pick(form.cmbHandle, "ASMITH")
        form.cmbDepTask.Text = "T0003"
        form.txtInformation.Text = "Export to portal as CSV"
        ' The problem text typed before this click must still be stored under PRB, while the next
        ' text goes under DOC; the asserts on both info types check that switching keeps each text
        ' apart.
        Click(form.optDocumentation)
        form.txtInformation.Text = "See the export guide"
        Click(form.cmdApply)
        Assert.Empty(Messages)
        Dim task = StoredTask("T0002")
        Assert.Equal("HIGH", task.@TaskSeverity)
        Assert.Equal({"Y", "ASMITH"}, {task.@IsUser, task.@ByUser})
        Dim deps = XElement.Load(DataFile).Elements("Dependency").Select(Function(d) d.@TaskName & ">" & d.@TaskDepName)
        ' Equal on the whole sequence requires that T0002 ends with exactly one dependency, and
        ' that it is on T0003.
        Assert.Equal({"T0002>T0003"}, deps)
        Assert.Equal("Export to portal as CSV", form.GetInfoNew("T0002", "PRB"))
        Assert.Equal("See the export guide", form.GetInfoNew("T0002", "DOC"))
        ' Apply is disabled again once the changes are saved.
        Assert.False(form.cmdApply.Enabled)
    End Sub

    <Fact>
    Sub InformationTextsComeBackWholeWhateverTheirLength()
        Dim form = Start("T0002")
        ' The first text, 108 characters, is one line; the second, 700 lines with CrLf, is 6890
        ' characters (10×8 + 90×9 + 600×10). Each pass applies the text and reads it back whole.
        For Each info As String In {New String("a"c, 108), String.Concat(Enumerable.Range(0, 700).Select(Function(i) "line " & i & vbCrLf))}
            form.txtInformation.Text = info
            Click(form.cmdApply)
            Assert.Equal(info, form.GetInfoNew("T0002", "PRB"))
        Next
    End Sub

    <Fact>
    Sub PrintSendsTheTaskSheetToThePrinter()
        Dim form = Start("T0001")
        Click(form.cmdPrint)
        Dim sheet = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "printer.txt"))
        ' Each sheet row has 17 spaces, then the label padded to column 53, then the value. For
        ' "SOURCE" that is 23 characters plus 30 spaces of padding.
        Dim row = Function(label As String, value As String) (Space(17) & label).PadRight(53) & value
        ' The second printed line holds the task name after 9 spaces; the first line is not
        ' checked.
        Assert.Equal(Space(9) & "T0001", sheet(1))
        Assert.Equal(Space(12) & "Login fails after timeout", sheet(2))
        Assert.Contains(row(form.lblEntered.Text, form.txtEntered.Text), sheet)
        Assert.Contains(row(form.chkInformByEmail.Text, "Yes"), sheet)
        Assert.Contains(row("SOURCE", "login.c"), sheet)
        Assert.DoesNotContain(row("SOURCE", "session.c"), sheet)
        ' The entry date prints in the current culture's short date format, followed by the user's
        ' name.
        Assert.Contains(row("ENTERED", New Date(2026, 12, 2).ToString("d") & " Anne Smith"), sheet)
        Assert.Equal(Space(17) & "The session expires and the login page loops.", sheet.Last())
    End Sub
End Class
