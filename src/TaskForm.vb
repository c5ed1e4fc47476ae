' Holds the task form's controls together with helper routines: splitting a space-separated
' argument string, checking and converting values, wildcard matching, and reading and writing
' named items through a late-bound automation object held in objRfW. ConnectToSURE creates and
' connects that object, and every Get/Put accessor and GetTabSize calls through it, so they work
' only after a successful connect and before DisconnectFromSURE releases it. The accessors store
' values as text. Zero, False and unparseable dates are written as empty strings, True as "Y", and
' dates as yyyyMMdd, which GetDate turns back into a short date through FormatDate.
Option Strict Off
Option Explicit On

Partial Friend Class TaskForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents optReminder As System.Windows.Forms.RadioButton
    Friend WithEvents optDocumentation As System.Windows.Forms.RadioButton
    Friend WithEvents optSolution As System.Windows.Forms.RadioButton
    Friend WithEvents optDescription As System.Windows.Forms.RadioButton
    Friend WithEvents lblErrDescr As System.Windows.Forms.Label
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdReady As System.Windows.Forms.Button
    Friend WithEvents cmdApprove As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents lblHandle As System.Windows.Forms.Label
    Friend WithEvents cmdSiteForm As System.Windows.Forms.Button
    Friend WithEvents lblSeverity As System.Windows.Forms.Label
    Friend WithEvents lblProbability As System.Windows.Forms.Label
    Friend WithEvents cmbSeverity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProbability As System.Windows.Forms.ComboBox

    '-----------------------------------------------------------------------------
    Private Function SkipArg(ByVal s As String) As String
        Dim n As Integer

        ' Returns what follows the first argument. For a quoted first argument, n is the closing
        ' quote, so with s = "a b" c the remainder is " c", trimmed to "c". For an unquoted one, n
        ' is the first space. With no closing quote or no space the result is empty.
        If Strings.Left(s, 1) = Quote Then
            n = InStr(2, s, Quote)
        Else
            n = InStr(s, " ")
        End If
        If n = 0 Then
            SkipArg = ""
        Else
            SkipArg = LTrim(Mid(s, n + 1))
        End If
    End Function
    '-----------------------------------------------------------------------------
    Private Function NextArg(ByVal s As String) As String
        Dim n As Integer

        ' Returns the first argument with its quotes removed, so "a b" c gives a b. When the
        ' closing quote is missing, the whole string comes back with its opening quote, and an
        ' unquoted string without a space comes back whole. Paired with SkipArg, it walks the
        ' arguments one at a time.
        If Strings.Left(s, 1) = Quote Then
            n = InStr(2, s, Quote)
            If n = 0 Then
                NextArg = s
            Else
                NextArg = Mid(s, 2, n - 2)
            End If
        Else
            n = InStr(s, " ")
            If n = 0 Then
                NextArg = s
            Else
                NextArg = Strings.Left(s, n - 1)
            End If
        End If
    End Function
    '-----------------------------------------------------------------------------
    Function Min(ByVal ParamArray values() As Object) As Object
        Dim result As Object
        Dim current As Object
        ' values must hold at least one value, or indexing it fails. The comparison is late-bound
        ' and follows Object comparison rules.
        result = values(LBound(values))
        For Each current In values
            If current < result Then result = current
        Next
        Min = result
    End Function
    '-----------------------------------------------------------------------------
    Function Max(ByVal ParamArray values() As Object) As Object
        Dim result As Object
        Dim current As Object
        ' Same precondition and late-bound comparison as Min. The first element is compared
        ' against itself once, which changes nothing.
        result = values(LBound(values))
        For Each current In values
            If current > result Then result = current
        Next
        Max = result
    End Function
    '-----------------------------------------------------------------------------
    Function FileExists(ByVal filename As String) As Boolean
        Dim size As Integer = -1

        ' FileLen raises for a missing or unreachable file; the error is skipped and size keeps
        ' -1, so the result is False. An empty file gives 0 and counts as existing.
        On Error Resume Next

        size = FileLen(filename)
        FileExists = size > -1
    End Function
    '-----------------------------------------------------------------------------
    Function FormatDate(ByVal valu As String) As String
        Dim yr As Integer
        Dim mo As Integer
        Dim dy As Integer
        Dim date1 As Date

        If (valu = "" Or valu = "0") Then
            FormatDate = ""
            Exit Function
        End If

        ' valu must be yyyyMMdd digits: characters 1-4 are the year, 5-6 the month and the last
        ' two the day. Other text raises from CInt or the Date constructor and is not caught here.
        ' "d" formats with the current culture's short date pattern.
        yr = CInt(Strings.Left(valu, 4))
        mo = CInt(Mid(valu, 5, 2))
        dy = CInt(Strings.Right(valu, 2))

        date1 = New Date(yr, mo, dy)
        FormatDate = date1.ToString("d")
    End Function
    '-----------------------------------------------------------------------------
    Function IsValidDate(ByVal valu As String) As Boolean
        Dim thedate As Date

        ' Parsing follows the current culture; the parsed value is discarded.
        IsValidDate = Date.TryParse(valu, thedate)
    End Function
    '----------------------------------------------------------------------------
    Function IsValidInt(ByVal valu As String, Optional ByVal signed As Boolean = False, _
            Optional ByVal maxValue As Integer = 0) As Boolean
        Dim number As Integer

        ' An empty string never reaches CInt, so number stays 0 and the value is accepted. Text
        ' CInt cannot convert jumps to BAD_VALUE. A maxValue of 0 means no upper limit: "-5" fails
        ' when unsigned, and "12" fails with maxValue 10.
        On Error GoTo BAD_VALUE
        If valu <> "" Then
            number = CInt(valu)
        End If
        If Not signed And number < 0 Then GoTo BAD_VALUE
        If (maxValue > 0 And number > maxValue) Then GoTo BAD_VALUE
        On Error GoTo 0
        Return True
BAD_VALUE:
        Return False
    End Function
    '----------------------------------------------------------------------------
    Function NumericString(ByVal s As String) As String
        Dim n As Integer

        If s = "" Then
            NumericString = ""
            Exit Function
        End If

        ' Val reads only the leading numeric part, so "12abc" gives "12". Assigning its Double to
        ' an Integer rounds. Str puts a leading space before positive numbers, which Trim removes.
        ' If the assignment overflows, n stays 0 and the result is "0".
        On Error Resume Next
        n = Val(s)
        NumericString = Trim(Str(n))
        On Error GoTo 0
    End Function
    '-----------------------------------------------------------------------------
    Function IsInArray(ByRef arr() As String, ByVal s As String) As Boolean
        Dim i As Integer

        ' An array with no elements (UBound below LBound) runs no iterations and gives False.
        For i = LBound(arr) To UBound(arr)
            If arr(i) = s Then
                Return True
            End If
        Next i
        Return False
    End Function
    '-----------------------------------------------------------------------------
    Function YesNo(ByVal chk As Short) As String
        ' Only 1, the checked value, gives "Yes"; 0, 2 and any other value give "No".
        If chk = 1 Then
            YesNo = "Yes"
        Else
            YesNo = "No"
        End If
    End Function
    '-----------------------------------------------------------------------------
    Function BoolVal(ByVal s As String) As Boolean
        ' Accepts "Y" in either case or "1"; anything else, including "", is False.
        BoolVal = UCase(s) = "Y" Or s = "1"
    End Function
    '-----------------------------------------------------------------------------
    Function BrowseUrl(ByVal URL As String) As Boolean
        Dim i As Integer
        Dim result As Integer = 0

        ' The URL runs from the first "http" through the first space after it. Text without "http"
        ' is never opened and gives False. ShellExecute returns a value above 32 on success, and
        ' the final 1 asks for a normally shown window.
        i = InStr(URL, "http")
        If i > 0 Then
            URL = Mid(URL, i)
            i = InStr(URL, " ")
            If i > 0 Then
                URL = Strings.Left(URL, i)
            End If
            result = ShellExecute(0, "open", URL, Nothing, Nothing, 1)
        End If
        Return (result > 32)
    End Function
    '-----------------------------------------------------------------------------
    Private Function CheckPattern(ByVal s As String, ByVal pattern As String) As Boolean
        ' Case-insensitive wildcard match: "?" takes one character and "*" a run. The pattern is
        ' uppercased once and each character of s is uppercased as it is compared.
        Dim segEnd, patPos, sPos, patLen, sLen, found As Integer
        Dim segment As String

        sLen = Len(s)
        patLen = Len(pattern)
        sPos = 1
        patPos = 1
        pattern = UCase(pattern)
        Do While patPos <= patLen
            If Mid(pattern, patPos, 1) = "?" Then
                If sPos <= sLen Then
                    sPos = sPos + 1
                Else
                    Return False
                End If
                patPos = patPos + 1
            ElseIf Mid(pattern, patPos, 1) = "*" Then
                Do While patPos <= patLen And (Mid(pattern, patPos, 1) = "*" Or Mid(pattern, patPos, 1) = "?")
                    patPos = patPos + 1
                Loop
                ' When the run ends the pattern, the rest of s is accepted unchecked.
                If patPos > patLen Then
                    Return True
                End If
                ' segEnd scans to the next wildcard. The scan stops at patLen, so a segment that
                ' reaches the end of the pattern leaves its last character to the literal branch.
                ' With "*.TXT" the segment is ".TX", found at 7 in "report.txt", and the final "T"
                ' then matches s character 10.
                segEnd = patPos + 1
                Do While segEnd < patLen And Mid(pattern, segEnd, 1) <> "*" And Mid(pattern, segEnd, 1) <> "?"
                    segEnd = segEnd + 1
                Loop
                ' segment is the literal text after the run, searched for in s from sPos onward.
                segment = Mid(pattern, patPos, segEnd - patPos)
                found = sPos
                ' The first occurrence at or after sPos is taken, and no later occurrence is tried
                ' if the rest of the pattern then fails.
                Do While found <= sLen And UCase(Mid(s, found, Len(segment))) <> segment
                    found = found + 1
                Loop
                ' Passing the end of s means the segment was not found.
                If found > sLen Then
                    Return False
                End If
                sPos = found + Len(segment)
                patPos = segEnd
            ElseIf sPos <= sLen Then
                If UCase(Mid(s, sPos, 1)) = Mid(pattern, patPos, 1) Then
                    patPos = patPos + 1
                    sPos = sPos + 1
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Loop
        ' Once the pattern is used up, any unmatched characters left in s make the match fail.
        ' "abc" against "A?C" ends with sPos 4 past sLen 3, so it matches.
        If sPos <= sLen Then Return False
        Return True
    End Function
    '-----------------------------------------------------------------------------
    Private Function ConnectToSURE() As Boolean
        On Error GoTo JERROR

        ' The title is cleared first so that a failed connect leaves it empty. An empty OLEID
        ' falls back to a fixed program id. An error in creating, connecting, calling or reading
        ' settings returns False, though objRfW may already have been assigned.
        titleSure = ""
        If OLEID = "" Then
            OLEID = "RIS.Automation"
        End If

        objRfW = CreateObject(OLEID)

        objRfW.Connect("SURE Browser")

        CallFunction("SccCopyRootMap", "SCC", "")
        titleSure = GetIniSetting("GLOBAL", "TITLE")

        Return True
JERROR:
        Return False
    End Function
    '-----------------------------------------------------------------------------
    Private Sub DisconnectFromSURE()

        ' Requires a connected objRfW. Afterwards it is Nothing, so any accessor call fails until
        ' ConnectToSURE runs again.
        objRfW.Disconnect()
        objRfW = Nothing
    End Sub
    '-----------------------------------------------------------------------------
    Public Function GetString(ByVal itemName As String) As String
        Return objRfW.GetValue(itemName)
    End Function
    '-----------------------------------------------------------------------------
    Public Sub PutString(ByVal itemName As String, ByVal valu As String)
        objRfW.SetValue(itemName, valu)
    End Sub
    '-----------------------------------------------------------------------------
    Public Function GetInt(ByVal itemName As String) As Integer
        ' Val yields 0 for empty or non-numeric text, which matches PutInt writing 0 as an empty
        ' string.
        Return Val(objRfW.GetValue(itemName))
    End Function
    '-----------------------------------------------------------------------------
    Public Sub PutInt(ByVal itemName As String, ByVal valu As Integer)
        ' Zero is stored as empty text. Otherwise Str's leading space for positive numbers is
        ' trimmed, so 42 becomes "42" and -5 becomes "-5".
        If valu = 0 Then
            objRfW.SetValue(itemName, "")
        Else
            objRfW.SetValue(itemName, Trim(Str(valu)))
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Public Function GetBool(ByVal itemName As String) As Boolean
        ' Only an exact "Y" reads as True, which is stricter than BoolVal's "y" or "1".
        Return (objRfW.GetValue(itemName) = "Y")
    End Function
    '-----------------------------------------------------------------------------
    Public Sub PutBool(ByVal itemName As String, ByVal valu As Boolean)
        If valu Then
            objRfW.SetValue(itemName, "Y")
        Else
            objRfW.SetValue(itemName, "")
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Public Function GetDate(ByVal itemName As String) As String
        Dim result As String

        result = objRfW.GetValue(itemName)
        ' Empty and "0" both mean no date. Anything else must be the yyyyMMdd text PutDate writes,
        ' or FormatDate raises.
        If result = "0" Or result = "" Then
            GetDate = ""
        Else
            GetDate = FormatDate(result)
        End If
    End Function
    '-----------------------------------------------------------------------------
    Public Sub PutDate(ByVal itemName As String, ByVal valu As String)
        Dim theDate As Date

        ' valu is parsed with the current culture. Text that does not parse clears the item
        ' instead of keeping its old value.
        If Date.TryParse(valu, theDate) Then
            objRfW.SetValue(itemName, theDate.ToString("yyyyMMdd"))
        Else
            objRfW.SetValue(itemName, "")
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Public Function GetTabSize(ByVal fmtName As String) As Short
        ' Returns GetTabOccurs for fmtName, narrowed to Short by the implicit conversion Option
        ' Strict Off allows.
        Return objRfW.GetTabOccurs(fmtName)
    End Function

End Class
'----------------------------------- Change log ----------------------------------
' 051206 Added /fCheckPattern/).
'---------------------------------------------------------------------------------
