''' <summary>
''' Checks that the information box switches among the description, documentation, solution and
''' reminder views and keeps each view's unsaved text while another view is shown. Apply saves each
''' edited view under its own code, which GetInfoNew reads back.
''' </summary>
Public Class ViewTests
    <Fact>
    Sub EachInformationViewShowsAndKeepsItsOwnText()
        Dim form = Start("T0001")
        Click(form.optDocumentation)
        Assert.Equal("", form.txtInformation.Text)
        Assert.False(form.cmdApply.Enabled)
        form.txtInformation.Text = "Manual page 4"
        Click(form.optSolution)
        ' An empty solution view is filled with its template.
        Assert.Equal("Cause:" & vbCrLf & "Fix:", form.txtInformation.Text)
        form.txtInformation.Text = "Restart the session"
        Click(form.optReminder)
        ' The reminder view adds a header line with today's date and the user, plus a placeholder
        ' that is left selected for overtyping.
        Assert.Contains(" by JDOE" & vbCrLf & "   ... new ..." & vbCrLf, form.txtInformation.Text)
        Assert.StartsWith(Format(Today, "dd-MM-yyyy"), form.txtInformation.Text)
        Assert.Equal("... new ...", form.txtInformation.SelectedText)
        ' OnKeyDown is found by reflection and invoked on the text box, sending Control+A, which
        ' selects all the text.
        form.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.txtInformation, {New KeyEventArgs(Keys.Control Or Keys.A)})
        Assert.Equal(form.txtInformation.Text, form.txtInformation.SelectedText)
        Click(form.optDocumentation)
        Assert.Equal("Manual page 4", form.txtInformation.Text)
        Click(form.optDescription)
        Assert.StartsWith("Login fails after timeout", form.txtInformation.Text)
        Click(form.cmdApply)
        Assert.Equal("Restart the session", form.GetInfoNew("T0001", "SOL"))
        Assert.Equal("Manual page 4", form.GetInfoNew("T0001", "DOC"))
        ' The reminder was only viewed, never edited, so no text is stored for it.
        Assert.Equal("", form.GetInfoNew("T0001", "REM"))
    End Sub
End Class
