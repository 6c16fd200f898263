' Stand-in for the Windows Task Scheduler service (the "Schedule.Service" COM server), a host
' program: it starts no task. It keeps each registered task as a text file of key=value lines,
' named after the task, in the folder TASKSCHED_DIR, else LocalApplicationData/TaskScheduler.
' The W8_Sidebar program compiles this file, and CreateObject("Schedule.Service") finds its ProgId.
Namespace TaskScheduler

    <Runtime.InteropServices.ProgId("Schedule.Service")>
    Public Class TaskService
        Implements ITaskService
        Private connected As Boolean

        Public Sub Connect(<Runtime.InteropServices.Optional> serverName As Object, <Runtime.InteropServices.Optional> user As Object, <Runtime.InteropServices.Optional> domain As Object, <Runtime.InteropServices.Optional> password As Object) Implements ITaskService.Connect
            connected = True
        End Sub

        Public ReadOnly Property TargetServer As String Implements ITaskService.TargetServer
            Get
                Return If(connected, Environment.MachineName, Nothing)
            End Get
        End Property

        ''' <summary>
        ''' "\" is the store folder itself; a sub folder must exist.
        ''' </summary>
        Public Function GetFolder(folderPath As String) As ITaskFolder Implements ITaskService.GetFolder
            If Not connected Then Throw New InvalidOperationException("Connect has not been called.")
            Dim root As String = Environment.GetEnvironmentVariable("TASKSCHED_DIR")
            If String.IsNullOrEmpty(root) Then root = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "TaskScheduler")
            IO.Directory.CreateDirectory(root)
            Dim dir As String = IO.Path.Combine(root, folderPath.Trim("\"c).Replace("\"c, "/"c))
            If Not IO.Directory.Exists(dir) Then Throw New IO.DirectoryNotFoundException("No task folder " & folderPath)
            Return New TaskFolder("\" & folderPath.Trim("\"c), dir)
        End Function

        Public Function NewTask(flags As UInteger) As ITaskDefinition Implements ITaskService.NewTask
            If Not connected Then Throw New InvalidOperationException("Connect has not been called.")
            Return New TaskDefinition()
        End Function
    End Class

    Friend Class TaskFolder
        Implements ITaskFolder
        Private ReadOnly dir As String

        Friend Sub New(folderPath As String, folderDir As String)
            Path = folderPath
            dir = folderDir
        End Sub

        Public ReadOnly Property Path As String Implements ITaskFolder.Path

        ''' <summary>
        ''' Writes the task's file, replacing one of the same name.
        ''' </summary>
        Public Function RegisterTaskDefinition(taskPath As String, pDefinition As ITaskDefinition, flags As Integer, UserId As Object, password As Object, LogonType As _TASK_LOGON_TYPE, <Runtime.InteropServices.Optional> sddl As Object) As IRegisteredTask Implements ITaskFolder.RegisterTaskDefinition
            Dim name As String = taskPath.Trim("\"c)
            Dim lines As New List(Of String) From {"Author=" & pDefinition.RegistrationInfo.Author, "Description=" & pDefinition.RegistrationInfo.Description}
            For Each a As IExecAction In pDefinition.Actions
                lines.Add("Action=" & a.Path)
                lines.Add("Arguments=" & a.Arguments)
            Next
            For Each t As Trigger In pDefinition.Triggers
                lines.Add("Trigger=" & t.TriggerType.ToString())
            Next
            Dim s As ITaskSettings = pDefinition.Settings
            lines.AddRange({"Enabled=" & s.Enabled, "Hidden=" & s.Hidden, "StopIfGoingOnBatteries=" & s.StopIfGoingOnBatteries,
                "DisallowStartIfOnBatteries=" & s.DisallowStartIfOnBatteries, "ExecutionTimeLimit=" & s.ExecutionTimeLimit,
                "Compatibility=" & s.Compatibility.ToString(), "RunOnlyIfIdle=" & s.RunOnlyIfIdle,
                "IdleDuration=" & s.IdleSettings.IdleDuration, "StopOnIdleEnd=" & s.IdleSettings.StopOnIdleEnd,
                "RunLevel=" & pDefinition.Principal.RunLevel.ToString(), "LogonType=" & LogonType.ToString()})
            IO.File.WriteAllLines(IO.Path.Combine(dir, name), lines)
            Return New RegisteredTask(Path.TrimEnd("\"c) & "\" & name)
        End Function

        ''' <summary>
        ''' Flag 1 takes in the tasks saved with Hidden set.
        ''' </summary>
        Public Function GetTasks(flags As Integer) As IRegisteredTaskCollection Implements ITaskFolder.GetTasks
            Dim found = IO.Directory.GetFiles(dir).OrderBy(Function(f) f, StringComparer.Ordinal).Where(Function(f) (flags And 1) = 1 OrElse Not IO.File.ReadAllLines(f).Contains("Hidden=True"))
            Return New RegisteredTaskCollection(found.Select(Function(f) CType(New RegisteredTask(Path.TrimEnd("\"c) & "\" & IO.Path.GetFileName(f)), IRegisteredTask)).ToList())
        End Function

        Public Sub DeleteTask(Name As String, flags As Integer) Implements ITaskFolder.DeleteTask
            Dim f As String = IO.Path.Combine(dir, Name.Trim("\"c))
            If Not IO.File.Exists(f) Then Throw New IO.FileNotFoundException("No task " & Name, f)
            IO.File.Delete(f)
        End Sub
    End Class

    Friend Class RegisteredTask
        Implements IRegisteredTask

        Friend Sub New(taskPath As String)
            Path = taskPath
        End Sub

        Public ReadOnly Property Path As String Implements IRegisteredTask.Path
    End Class

    Friend Class RegisteredTaskCollection
        Implements IRegisteredTaskCollection
        Private ReadOnly tasks As List(Of IRegisteredTask)

        Friend Sub New(found As List(Of IRegisteredTask))
            tasks = found
        End Sub

        ''' <summary>
        ''' A number from 1, or a task name.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Object) As IRegisteredTask Implements IRegisteredTaskCollection.Item
            Get
                If TypeOf index Is String Then Return tasks.First(Function(t) t.Path.Substring(t.Path.LastIndexOf("\"c) + 1).Equals(CStr(index), StringComparison.OrdinalIgnoreCase))
                Return tasks(CInt(index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return tasks.GetEnumerator()
        End Function
    End Class

    Friend Class TaskDefinition
        Implements ITaskDefinition
        Public Property RegistrationInfo As IRegistrationInfo = New RegistrationInfo() Implements ITaskDefinition.RegistrationInfo
        Public Property Triggers As ITriggerCollection = New TriggerCollection() Implements ITaskDefinition.Triggers
        Public Property Settings As ITaskSettings = New TaskSettings() Implements ITaskDefinition.Settings
        Public Property Principal As IPrincipal = New Principal() Implements ITaskDefinition.Principal
        Public Property Actions As IActionCollection = New ActionCollection() Implements ITaskDefinition.Actions
    End Class

    Friend Class RegistrationInfo
        Implements IRegistrationInfo
        Public Property Description As String Implements IRegistrationInfo.Description
        Public Property Author As String Implements IRegistrationInfo.Author
        Public Property URI As String Implements IRegistrationInfo.URI
    End Class

    Friend Class Principal
        Implements IPrincipal
        Public Property RunLevel As _TASK_RUNLEVEL Implements IPrincipal.RunLevel
    End Class

    Friend Class TaskSettings
        Implements ITaskSettings
        Public Property StopIfGoingOnBatteries As Boolean Implements ITaskSettings.StopIfGoingOnBatteries
        Public Property DisallowStartIfOnBatteries As Boolean Implements ITaskSettings.DisallowStartIfOnBatteries
        Public Property ExecutionTimeLimit As String Implements ITaskSettings.ExecutionTimeLimit
        Public Property Enabled As Boolean = True Implements ITaskSettings.Enabled
        Public Property Compatibility As _TASK_COMPATIBILITY Implements ITaskSettings.Compatibility
        Public Property Hidden As Boolean Implements ITaskSettings.Hidden
        Public Property IdleSettings As IIdleSettings = New IdleSettings() Implements ITaskSettings.IdleSettings
        Public Property RunOnlyIfIdle As Boolean Implements ITaskSettings.RunOnlyIfIdle
    End Class

    Friend Class IdleSettings
        Implements IIdleSettings
        Public Property IdleDuration As String Implements IIdleSettings.IdleDuration
        Public Property StopOnIdleEnd As Boolean Implements IIdleSettings.StopOnIdleEnd
    End Class

    Friend Class Trigger
        Implements ITrigger

        Friend Sub New(type As _TASK_TRIGGER_TYPE2)
            TriggerType = type
        End Sub

        Public ReadOnly Property TriggerType As _TASK_TRIGGER_TYPE2
        Public Property Enabled As Boolean = True Implements ITrigger.Enabled
    End Class

    Friend Class TriggerCollection
        Implements ITriggerCollection
        Private ReadOnly list As New List(Of ITrigger)

        Default Public ReadOnly Property Item(index As Integer) As ITrigger Implements ITriggerCollection.Item
            Get
                Return list(index - 1)
            End Get
        End Property

        Public Function Create(type As _TASK_TRIGGER_TYPE2) As ITrigger Implements ITriggerCollection.Create
            list.Add(New Trigger(type))
            Return list.Last()
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.GetEnumerator()
        End Function
    End Class

    Friend Class ExecAction
        Implements IExecAction
        Public Property Id As String Implements IAction.Id
        Public ReadOnly Property Type As _TASK_ACTION_TYPE Implements IAction.Type
            Get
                Return _TASK_ACTION_TYPE.TASK_ACTION_EXEC
            End Get
        End Property
        Public Property Path As String Implements IExecAction.Path
        Public Property Arguments As String Implements IExecAction.Arguments
    End Class

    Friend Class ActionCollection
        Implements IActionCollection
        Private ReadOnly list As New List(Of IAction)

        Public ReadOnly Property Count As Integer Implements IActionCollection.Count
            Get
                Return list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As IAction Implements IActionCollection.Item
            Get
                Return list(index - 1)
            End Get
        End Property

        ''' <summary>
        ''' The actions as task XML; it can be read, not set.
        ''' </summary>
        Public Property XmlText As String Implements IActionCollection.XmlText
            Get
                Return New XElement("Actions", list.Cast(Of IExecAction).Select(Function(a) New XElement("Exec", New XElement("Command", a.Path), New XElement("Arguments", a.Arguments)))).ToString()
            End Get
            Set(value As String)
                Throw New NotSupportedException("Actions are added with Create.")
            End Set
        End Property

        ''' <summary>
        ''' Only program (exec) actions are kept.
        ''' </summary>
        Public Function Create(type As _TASK_ACTION_TYPE) As IAction Implements IActionCollection.Create
            If type <> _TASK_ACTION_TYPE.TASK_ACTION_EXEC Then Throw New NotSupportedException("Only TASK_ACTION_EXEC actions are kept.")
            list.Add(New ExecAction())
            Return list.Last()
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.GetEnumerator()
        End Function
    End Class
End Namespace
