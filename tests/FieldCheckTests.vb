Public Class FieldCheckTests
    <Fact>
    Sub StoredDatesShowAsDatesAndWholeNumbersKeepTheirBounds()
        Dim form = Start()
        Assert.Equal(New Date(2026, 12, 15).ToString("d"), form.FormatDate("20261215"))
        Assert.Equal("", form.FormatDate("0"))
        Assert.True(form.IsValidInt("10", False, 10))
        Assert.False(form.IsValidInt("11", False, 10))
        Assert.False(form.IsValidInt("-1"))
        Assert.True(form.IsValidInt("-1", True))
        Assert.False(form.IsValidInt("abc"))
    End Sub
End Class
