''' <summary>
''' Builds a dialog of up to 18 task-variable fields from the rows of TaskForm's "fmtTaskVariable"
''' table, and moves values between those controls and TaskForm's variable store. FormSetup must run
''' first. It binds the designer controls into four parallel arrays, gives one slot to each named
''' row, sizes the form, and sets numberOfFields, which every later loop relies on. Each slot keeps
''' its metadata in control Tags: the label holds the type code, the text box the variable name, the
''' check box the mandatory flag and the combo its list-load state. Form_Load then fills the slots
''' from stored values or clears them, SaveChangedData writes them back, and the OK button checks
''' them row by row before hiding the dialog.
''' </summary>
Public Class SiteForm

    ''' <summary>
    ''' Pixel width per character for numeric and date text boxes, so a numeric field of size 5 gets
    ''' 8 * 5 = 40 pixels.
    ''' </summary>
    Dim DefNumCharWidth As Integer = 8
    ''' <summary>
    ''' Pixel width per character for alphanumeric boxes: size 10 gives 110 pixels, and size 30
    ''' gives 330, which MaxTextBoxWidth cuts to 248.
    ''' </summary>
    Dim DefAlphaCharWidth As Integer = 11
    ''' <summary>
    ''' Upper bound on any computed text box width, applied through TaskForm.Min.
    ''' </summary>
    Dim MaxTextBoxWidth As Integer = 248
    ''' <summary>
    ''' Held in a combo's Tag until its list has been filled; cmbCustom_DropDown and SetFieldsData
    ''' test for it so the list is filled once.
    ''' </summary>
    Dim clvNotLoaded As Integer = -1
    ''' <summary>
    ''' Replaces clvNotLoaded in the Tag once the list is filled; SetFieldsEmpty resets only combos
    ''' in this state.
    ''' </summary>
    Dim clvLoaded As Integer = 1

    ''' <summary>
    ''' Parallel control arrays indexed by slot: slot i uses lblCustom(i), chkCustom(i),
    ''' txtCustom(i) and cmbCustom(i) together, and LoadControlArrays fills indices 0 to 17. The
    ''' label Tag holds the row's type code.
    ''' </summary>
    Dim lblCustom(18) As Label
    ''' <summary>
    ''' The check box Tag holds the row's TaskVarME flag, which is read again when the combo list is
    ''' filled.
    ''' </summary>
    Dim chkCustom(18) As CheckBox
    ''' <summary>
    ''' The text box Tag holds the variable name for every type, so check box and combo slots also
    ''' look up their name here.
    ''' </summary>
    Dim txtCustom(18) As TextBox
    ''' <summary>
    ''' The combo Tag holds clvNotLoaded or clvLoaded.
    ''' </summary>
    Dim cmbCustom(18) As ComboBox

    ''' <summary>
    ''' Count of slots taken by named table rows, at most 18; every per-slot loop runs from 0 to
    ''' numberOfFields - 1. It starts at 0 and InitializeFields only adds to it.
    ''' </summary>
    Public numberOfFields As Integer = 0

    ''' <summary>
    ''' Walks the table rows in order and gives each row with a non-empty TaskVarName the next free
    ''' slot. Slots and rows therefore differ when names are empty: rows "A", "", "B" take slots 0
    ''' and 1 for rows 0 and 2. CheckFieldsData repeats the same walk to pair rows with slots.
    ''' </summary>
    Private Sub InitializeFields()
        Dim NumberOfVariables As Integer
        Dim index As Integer
        Dim varname As String
        Dim varsize As String

        NumberOfVariables = TaskForm.GetTabSize("fmtTaskVariable")
        ' An empty table gets one attempt to load through cfgOpenNoKey before the size is read
        ' again; if it is still empty, no slot is used.
        If NumberOfVariables = 0 Then
            TaskForm.CallFunction("cfgOpenNoKey", "RisTaskOption", "")
            NumberOfVariables = TaskForm.GetTabSize("fmtTaskVariable")
        End If
        ' Only 18 control slots exist, so rows past the 18th are never shown.
        If NumberOfVariables > 18 Then NumberOfVariables = 18

        For index = 0 To NumberOfVariables - 1
            varname = TaskForm.GetTabString("fmtTaskVariable", index, "TaskVarName")
            If varname <> "" Then
                ' The label is shown for every named row. The Case Else branch hides it again for
                ' an unknown type, but that row still takes a slot and counts in numberOfFields.
                lblCustom(numberOfFields).Visible = True
                lblCustom(numberOfFields).Text = TaskForm.GetTabString("fmtTaskVariable", index, "TaskVarDescr")
                lblCustom(numberOfFields).Tag = TaskForm.GetTabString("fmtTaskVariable", index, "TaskVarType")
                txtCustom(numberOfFields).Tag = varname
                chkCustom(numberOfFields).Tag = TaskForm.GetTabBool("fmtTaskVariable", index, "TaskVarME")

                varsize = TaskForm.GetTabString("fmtTaskVariable", index, "TaskVarSize")
                ' The type code decides which control of the slot is visible, and the others are
                ' hidden, so each slot shows at most one input beside its label.
                Select Case lblCustom(numberOfFields).Tag.ToString
                    Case "1"    ' alphanumeric
                        cmbCustom(numberOfFields).Visible = False
                        txtCustom(numberOfFields).Visible = True
                        chkCustom(numberOfFields).Visible = False
                        ' Only alphanumeric fields get an initial value here; the other types are
                        ' filled later by SetFieldsData or cleared by SetFieldsEmpty.
                        txtCustom(numberOfFields).Text = TaskForm.GetString(txtCustom(numberOfFields).Tag)
                        ' Width and MaxLength follow TaskVarSize only when it is given; otherwise
                        ' the designer's width and length stay.
                        If Len(varsize) > 0 Then
                            txtCustom(numberOfFields).Width = TaskForm.Min(MaxTextBoxWidth, DefAlphaCharWidth * Val(varsize))
                            txtCustom(numberOfFields).MaxLength = Val(varsize)
                        End If
                    Case "2"    ' numeric
                        cmbCustom(numberOfFields).Visible = False
                        txtCustom(numberOfFields).Visible = True
                        chkCustom(numberOfFields).Visible = False
                        If Len(varsize) > 0 Then
                            txtCustom(numberOfFields).Width = TaskForm.Min(MaxTextBoxWidth, DefNumCharWidth * Val(varsize))
                            txtCustom(numberOfFields).MaxLength = Val(varsize)
                        End If
                    Case "3"    ' date/time
                        cmbCustom(numberOfFields).Visible = False
                        txtCustom(numberOfFields).Visible = True
                        chkCustom(numberOfFields).Visible = False
                        ' Date boxes are sized for 19 characters: 8 * 19 = 152 pixels, which is
                        ' below the 248 cap.
                        txtCustom(numberOfFields).Width = TaskForm.Min(MaxTextBoxWidth, DefNumCharWidth * 19)
                    Case "4"    ' boolean
                        cmbCustom(numberOfFields).Visible = False
                        txtCustom(numberOfFields).Visible = False
                        chkCustom(numberOfFields).Visible = True
                    ' A button type shows only its label, and GetFieldsData, SetFieldsData and
                    ' SetFieldsEmpty all skip it.
                    Case "5"    ' button
                        cmbCustom(numberOfFields).Visible = False
                        txtCustom(numberOfFields).Visible = False
                        chkCustom(numberOfFields).Visible = False
                    Case "6"    ' combobox
                        cmbCustom(numberOfFields).Visible = True
                        ' The list is not filled here; it is filled on the first drop-down or when
                        ' SetFieldsData needs it.
                        cmbCustom(numberOfFields).Tag = clvNotLoaded
                        txtCustom(numberOfFields).Visible = False
                        chkCustom(numberOfFields).Visible = False
                    Case Else   ' skip the field
                        lblCustom(numberOfFields).Visible = False
                        cmbCustom(numberOfFields).Visible = False
                        txtCustom(numberOfFields).Visible = False
                        chkCustom(numberOfFields).Visible = False
                End Select

                numberOfFields = numberOfFields + 1
            End If
            
        Next index

        ' Slots left over after the last named row are hidden; with 5 fields, slots 5 to 17 are
        ' hidden.
        For index = numberOfFields To 17
            lblCustom(index).Visible = False
            cmbCustom(index).Visible = False
            txtCustom(index).Visible = False
            chkCustom(index).Visible = False
        Next index

    End Sub

    ''' <summary>
    ''' Writes each slot's current value into TaskForm's store, converting it by type; it is reached
    ''' through SaveChangedData.
    ''' </summary>
    Private Sub GetFieldsData()
        Dim i As Integer
        Dim varname As String
        Dim vartype As String

        ' Values are written back per slot, under the name and type its Tags hold. Type "5" and
        ' unknown types are not written.
        For i = 0 To numberOfFields - 1
            varname = txtCustom(i).Tag
            vartype = lblCustom(i).Tag
            Select Case vartype
                Case "1"    ' alphanumeric
                    TaskForm.PutString(varname, txtCustom(i).Text)
                Case "2"    ' numeric
                    ' An empty numeric box is stored as an empty string, because CInt throws on
                    ' ""; any non-empty text goes through CInt.
                    If txtCustom(i).Text = "" Then
                        TaskForm.PutString(varname, txtCustom(i).Text)
                    Else
                        TaskForm.PutInt(varname, CInt(txtCustom(i).Text))
                    End If
                Case "3"    ' date/time
                    TaskForm.PutDate(varname, txtCustom(i).Text)
                Case "4"    ' boolean
                    TaskForm.PutBool(varname, chkCustom(i).Checked)
                Case "6"    ' combobox
                    TaskForm.PutString(varname, cmbCustom(i).Text)
            End Select
        Next i

    End Sub

    ''' <summary>
    ''' Loads each slot from TaskForm's store, the reverse of GetFieldsData; Form_Load uses it for
    ''' an existing task.
    ''' </summary>
    Private Sub SetFieldsData()
        Dim i As Integer
        Dim varname As String
        Dim vartype As String

        For i = 0 To numberOfFields - 1
            varname = txtCustom(i).Tag
            vartype = lblCustom(i).Tag
            Select Case vartype
                Case "1"    ' alphanumeric
                    txtCustom(i).Text = TaskForm.GetString(varname)
                Case "2"    ' numeric
                    ' A stored numeric 0 is shown as an empty box, so 0 and no value look the same
                    ' to the user.
                    If TaskForm.GetInt(varname) = 0 Then
                        txtCustom(i).Text = ""
                    Else
                        txtCustom(i).Text = TaskForm.GetInt(varname)
                    End If
                Case "3"    ' date/time
                    txtCustom(i).Text = TaskForm.GetDate(varname)
                Case "4"    ' boolean
                    chkCustom(i).Checked = TaskForm.GetBool(varname)
                Case "6"    ' combobox
                    ' The list is filled first, so the stored string is matched against the
                    ' combo's items rather than against an empty list.
                    If cmbCustom(i).Tag = clvNotLoaded Then cmbCustom_DropDown(i)
                    TaskForm.SetComboIndex(cmbCustom(i), TaskForm.GetString(varname))
            End Select
        Next i
        
    End Sub

    ''' <summary>
    ''' Clears every slot for a new task. Combos whose list was never filled are left alone, since
    ''' they have no selection to clear.
    ''' </summary>
    Private Sub SetFieldsEmpty()
        Dim i As Integer
        Dim varname As String
        Dim vartype As String

        For i = 0 To numberOfFields - 1
            varname = txtCustom(i).Tag
            vartype = lblCustom(i).Tag
            Select Case vartype
                Case "1"    ' alphanumeric
                    txtCustom(i).Text = ""
                Case "2"    ' numeric
                    txtCustom(i).Text = ""
                Case "3"    ' date/time
                    txtCustom(i).Text = ""
                Case "4"    ' boolean
                    chkCustom(i).Checked = False
                Case "6"    ' combobox
                    If cmbCustom(i).Tag = clvLoaded Then
                        TaskForm.SetComboIndex(cmbCustom(i), "")
                    End If
            End Select
        Next i

    End Sub

    ''' <summary>
    ''' Here row is a table row index and slot the number of its controls. The checks run in this
    ''' order: mandatory, size, then number or date format. The first failure shows a message and
    ''' returns False. Boolean fields are never checked as mandatory.
    ''' </summary>
    Private Function CheckFieldData(ByVal row As Integer, ByVal slot As Integer) As Boolean
        Dim varname As String
        Dim varsize As String, varsizeint As Integer
        Dim vardescr As String
        Dim vartype As String
        Dim varme As Boolean

        varname = TaskForm.GetTabString("fmtTaskVariable", row, "TaskVarName")
        vardescr = TaskForm.GetTabString("fmtTaskVariable", row, "TaskVarDescr")
        vartype = TaskForm.GetTabString("fmtTaskVariable", row, "TaskVarType")
        varsize = TaskForm.GetTabString("fmtTaskVariable", row, "TaskVarSize")
        ' A missing size becomes 0, but the size check below also requires Len(varsize) > 0, so an
        ' unsized field is never checked for length.
        If Len(varsize) > 0 Then
            varsizeint = Val(varsize)
        Else
            varsizeint = 0
        End If
        ' The mandatory flag is read from the table's string value through BoolVal.
        varme = TaskForm.BoolVal(TaskForm.GetTabString("fmtTaskVariable", row, "TaskVarME"))

        If varme Then
            ' A combo is tested on its own text, and any other type except boolean on its text
            ' box; a check box always has a value.
            If vartype = "6" Then
                If cmbCustom(slot).Text = "" Then
                    MsgBox("The field " & vardescr & " must be entered", MsgBoxStyle.Critical, "Error")
                    CheckFieldData = False
                    Exit Function
                End If
            Else
                If vartype <> "4" Then
                    If txtCustom(slot).Text = "" Then
                        MsgBox("The field " & vardescr & " must be entered", MsgBoxStyle.Critical, "Error")
                        CheckFieldData = False
                        Exit Function
                    End If
                End If
            End If
        End If

        ' With TaskVarSize "5" and text "123456", 6 > 5 gives the message "too long ( 5)", because
        ' Str puts a leading space before a positive number. Because this is an ElseIf chain, a
        ' numeric field reaches the number check only when its length passes.
        If (vartype = "1" Or vartype = "2") AndAlso Len(varsize) > 0 AndAlso Len(txtCustom(slot).Text) > varsizeint Then
            MsgBox("The size of the field " & vardescr & " is too long (" & Str(varsizeint) & ")", MsgBoxStyle.Critical, "Error")
            CheckFieldData = False
            Exit Function
        ElseIf vartype = "2" Then
            If Not TaskForm.IsValidInt(txtCustom(slot).Text, False, 0) Then
                MsgBox("Invalid numeric value for the field " & vardescr, MsgBoxStyle.Critical, "Error")
                CheckFieldData = False
                Exit Function
            End If
        ElseIf vartype = "3" AndAlso txtCustom(slot).Text <> "" Then
            If Not TaskForm.IsValidDate(txtCustom(slot).Text) Then
                MsgBox("Invalid date value for the field " & vardescr, MsgBoxStyle.Critical, "Error")
                CheckFieldData = False
                Exit Function
            End If
        End If
        CheckFieldData = True

    End Function

    ''' <summary>
    ''' Returns True only when every slotted row passes CheckFieldData. Rows with empty names are
    ''' skipped exactly as InitializeFields skips them, so slot stays in step with the controls.
    ''' </summary>
    Private Function CheckFieldsData() As Boolean
        Dim index As Integer
        Dim slot As Integer = 0

        ' Every table row that took a slot is checked, and the first failing row stops the loop, so
        ' only one message is shown per OK press.
        For index = 0 To TaskForm.GetTabSize("fmtTaskVariable") - 1
            ' The test slot < numberOfFields stops the pairing once all slots are used, so rows
            ' past the 18th, which have no controls, are not checked.
            If slot < numberOfFields And TaskForm.GetTabString("fmtTaskVariable", index, "TaskVarName") <> "" Then
                If Not CheckFieldData(index, slot) Then
                    CheckFieldsData = False
                    Exit Function
                End If
                slot = slot + 1
            End If
        Next
        
        CheckFieldsData = True

    End Function

    ''' <summary>
    ''' Filling the controls raises their change handlers, which call SetChanged(True). The flag is
    ''' saved before and restored after, so opening the dialog does not by itself mark the task
    ''' changed.
    ''' </summary>
    Public Sub Form_Load()
        Dim Changed As Boolean

        Changed = TaskForm.bChanged

        FormSetup()
        ' bNewTask chooses between clearing the slots and loading stored values.
        If TaskForm.bNewTask Then
            RefreshFormNew()
        Else
            RefreshForm()
        End If

        TaskForm.SetChanged(Changed)

    End Sub

    ''' <summary>
    ''' Binds the designer controls to slots 0 to 17; it must run before InitializeFields, which
    ''' reads the arrays.
    ''' </summary>
    Private Sub LoadControlArrays()

        lblCustom(0) = lblCustom1
        lblCustom(1) = lblCustom2
        lblCustom(2) = lblCustom3
        lblCustom(3) = lblCustom4
        lblCustom(4) = lblCustom5
        lblCustom(5) = lblCustom6
        lblCustom(6) = lblCustom7
        lblCustom(7) = lblCustom8
        lblCustom(8) = lblCustom9
        lblCustom(9) = lblCustom10
        lblCustom(10) = lblCustom11
        lblCustom(11) = lblCustom12
        lblCustom(12) = lblCustom13
        lblCustom(13) = lblCustom14
        lblCustom(14) = lblCustom15
        lblCustom(15) = lblCustom16
        lblCustom(16) = lblCustom17
        lblCustom(17) = lblCustom18

        chkCustom(0) = chkCustom1
        chkCustom(1) = chkCustom2
        chkCustom(2) = chkCustom3
        chkCustom(3) = chkCustom4
        chkCustom(4) = chkCustom5
        chkCustom(5) = chkCustom6
        chkCustom(6) = chkCustom7
        chkCustom(7) = chkCustom8
        chkCustom(8) = chkCustom9
        chkCustom(9) = chkCustom10
        chkCustom(10) = chkCustom11
        chkCustom(11) = chkCustom12
        chkCustom(12) = chkCustom13
        chkCustom(13) = chkCustom14
        chkCustom(14) = chkCustom15
        chkCustom(15) = chkCustom16
        chkCustom(16) = chkCustom17
        chkCustom(17) = chkCustom18

        txtCustom(0) = txtCustom1
        txtCustom(1) = txtCustom2
        txtCustom(2) = txtCustom3
        txtCustom(3) = txtCustom4
        txtCustom(4) = txtCustom5
        txtCustom(5) = txtCustom6
        txtCustom(6) = txtCustom7
        txtCustom(7) = txtCustom8
        txtCustom(8) = txtCustom9
        txtCustom(9) = txtCustom10
        txtCustom(10) = txtCustom11
        txtCustom(11) = txtCustom12
        txtCustom(12) = txtCustom13
        txtCustom(13) = txtCustom14
        txtCustom(14) = txtCustom15
        txtCustom(15) = txtCustom16
        txtCustom(16) = txtCustom17
        txtCustom(17) = txtCustom18

        cmbCustom(0) = cmbCustom1
        cmbCustom(1) = cmbCustom2
        cmbCustom(2) = cmbCustom3
        cmbCustom(3) = cmbCustom4
        cmbCustom(4) = cmbCustom5
        cmbCustom(5) = cmbCustom6
        cmbCustom(6) = cmbCustom7
        cmbCustom(7) = cmbCustom8
        cmbCustom(8) = cmbCustom9
        cmbCustom(9) = cmbCustom10
        cmbCustom(10) = cmbCustom11
        cmbCustom(11) = cmbCustom12
        cmbCustom(12) = cmbCustom13
        cmbCustom(13) = cmbCustom14
        cmbCustom(14) = cmbCustom15
        cmbCustom(15) = cmbCustom16
        cmbCustom(16) = cmbCustom17
        cmbCustom(17) = cmbCustom18

    End Sub

    Public Sub FormSetup()
        LoadControlArrays()
        InitializeFields()
        ' Each field adds 24 pixels: with 3 fields, the OK button sits at 26 + 72 = 98 and the
        ' form is 92 + 72 = 164 high.
        cmdOK.Top = 26 + 24 * numberOfFields

        Height = 92 + 24 * numberOfFields
    End Sub

    Public Sub RefreshForm()
        SetFieldsData()
    End Sub

    Public Sub RefreshFormNew()
        SetFieldsEmpty()
    End Sub

    ''' <summary>
    ''' Public entry that copies the slot values into TaskForm's store without checking them.
    ''' </summary>
    Public Sub SaveChangedData()
        GetFieldsData()
    End Sub

    ''' <summary>
    ''' Fills the combo's list from the variable name in the text box Tag, and only on first use. It
    ''' then marks the combo loaded, so later drop-downs keep the existing items. The check box
    ''' Tag's mandatory flag is passed in negated.
    ''' </summary>
    Private Sub cmbCustom_DropDown(ByVal index As Integer)
        If cmbCustom(index).Tag = clvNotLoaded Then
            TaskForm.FillComboList(cmbCustom(index), txtCustom(index).Tag, True, Not chkCustom(index).Tag)
            cmbCustom(index).Tag = clvLoaded
        End If
    End Sub

    ''' <summary>
    ''' Each designer combo's DropDown event forwards its zero-based slot number.
    ''' </summary>
    Private Sub cmbCustom1_DropDown() Handles cmbCustom1.DropDown
        cmbCustom_DropDown(0)
    End Sub
    Private Sub cmbCustom2_DropDown() Handles cmbCustom2.DropDown
        cmbCustom_DropDown(1)
    End Sub
    Private Sub cmbCustom3_DropDown() Handles cmbCustom3.DropDown
        cmbCustom_DropDown(2)
    End Sub
    Private Sub cmbCustom4_DropDown() Handles cmbCustom4.DropDown
        cmbCustom_DropDown(3)
    End Sub
    Private Sub cmbCustom5_DropDown() Handles cmbCustom5.DropDown
        cmbCustom_DropDown(4)
    End Sub
    Private Sub cmbCustom6_DropDown() Handles cmbCustom6.DropDown
        cmbCustom_DropDown(5)
    End Sub
    Private Sub cmbCustom7_DropDown() Handles cmbCustom7.DropDown
        cmbCustom_DropDown(6)
    End Sub
    Private Sub cmbCustom8_DropDown() Handles cmbCustom8.DropDown
        cmbCustom_DropDown(7)
    End Sub
    Private Sub cmbCustom9_DropDown() Handles cmbCustom9.DropDown
        cmbCustom_DropDown(8)
    End Sub
    Private Sub cmbCustom10_DropDown() Handles cmbCustom10.DropDown
        cmbCustom_DropDown(9)
    End Sub
    Private Sub cmbCustom11_DropDown() Handles cmbCustom11.DropDown
        cmbCustom_DropDown(10)
    End Sub
    Private Sub cmbCustom12_DropDown() Handles cmbCustom12.DropDown
        cmbCustom_DropDown(11)
    End Sub
    Private Sub cmbCustom13_DropDown() Handles cmbCustom13.DropDown
        cmbCustom_DropDown(12)
    End Sub
    Private Sub cmbCustom14_DropDown() Handles cmbCustom14.DropDown
        cmbCustom_DropDown(13)
    End Sub
    Private Sub cmbCustom15_DropDown() Handles cmbCustom15.DropDown
        cmbCustom_DropDown(14)
    End Sub
    Private Sub cmbCustom16_DropDown() Handles cmbCustom16.DropDown
        cmbCustom_DropDown(15)
    End Sub
    Private Sub cmbCustom17_DropDown() Handles cmbCustom17.DropDown
        cmbCustom_DropDown(16)
    End Sub
    Private Sub cmbCustom18_DropDown() Handles cmbCustom18.DropDown
        cmbCustom_DropDown(17)
    End Sub
    ''' <summary>
    ''' Any combo edit marks the task changed through TaskForm.
    ''' </summary>
    Private Sub cmbCustom_Change(ByVal index As Integer)
        TaskForm.SetChanged(True)
    End Sub
    Private Sub cmbCustom1_Change() Handles cmbCustom1.TextChanged
        cmbCustom_Change(1)
    End Sub
    Private Sub cmbCustom2_Change() Handles cmbCustom2.TextChanged
        cmbCustom_Change(2)
    End Sub
    Private Sub cmbCustom3_Change() Handles cmbCustom3.TextChanged
        cmbCustom_Change(3)
    End Sub
    Private Sub cmbCustom4_Change() Handles cmbCustom4.TextChanged
        cmbCustom_Change(4)
    End Sub
    Private Sub cmbCustom5_Change() Handles cmbCustom5.TextChanged
        cmbCustom_Change(5)
    End Sub
    Private Sub cmbCustom6_Change() Handles cmbCustom6.TextChanged
        cmbCustom_Change(6)
    End Sub
    Private Sub cmbCustom7_Change() Handles cmbCustom7.TextChanged
        cmbCustom_Change(7)
    End Sub
    Private Sub cmbCustom8_Change() Handles cmbCustom8.TextChanged
        cmbCustom_Change(8)
    End Sub
    Private Sub cmbCustom9_Change() Handles cmbCustom9.TextChanged
        cmbCustom_Change(9)
    End Sub
    Private Sub cmbCustom10_Change() Handles cmbCustom10.TextChanged
        cmbCustom_Change(10)
    End Sub
    Private Sub cmbCustom11_Change() Handles cmbCustom11.TextChanged
        cmbCustom_Change(11)
    End Sub
    Private Sub cmbCustom12_Change() Handles cmbCustom12.TextChanged
        cmbCustom_Change(12)
    End Sub
    Private Sub cmbCustom13_Change() Handles cmbCustom13.TextChanged
        cmbCustom_Change(13)
    End Sub
    Private Sub cmbCustom14_Change() Handles cmbCustom14.TextChanged
        cmbCustom_Change(14)
    End Sub
    Private Sub cmbCustom15_Change() Handles cmbCustom15.TextChanged
        cmbCustom_Change(15)
    End Sub
    Private Sub cmbCustom16_Change() Handles cmbCustom16.TextChanged
        cmbCustom_Change(16)
    End Sub
    Private Sub cmbCustom17_Change() Handles cmbCustom17.TextChanged
        cmbCustom_Change(17)
    End Sub
    Private Sub cmbCustom18_Change() Handles cmbCustom18.TextChanged
        cmbCustom_Change(18)
    End Sub
    ''' <summary>
    ''' A click on any check box marks the task changed.
    ''' </summary>
    Private Sub chkCustom_Click(ByVal index As Integer)
        TaskForm.SetChanged(True)
    End Sub
    Private Sub chkCustom1_Click() Handles chkCustom1.Click
        chkCustom_Click(1)
    End Sub
    Private Sub chkCustom2_Click() Handles chkCustom2.Click
        chkCustom_Click(2)
    End Sub
    Private Sub chkCustom3_Click() Handles chkCustom3.Click
        chkCustom_Click(3)
    End Sub
    Private Sub chkCustom4_Click() Handles chkCustom4.Click
        chkCustom_Click(4)
    End Sub
    Private Sub chkCustom5_Click() Handles chkCustom5.Click
        chkCustom_Click(5)
    End Sub
    Private Sub chkCustom6_Click() Handles chkCustom6.Click
        chkCustom_Click(6)
    End Sub
    Private Sub chkCustom7_Click() Handles chkCustom7.Click
        chkCustom_Click(7)
    End Sub
    Private Sub chkCustom8_Click() Handles chkCustom8.Click
        chkCustom_Click(8)
    End Sub
    Private Sub chkCustom9_Click() Handles chkCustom9.Click
        chkCustom_Click(9)
    End Sub
    Private Sub chkCustom10_Click() Handles chkCustom10.Click
        chkCustom_Click(10)
    End Sub
    Private Sub chkCustom11_Click() Handles chkCustom11.Click
        chkCustom_Click(11)
    End Sub
    Private Sub chkCustom12_Click() Handles chkCustom12.Click
        chkCustom_Click(12)
    End Sub
    Private Sub chkCustom13_Click() Handles chkCustom13.Click
        chkCustom_Click(13)
    End Sub
    Private Sub chkCustom14_Click() Handles chkCustom14.Click
        chkCustom_Click(14)
    End Sub
    Private Sub chkCustom15_Click() Handles chkCustom15.Click
        chkCustom_Click(15)
    End Sub
    Private Sub chkCustom16_Click() Handles chkCustom16.Click
        chkCustom_Click(16)
    End Sub
    Private Sub chkCustom17_Click() Handles chkCustom17.Click
        chkCustom_Click(17)
    End Sub
    Private Sub chkCustom18_Click() Handles chkCustom18.Click
        chkCustom_Click(18)
    End Sub
    ''' <summary>
    ''' Any text change marks the task changed, including changes made by code while loading;
    ''' Form_Load undoes those by restoring the flag.
    ''' </summary>
    Private Sub txtCustom_Change(ByVal index As Integer)
        TaskForm.SetChanged(True)
    End Sub
    Private Sub txtCustom1_Change() Handles txtCustom1.TextChanged
        txtCustom_Change(1)
    End Sub
    Private Sub txtCustom2_Change() Handles txtCustom2.TextChanged
        txtCustom_Change(2)
    End Sub
    Private Sub txtCustom3_Change() Handles txtCustom3.TextChanged
        txtCustom_Change(3)
    End Sub
    Private Sub txtCustom4_Change() Handles txtCustom4.TextChanged
        txtCustom_Change(4)
    End Sub
    Private Sub txtCustom5_Change() Handles txtCustom5.TextChanged
        txtCustom_Change(5)
    End Sub
    Private Sub txtCustom6_Change() Handles txtCustom6.TextChanged
        txtCustom_Change(6)
    End Sub
    Private Sub txtCustom7_Change() Handles txtCustom7.TextChanged
        txtCustom_Change(7)
    End Sub
    Private Sub txtCustom8_Change() Handles txtCustom8.TextChanged
        txtCustom_Change(8)
    End Sub
    Private Sub txtCustom9_Change() Handles txtCustom9.TextChanged
        txtCustom_Change(9)
    End Sub
    Private Sub txtCustom10_Change() Handles txtCustom10.TextChanged
        txtCustom_Change(10)
    End Sub
    Private Sub txtCustom11_Change() Handles txtCustom11.TextChanged
        txtCustom_Change(11)
    End Sub
    Private Sub txtCustom12_Change() Handles txtCustom12.TextChanged
        txtCustom_Change(12)
    End Sub
    Private Sub txtCustom13_Change() Handles txtCustom13.TextChanged
        txtCustom_Change(13)
    End Sub
    Private Sub txtCustom14_Change() Handles txtCustom14.TextChanged
        txtCustom_Change(14)
    End Sub
    Private Sub txtCustom15_Change() Handles txtCustom15.TextChanged
        txtCustom_Change(15)
    End Sub
    Private Sub txtCustom16_Change() Handles txtCustom16.TextChanged
        txtCustom_Change(16)
    End Sub
    Private Sub txtCustom17_Change() Handles txtCustom17.TextChanged
        txtCustom_Change(17)
    End Sub
    Private Sub txtCustom18_Change() Handles txtCustom18.TextChanged
        txtCustom_Change(18)
    End Sub
    ''' <summary>
    ''' If the check fails, the dialog stays open; CheckFieldData has already shown the message. If
    ''' it passes, the dialog is hidden rather than closed, and focus returns to TaskForm.
    ''' </summary>
    Private Sub cmdOK_Click() Handles cmdOK.Click
        If CheckFieldsData() Then
            Hide()
            TaskForm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Closing hides the dialog without checking the fields: the user's close is cancelled.
    ''' </summary>
    Private Sub OnCancel(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user is cancelled. For any other close reason, Cancel stays False
        ' and the form closes after being hidden.
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
        Hide()
        TaskForm.Focus()
    End Sub

End Class
