' Holds the designer-generated half of the TaskForm window and the state shared by its other
' partial parts. The constructor builds the controls through InitializeComponent, and Dispose
' releases the component container before the base form. The fields hold line-break and quote
' strings, tags that record how a text box got its text, handler-kind and info-type codes,
' per-task flags and identifiers, and two Win32 imports.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Finally makes the base form release its own resources even if disposing the component
		' container throws.
		Try
			' Components are released only on an explicit Dispose call, and only if the designer
			' created a container.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
#End Region

    Public CR As String = vbCr
    Public CRLF As String = vbCrLf
    ''' <summary>
    ''' Chr(34) is the double-quote character, kept here for building quoted strings.
    ''' </summary>
    Public Quote As String = Chr(34)
    Public HomeDrive As String = ""

    Public CBTag_Initial As String = ""  'description/solution/relaese/manoperator/documentation/reminder
    Public CBTag_Manual As String = "M"  'manually changed (entering new textbox or changed text)
    Public CBTag_Loaded As String = "L"  'loaded by program loader

    Dim ToHandle_EmpFunc As String = "EMPLOYEE-FUNCTION"
    Dim ToHandle_NotAssigned As String = ""
    Dim ToHandle_Team As String = "TEAM"
    Dim ToHandle_Usercode As String = "USER-ID"
    Dim Default_Text80_1 As String = "<<PENDING>>"

    Private InfoType_Description As String = "PRB"
    Private InfoType_Solution As String = "SOL"
    Private InfoType_Documentation As String = "DOC"
    Private InfoType_Reminder As String = "REM"

    Public OLEID As String = ""
    Public titleSure As String = ""
    Private bCallFunction As Boolean = False
    Public bNewTask As Boolean = False
    Public bChanged As Boolean = False
    Private bInfoHasFocus As Boolean = False
    Private curInfo As String = ""
    Private formCaption As String = ""
    Private nWait As Short = 0
    Private bSolved As Boolean
    ''' <summary>
    ''' VB array bounds are inclusive, so each of these two arrays holds five labels, indexes 0 to
    ''' 4.
    ''' </summary>
    Private lblApproved(4) As System.Windows.Forms.Label
    Private txtApproved(4) As System.Windows.Forms.Label
    Private nTaskVarFields As Integer = 0

    Private txtDefaultDescription As String


    Private thisTask As String = ""    ' TaskId
    Private tskReportedBy As String = ""
    Private downloadDir As String = ""
    Private attName As String = ""
    Private masterTask As String = ""
    Private aTaskTypes() As String
    Dim dateFormat As String

    ''' <summary>
    ''' The ANSI entry point is bound, so every string argument is marshalled as ANSI text.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer


    ''' <summary>
    ''' Sleep blocks the calling thread, which for this form is the UI thread, so the window does
    ''' not repaint while it waits.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Class
