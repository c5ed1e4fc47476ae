' Stand-in for the one member of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility)
' that TaskForm calls; that library is not to be had on these machines.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ' The text of the item at index in the box's list.
        Public Function GetItemString(ByVal box As System.Windows.Forms.ComboBox, ByVal index As Integer) As String
            Return box.GetItemText(box.Items(index))
        End Function
    End Module
End Namespace
