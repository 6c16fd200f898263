Imports TaskScheduler

Namespace W8_Sidebar
''' <summary>
''' The logon task "W8 Sidebar" that starts the Documents copy of the sidebar with the highest
''' privileges. StartAdmin.vbs, which the startup shortcut opens, runs the task by this name, so
''' the sidebar starts elevated without a UAC prompt.
''' </summary>
Public NotInheritable Class TskSchdCrt
    Private Const TaskName As String = "W8 Sidebar"
    ''' <summary>
    ''' TASK_CREATE_OR_UPDATE: registering again replaces the task that is already there.
    ''' </summary>
    Private Const TASK_CREATE_OR_UPDATE As Integer = 6

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Errors, such as a user who may not register a task at the highest level, are ignored.
    ''' </summary>
    Public Shared Sub Main()
        Try
            Dim service As ITaskService = CreateObject("Schedule.Service")
            service.Connect(Nothing, Nothing, Nothing, Nothing)
            Dim definition As ITaskDefinition = service.NewTask(0)
            definition.Principal.RunLevel = _TASK_RUNLEVEL.TASK_RUNLEVEL_HIGHEST
            definition.Triggers.Create(_TASK_TRIGGER_TYPE2.TASK_TRIGGER_LOGON)
            ' The sidebar runs until the user closes it, on battery too: PT0S is no time limit.
            definition.Settings.DisallowStartIfOnBatteries = False
            definition.Settings.StopIfGoingOnBatteries = False
            definition.Settings.ExecutionTimeLimit = "PT0S"
            Dim action As IExecAction = definition.Actions.Create(_TASK_ACTION_TYPE.TASK_ACTION_EXEC)
            action.Path = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\W8 Sidebar.exe"
            service.GetFolder("\").RegisterTaskDefinition(TaskName, definition, TASK_CREATE_OR_UPDATE, Nothing, Nothing, _TASK_LOGON_TYPE.TASK_LOGON_INTERACTIVE_TOKEN, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A task that is not there is no error.
    ''' </summary>
    Public Shared Sub DeletTsk()
        Try
            Dim service As ITaskService = CreateObject("Schedule.Service")
            service.Connect(Nothing, Nothing, Nothing, Nothing)
            service.GetFolder("\").DeleteTask(TaskName, 0)
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
