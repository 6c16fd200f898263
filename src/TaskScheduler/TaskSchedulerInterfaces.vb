' Declares COM interfaces for the Windows Task Scheduler service, each carrying only a few
' members, with DispId recording each member's dispatch identifier. In the usual flow, an
' ITaskService is connected before folders or new definitions are requested from it. NewTask
' returns an ITaskDefinition whose registration info, triggers, actions, settings and principal
' are filled in. An ITaskFolder then registers that definition under a path, which yields an
' IRegisteredTask, and it can also list or delete tasks.
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Security

Namespace TaskScheduler
    ''' <summary>
    ''' The read-only Type tells which derived interface the object also implements, for example
    ''' IExecAction when it is TASK_ACTION_EXEC.
    ''' </summary>
    <ComImport, Guid("BAE54997-48B1-4CBE-9965-D6BE263EBEA4"), TypeIdentifier>
    Public Interface IAction
        <DispId(1)>
        Property Id As String
        <DispId(2)>
        ReadOnly Property Type As _TASK_ACTION_TYPE
    End Interface

    <ComImport, Guid("02820E19-7B98-4ED2-B2E8-FDCCCEFF619B"), TypeIdentifier>
    Public Interface IActionCollection
        Inherits IEnumerable
        <DispId(1)>
        ReadOnly Property Count As Integer
        ''' <summary>
        ''' DispId 0 together with Default lets callers index the collection directly.
        ''' </summary>
        <DispId(0)>
        Default ReadOnly Property Item(<[In]> index As Integer) As IAction
        <DispId(2)>
        Property XmlText As String
        ''' <summary>
        ''' Returns the base IAction, so the caller casts the result to IExecAction to set a program
        ''' path and arguments.
        ''' </summary>
        <DispId(3)>
        Function Create(<[In]> [Type] As _TASK_ACTION_TYPE) As IAction
    End Interface

    <ComImport, Guid("4C3D624D-FD6B-49A3-B9B7-09CB3CD3F047"), TypeIdentifier>
    Public Interface IExecAction
        Inherits IAction
        <DispId(10)>
        Property Path As String
        <DispId(11)>
        Property Arguments As String
    End Interface

    <ComImport, Guid("84594461-0053-4342-A8FD-088FABF11F32"), TypeIdentifier>
    Public Interface IIdleSettings
        ''' <summary>
        ''' Durations here and in ExecutionTimeLimit are strings rather than TimeSpan values, so the
        ''' caller formats them as text the service accepts.
        ''' </summary>
        <DispId(1)>
        Property IdleDuration As String
        <DispId(3)>
        Property StopOnIdleEnd As Boolean
    End Interface

    <ComImport, Guid("D98D51E5-C9B4-496A-A9C1-18980261CF0F"), TypeIdentifier>
    Public Interface IPrincipal
        <DispId(6)>
        Property RunLevel As _TASK_RUNLEVEL
    End Interface

    ''' <summary>
    ''' Path has dispatch id 0 and is named as the default member, so the task's value is its path.
    ''' </summary>
    <ComImport, Guid("9C86F320-DEE3-4DD1-B972-A303F26B061E"), DefaultMember("Path"), TypeIdentifier>
    Public Interface IRegisteredTask
        <DispId(0)>
        ReadOnly Property Path As String
    End Interface

    <ComImport, Guid("86627EB4-42A7-41E4-A4D9-AC33A72F2D52"), TypeIdentifier>
    Public Interface IRegisteredTaskCollection
        Inherits IEnumerable
        ''' <summary>
        ''' The index is marshalled as a VARIANT, so either a number or a task name can be passed.
        ''' </summary>
        <DispId(0)>
        Default ReadOnly Property Item(<[In], MarshalAs(UnmanagedType.Struct)> index As Object) As IRegisteredTask
    End Interface

    <ComImport, Guid("416D8B73-CB41-4EA1-805C-9BE9A5AC4A74"), TypeIdentifier>
    Public Interface IRegistrationInfo
        <DispId(1)>
        Property Description As String
        <DispId(2)>
        Property Author As String
        <DispId(10)>
        Property URI As String
    End Interface

    <ComImport, Guid("F5BC8FC5-536D-4F77-B852-FBC1356FDEB6"), TypeIdentifier>
    Public Interface ITaskDefinition
        <DispId(1)>
        Property RegistrationInfo As IRegistrationInfo
        <DispId(2)>
        Property Triggers As ITriggerCollection
        <DispId(7)>
        Property Settings As ITaskSettings
        <DispId(12)>
        Property Principal As IPrincipal
        <DispId(13)>
        Property Actions As IActionCollection
    End Interface

    <ComImport, Guid("8CFAC062-A080-4C15-9A88-AA7C2AF80DFC"), DefaultMember("Path"), TypeIdentifier>
    Public Interface ITaskFolder
        <DispId(0)>
        ReadOnly Property Path As String
        <DispId(8)>
        Function GetTasks(<[In]> flags As Integer) As IRegisteredTaskCollection
        <DispId(9)>
        Sub DeleteTask(<[In], MarshalAs(UnmanagedType.BStr)> Name As String, <[In]> flags As Integer)
        ''' <summary>
        ''' UserId, password and sddl travel as VARIANTs, so Nothing can be passed where no account
        ''' or descriptor is given. LogonType decides how the service uses the supplied credentials.
        ''' The flags are a plain Integer bit set.
        ''' </summary>
        <DispId(11)>
        Function RegisterTaskDefinition(<[In], MarshalAs(UnmanagedType.BStr)> Path As String, <[In]> pDefinition As ITaskDefinition, <[In]> flags As Integer, <[In], MarshalAs(UnmanagedType.Struct)> UserId As Object, <[In], MarshalAs(UnmanagedType.Struct)> password As Object, <[In]> LogonType As _TASK_LOGON_TYPE,
    <[In], [Optional], MarshalAs(UnmanagedType.Struct)> sddl As Object) As IRegisteredTask
    End Interface

    <ComImport, Guid("2FABA4C7-4DA9-4013-9697-20CC3FD40F85"), DefaultMember("TargetServer"), TypeIdentifier>
    Public Interface ITaskService
        <DispId(1)>
        Function GetFolder(<[In], MarshalAs(UnmanagedType.BStr)> Path As String) As ITaskFolder
        ''' <summary>
        ''' Takes an unsigned flags value, unlike the Integer flags on the folder methods.
        ''' </summary>
        <DispId(3)>
        Function NewTask(<[In]> flags As UInteger) As ITaskDefinition
        ''' <summary>
        ''' Every argument is an optional VARIANT, so callers may omit any of them.
        ''' </summary>
        <DispId(4)>
        Sub Connect(<[In], [Optional], MarshalAs(UnmanagedType.Struct)> serverName As Object, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> user As Object, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> domain As Object, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> password As Object)
        <DispId(0)>
        ReadOnly Property TargetServer As String
    End Interface

    <ComImport, Guid("8FD4711D-2D02-4C8C-87E3-EFF699DE127E"), TypeIdentifier>
    Public Interface ITaskSettings
        <DispId(7)>
        Property StopIfGoingOnBatteries As Boolean
        <DispId(8)>
        Property DisallowStartIfOnBatteries As Boolean
        <DispId(13)>
        Property ExecutionTimeLimit As String
        <DispId(14)>
        Property Enabled As Boolean
        <DispId(17)>
        Property Compatibility As _TASK_COMPATIBILITY
        <DispId(18)>
        Property Hidden As Boolean
        <DispId(19)>
        Property IdleSettings As IIdleSettings
        <DispId(20)>
        Property RunOnlyIfIdle As Boolean
    End Interface

    ''' <summary>
    ''' Only the Enabled flag is declared, so type-specific trigger settings are not reachable
    ''' through this interface.
    ''' </summary>
    <ComImport, Guid("09941815-EA89-4B5B-89E0-2A773801FAC3"), TypeIdentifier>
    Public Interface ITrigger
        <DispId(7)>
        Property Enabled As Boolean
    End Interface

    <ComImport, Guid("85DF5081-1B24-4F32-878A-D9D14DF4CB77"), TypeIdentifier>
    Public Interface ITriggerCollection
        Inherits IEnumerable
        <DispId(0)>
        Default ReadOnly Property Item(<[In]> index As Integer) As ITrigger
        ''' <summary>
        ''' The trigger kind comes from _TASK_TRIGGER_TYPE2, whose values must match the service's
        ''' own numbering.
        ''' </summary>
        <DispId(2)>
        Function Create(<[In]> [Type] As _TASK_TRIGGER_TYPE2) As ITrigger
    End Interface
End Namespace
