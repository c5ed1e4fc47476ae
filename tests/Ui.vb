' Test helper: starts TaskForm as the program makes it (its default instance), against a copy of
' the back end's data file of its own, and answers each message box, recording its text.
Imports System.Reflection
Imports TaskMnt.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui
    Public Messages As New List(Of String)
    ' The answers to the next message boxes; with none left, OK or Yes.
    Public Answers As New Queue(Of DialogResult)
    Public DataFile As String
    Private WithEvents Clock As New Timer With {.Interval = 20}

    ' Starts the program's form on a new task, as /A does, or on the task of that name, as /U does.
    ' With prepare, the test first changes that copy of the data.
    Function Start(Optional ByVal name As String = Nothing, Optional ByVal prepare As Action(Of XElement) = Nothing) As TaskMnt.TaskForm
        Finish()
        DataFile = IO.Path.GetTempFileName()
        Dim data = XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "backend.xml"))
        If prepare IsNot Nothing Then prepare(data)
        data.Save(DataFile)
        Environment.SetEnvironmentVariable("BACKEND_DATA", DataFile)
        Messages.Clear()
        Answers.Clear()
        Clock.Start()
        Dim form As TaskMnt.TaskForm = MyProject.Forms.TaskForm
        form.bNewTask = name Is Nothing
        form.Show()
        If name IsNot Nothing Then
            ' The runner's own arguments give the load no name; the rest of /U's branch follows with this one.
            form.PutString("TaskName", name)
            If form.CallFunction("_cmd_Property", "Task") = TaskMnt.TaskForm.YesNoCancel.Yes Then
                CallPrivate(form, "RefreshForm")
                form.SetChanged(False)
                Messages.Clear()
            End If
        End If
        Return form
    End Function

    ' Closes the form, if shown, and drops both default instances.
    Sub Finish()
        If MyProject.Forms.m_TaskForm IsNot Nothing AndAlso MyProject.Forms.m_TaskForm.Visible Then MyProject.Forms.m_TaskForm.Close()
        MyProject.Forms.TaskForm = Nothing
        MyProject.Forms.SiteForm = Nothing
    End Sub

    ' The stored task of that name, as the back end keeps it in the data file.
    Function StoredTask(ByVal name As String) As XElement
        Return XElement.Load(DataFile).Elements("Task").FirstOrDefault(Function(t) t.@TaskName = name)
    End Function

    Function CallPrivate(ByVal target As Object, ByVal method As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ' Clicks the button as the user does, taking the focus first.
    Sub Click(ByVal button As Object)
        button.Focus()
        button.PerformClick()
    End Sub

    ' Drops the list down and picks the item, as the user does.
    Sub Pick(ByVal box As ComboBox, ByVal item As String)
        Raise(box, "DropDown")
        box.SelectedIndex = box.Items.IndexOf(item)
    End Sub

    ' Raises a control's event the way Windows Forms does: "DropDown", "GotFocus", "LostFocus".
    Sub Raise(ByVal control As Control, ByVal eventName As String)
        control.GetType().GetMethod("On" & eventName, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(control, {EventArgs.Empty})
    End Sub

    Private Sub Clock_Tick() Handles Clock.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
            Dim buttons As MessageBoxButtons = box.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
            box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), If(buttons = MessageBoxButtons.YesNo, DialogResult.Yes, DialogResult.OK))
        Next
    End Sub
End Module
