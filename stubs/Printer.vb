' Stand-in for the printing device behind the PowerPacks VB6 Printer, which these machines lack.
' It holds only the members TaskForm calls and writes each document's lines as plain text to
' printer.txt beside the program when EndDoc ends the document.
Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
    Public Class Printer
        Private lines As New List(Of String)
        Public Property Font As System.Drawing.Font
        Public Property FontSize As Single
        Public Property FontBold As Boolean

        Public Sub Scale()
        End Sub

        ' Prints one line: TAB(n) moves to column n, any other value is written as text.
        Public Sub Print(ByVal ParamArray args() As Object)
            Dim line As String = ""
            For Each arg As Object In args
                If TypeOf arg Is TabInfo Then
                    line = line.PadRight(CType(arg, TabInfo).Column - 1)
                Else
                    line &= CStr(arg)
                End If
            Next
            lines.Add(line)
        End Sub

        Public Sub EndDoc()
            IO.File.WriteAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "printer.txt"), lines)
            lines.Clear()
        End Sub
    End Class
End Namespace
