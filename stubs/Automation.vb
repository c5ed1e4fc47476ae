' Stand-in for the RIS.Automation back end, a whole host program that these machines lack.
' CreateObject("RIS.Automation") makes it through its ProgId. It keeps the variables and tables of
' one connection and answers each method that TaskForm and SiteForm call from what it was sent and
' from its data file: backend.xml beside the program, or the file that BACKEND_DATA names. Every
' change is written back to that file.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

<ProgId("RIS.Automation")>
Public Class Automation
    Private Shared ReadOnly TaskFields() As String = Split("TaskName Text80_1 Text80_2 Text80_3 Text80_4 TaskStatus TaskSubStatus ProjectName TaskType Environment SecurityFunc CompileQueue Department TaskSeverity TaskProbability TaskPriority Release TaskReportedBy ResourceId TaskReceived TaskDelivery TaskEffort TaskReference IsUser ByUser IsEmpFunc ByEmpFunc IsTeam ByTeam InformByEMail PowerTask")
    Private Shared ReadOnly TaskMethods() As String = Split("_cmd_Property _tsk_State _task_Modify PostTaskLogic _tsk_Approve _tsk_Ready _tsk_Current _tsk_Reactivate")
    Private vars As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private tabs As New Dictionary(Of String, List(Of Dictionary(Of String, String)))(StringComparer.OrdinalIgnoreCase)
    Private file As String
    Private data As XElement

    Public Sub Connect(ByVal name As String)
        file = Environment.GetEnvironmentVariable("BACKEND_DATA")
        If String.IsNullOrEmpty(file) Then file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "backend.xml")
        data = XElement.Load(file)
        SetValue("UserCode", User)
    End Sub

    Public Sub Disconnect()
    End Sub

    Public Function GetValue(ByVal item As String) As String
        Dim v As String = Nothing
        Return If(vars.TryGetValue(item, v), v, "")
    End Function

    Public Sub SetValue(ByVal item As String, ByVal value As String)
        vars(item) = value
    End Sub

    Public Function GetTabOccurs(ByVal tab As String) As Integer
        Return Table(tab).Count
    End Function

    Public Function GetTabValue(ByVal tab As String, ByVal column As String, ByVal row As Integer, ByVal flag As Boolean) As String
        Dim v As String = Nothing
        If row < Table(tab).Count AndAlso Table(tab)(row).TryGetValue(column, v) Then Return v
        Return ""
    End Function

    Public Sub SetTabValue(ByVal tab As String, ByVal column As String, ByVal value As String, ByVal row As Integer)
        While Table(tab).Count <= row
            Table(tab).Add(New Dictionary(Of String, String))
        End While
        Table(tab)(row)(column) = value
    End Sub

    Public Sub InitTab(ByVal tab As String, ByVal ParamArray args() As Object)
        Table(tab).Clear()
    End Sub

    Public Sub SetTabName(ByVal tab As String, ByVal column As String, ByVal index As Integer)
    End Sub

    Public Function GetInfoBlock(ByVal entity As String, ByVal infoType As String, ByVal where As String) As String
        Return Attr(Info(entity, infoType), "InfoText")
    End Function

    ' Runs a method: 1 on success; 0 on failure, with the reason in ErrorText.
    Public Function MethodForObject(ByVal method As String, ByVal objectName As String, ByVal calling As String) As Integer
        Dim command As String = GetValue("Method-command")
        SetValue("Method-command", "")
        Dim reason As String = Run(method, command)
        If reason Is Nothing Then Return 1
        SetValue("ErrorText", reason)
        Return 0
    End Function

    Private Function Run(ByVal method As String, ByVal command As String) As String
        Dim name As String = GetValue("TaskName")
        Dim task As XElement = FindTask(name)
        Dim status As String = Attr(task, "TaskStatus")
        Dim nextStatus As Integer = Statuses.IndexOf(status) + 1
        ' Approving may move a task on only to a status before the last one.
        Dim canApprove As Boolean = nextStatus < Statuses.Count - 1
        If task Is Nothing AndAlso TaskMethods.Contains(method) Then Return name & ": Task not found"
        Select Case method
            Case "SccCopyRootMap", "TaskMaintOpen", "TaskMaintClose", "RefreshTaskLogic", "AttOpenFromManual", "AttCloseFromManual", "_task_SetVar"
            Case "SccGetIniValue"
                SetValue("SccIniValue", Attr(Rows("Ini").FirstOrDefault(Function(e) Attr(e, "section") = GetValue("SccIniSection") AndAlso Attr(e, "key") = GetValue("SccIniKey")), "value"))
            Case "SccGetTypeList"
                Dim items = Rows("Item").Where(Function(e) Attr(e, "list") = GetValue("SccItemName")).ToList()
                If items.Count = 0 Then Return "Unknown list " & GetValue("SccItemName")
                Table("fmtSccTypeList").Clear()
                For Each item In items
                    SetTabValue("fmtSccTypeList", "SccItemName", Attr(item, "name"), GetTabOccurs("fmtSccTypeList"))
                Next
            Case "cfgOpenNoKey"
                FillRows("fmtTaskVariable", Rows("fmtTaskVariable"))
                FillRows("fmtTaskFixed", Rows("fmtTaskFixed"))
            Case "cfgOpenUser"
                Dim user = Rows("User").FirstOrDefault(Function(e) Attr(e, "code") = GetValue("RisUserName"))
                If user Is Nothing Then Return "Unknown user " & GetValue("RisUserName")
                SetValue("UserText", Attr(user, "text"))
            Case "_cmd_Property", "_tsk_State"
                For Each field In Fields()
                    SetValue(field, Attr(task, field))
                Next
                SetValue("MasterTask", If(IsMaster(task), "Y", ""))
                SetValue("AllowApprove", If(canApprove, "Y", ""))
            Case "AddTotal"
                If GetValue("TaskProject") = "" OrElse GetValue("TaskType") = "" Then Return "A task needs a project and a type"
                If name = "" Then
                    Dim n As Integer = 1
                    While FindTask("T" & n.ToString("0000")) IsNot Nothing
                        n += 1
                    End While
                    name = "T" & n.ToString("0000")
                ElseIf task IsNot Nothing Then
                    Return "Task " & name & " already exists"
                ElseIf name.Length > 18 OrElse name.Contains(" ") Then
                    Return "Task name " & name & " is not valid"
                End If
                SetValue("TaskName", name)
                SetValue("ProjectName", GetValue("TaskProject"))
                SetValue("TaskStatus", Statuses(0))
                If GetValue("ItIsMine") = "Y" Then
                    SetValue("IsUser", "Y")
                    SetValue("ByUser", User)
                End If
                If GetValue("TaskGroup") <> "" Then data.Add(New XElement("Dependency", New XAttribute("TaskName", name), New XAttribute("TaskDepName", GetValue("TaskGroup"))))
                task = New XElement("Task")
                data.Add(task)
                Store(task)
                Log(name, "Create", "")
            Case "_task_Modify", "PostTaskLogic"
                Store(task)
            Case "GetInfo"
                Dim text As String = GetInfoBlock(GetValue("EntityName"), GetValue("InfoType"), "")
                Dim offset As Integer = Val(GetValue("InfoOffset"))
                If offset >= text.Length Then Return "No more information"
                Dim block As String = Mid(text, offset + 1, Val(GetValue("InfoLength")))
                SetValue("InfoSize", text.Length.ToString())
                SetValue("InfoBlock", block.Length.ToString())
                Table("InfoDataB").Clear()
                For i As Integer = 0 To block.Length - 1 Step 72
                    SetTabValue("InfoDataB", "InfoText", Mid(block, i + 1, 72), i \ 72)
                Next
            Case "PutInfo"
                Dim entity As String = GetValue("EntityName"), infoType As String = GetValue("InfoType")
                Dim rows As String = String.Concat(Enumerable.Range(0, GetTabOccurs("InfoDataB")).Select(Function(i) GetTabValue("InfoDataB", "InfoText", i, False)))
                Dim text As String = Left(GetInfoBlock(entity, infoType, ""), Val(GetValue("InfoOffset"))) & Left(rows, Math.Max(0, Val(GetValue("InfoLength"))))
                If Info(entity, infoType) Is Nothing Then data.Add(New XElement("Info", New XAttribute("EntityName", entity), New XAttribute("InfoType", infoType)))
                Info(entity, infoType).SetAttributeValue("InfoText", Left(text, Val(GetValue("InfoSize"))))
            Case "_rpt_IsDepFrom"
                Dim dep = Rows("Dependency").FirstOrDefault(Function(e) Attr(e, "TaskName") = name)
                Table("fmtTaskDep").Clear()
                If dep Is Nothing Then Return name & " depends on no task"
                SetTabValue("fmtTaskDep", "TaskDepName", Attr(dep, "TaskDepName"), 0)
                SetTabValue("fmtTaskDep", "TaskInformation", Attr(FindTask(Attr(dep, "TaskDepName")), "Text80_1"), 0)
            Case "_tsk_AddDep"
                Dim master As String = GetValue("TaskDepName")
                If FindTask(master) Is Nothing OrElse master = name Then Return name & " cannot depend on " & master
                data.Add(New XElement("Dependency", New XAttribute("TaskName", name), New XAttribute("TaskDepName", master)))
            Case "_ris_Delete"
                Dim other As String = GetValue("TaskDepName")
                Dim dep = Rows("Dependency").FirstOrDefault(Function(e) (Attr(e, "TaskName") = name And Attr(e, "TaskDepName") = other) Or (Attr(e, "TaskName") = other And Attr(e, "TaskDepName") = name))
                If dep Is Nothing Then Return "No dependency between " & name & " and " & other
                dep.Remove()
            Case "_val_AsDbTaskAtr"
                Dim todo = Rows("Task").Where(Function(t) Attr(t, "IsUser") = "Y" AndAlso Attr(t, "ByUser") = User AndAlso Attr(t, "TaskStatus") <> "SOLVED").ToList()
                If todo.Count = 0 Then Return "No tasks in ToDo list"
                FillBrowse(todo)
            Case "_tsk_br_Query"
                Dim query As String = String.Concat(Enumerable.Range(1, 9).Select(Function(i) GetValue("Text_" & i)))
                Dim found = Rows("Task").ToList()
                For Each term As String In Regex.Split(query.Trim(), "\s+AND\s+")
                    Dim m As Match = Regex.Match(term, "^(NOT\s+)?(STATUS\((\w*)\)|MASTER\(\))$")
                    If Not m.Success Then Return "Cannot read query " & query
                    found = found.Where(Function(t) If(m.Groups(3).Success, Attr(t, "TaskStatus") = m.Groups(3).Value, IsMaster(t)) Xor m.Groups(1).Success).ToList()
                Next
                FillBrowse(found)
            Case "_ris_BrowseInfo"
                FillRows("LogInfo", Rows("LogInfo").Where(Function(e) Attr(e, "TaskName") = name))
            Case "_tsk_Linked"
                FillRows("TaskItemBrowse", Rows("TaskItemBrowse").Where(Function(e) Attr(e, "TaskName") = name))
            Case "_tsk_Approve"
                If Not canApprove Then Return "Task " & name & " cannot be approved at status " & status
                Log(name, "Approve", "at status " & status)
                task.SetAttributeValue("TaskStatus", Statuses(nextStatus))
            Case "_tsk_Ready"
                If status = Statuses(0) OrElse status = "SOLVED" Then Return "Task " & name & " cannot be made ready at status " & status
                If GetInfoBlock(name, "SOL", "") = "" AndAlso command <> "5" Then
                    SetValue("Method-command", "4")
                    Return "Task " & name & " has no solution. Make it ready all the same?"
                End If
                task.SetAttributeValue("TaskStatus", "SOLVED")
                Log(name, "Ready", "")
            Case "_tsk_Current"
                If status = "SOLVED" Then Return "Task " & name & " is solved"
                Assign(task, "Y", User)
            Case "_tsk_Reactivate"
                If status <> "SOLVED" Then Return "Task " & name & " is not solved"
                task.SetAttributeValue("TaskStatus", Statuses(1))
                Assign(task, GetValue("IsUser"), If(GetValue("ByUser") = "", User, GetValue("ByUser")))
            Case Else
                Return "Unknown method " & method
        End Select
        data.Save(file)
        Return Nothing
    End Function

    Private Function Table(ByVal tab As String) As List(Of Dictionary(Of String, String))
        If Not tabs.ContainsKey(tab) Then tabs(tab) = New List(Of Dictionary(Of String, String))
        Return tabs(tab)
    End Function

    ' The table gets one row per element, with a column per attribute.
    Private Sub FillRows(ByVal tab As String, ByVal elements As IEnumerable(Of XElement))
        Table(tab).Clear()
        For Each e In elements
            Table(tab).Add(e.Attributes().ToDictionary(Function(a) a.Name.LocalName, Function(a) a.Value))
        Next
    End Sub

    Private Sub FillBrowse(ByVal tasks As List(Of XElement))
        Table("AsDbBrowseAtrTask").Clear()
        For Each t In tasks
            SetTabValue("AsDbBrowseAtrTask", "TaskName", Attr(t, "TaskName"), GetTabOccurs("AsDbBrowseAtrTask"))
            SetTabValue("AsDbBrowseAtrTask", "TaskBrowseText", Attr(t, "Text80_1"), GetTabOccurs("AsDbBrowseAtrTask") - 1)
        Next
    End Sub

    Private Function Rows(ByVal name As String) As IEnumerable(Of XElement)
        Return data.Elements(name)
    End Function

    Private Shared Function Attr(ByVal e As XElement, ByVal name As String) As String
        If e Is Nothing OrElse e.Attribute(name) Is Nothing Then Return ""
        Return e.Attribute(name).Value
    End Function

    Private ReadOnly Property User As String
        Get
            Return Attr(data, "user")
        End Get
    End Property

    Private ReadOnly Property Statuses As List(Of String)
        Get
            Return Rows("Status").Select(Function(e) Attr(e, "name")).ToList()
        End Get
    End Property

    Private Function Fields() As IEnumerable(Of String)
        Return TaskFields.Concat(Rows("fmtTaskVariable").Select(Function(e) Attr(e, "TaskVarName")).Where(Function(n) n <> ""))
    End Function

    Private Function FindTask(ByVal name As String) As XElement
        Return Rows("Task").FirstOrDefault(Function(t) Attr(t, "TaskName") = name)
    End Function

    Private Function Info(ByVal entity As String, ByVal infoType As String) As XElement
        Return Rows("Info").FirstOrDefault(Function(e) Attr(e, "EntityName") = entity AndAlso Attr(e, "InfoType") = infoType)
    End Function

    Private Function IsMaster(ByVal task As XElement) As Boolean
        Return Rows("Dependency").Any(Function(e) Attr(e, "TaskDepName") = Attr(task, "TaskName"))
    End Function

    Private Sub Store(ByVal task As XElement)
        For Each field In Fields()
            task.SetAttributeValue(field, GetValue(field))
        Next
    End Sub

    Private Sub Assign(ByVal task As XElement, ByVal isUser As String, ByVal byUser As String)
        task.SetAttributeValue("IsUser", isUser)
        task.SetAttributeValue("ByUser", byUser)
    End Sub

    Private Sub Log(ByVal name As String, ByVal func As String, ByVal text As String)
        data.Add(New XElement("LogInfo", New XAttribute("TaskName", name), New XAttribute("LogFunc", func),
                              New XAttribute("LogText", text), New XAttribute("LogUserId", User),
                              New XAttribute("LogTime", Format(Today, "yyyyMMdd"))))
    End Sub
End Class
