''' <summary>
''' Tests how the task form's field helpers convert and bound values, and when leaving a field
''' reports a bad value.
''' </summary>
Public Class FieldCheckTests
    <Fact>
    Sub StoredDatesShowAsDatesAndWholeNumbersKeepTheirBounds()
        Dim form = Start()
        ' Stored dates use yyyyMMdd, and "0" shows as an empty field.
        Assert.Equal(New Date(2026, 12, 15).ToString("d"), form.FormatDate("20261215"))
        Assert.Equal("", form.FormatDate("0"))
        ' The third argument is an inclusive upper bound, so 10 passes and 11 fails. Negative
        ' numbers pass only when the second argument is True.
        Assert.True(form.IsValidInt("10", False, 10))
        Assert.False(form.IsValidInt("11", False, 10))
        Assert.False(form.IsValidInt("-1"))
        Assert.True(form.IsValidInt("-1", True))
        Assert.False(form.IsValidInt("abc"))
    End Sub

    <Fact>
    Sub LeavingAFieldChecksItAndTypingEnablesApply()
        Dim form = Start("T0001")
        Assert.False(form.cmdApply.Enabled)
        ' Typing alone enables Apply before any check runs; the message appears only on LostFocus.
        form.txtActualHrs.Text = "abc"
        Assert.True(form.cmdApply.Enabled)
        Raise(form.txtActualHrs, "LostFocus")
        Assert.Equal("Effort estimated: Invalid value", Messages(0))
        Messages.Clear()
        ' Month 13 makes this date invalid.
        form.txtEntered.Text = "2026-13-45"
        Raise(form.txtEntered, "LostFocus")
        Assert.Equal("Entered: Invalid date", Messages(0))
        Messages.Clear()
        form.txtDelivery.Text = "2027-01-31"
        Raise(form.txtDelivery, "LostFocus")
        Assert.DoesNotContain("Delivery: Invalid date", Messages)
        ' A valid date is accepted and rewritten in the short date format.
        Assert.Equal(New Date(2027, 1, 31).ToString("d"), form.txtDelivery.Text)
    End Sub
End Class
