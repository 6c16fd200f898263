' Declares the enumerations that the task scheduler COM interfaces in this namespace take and
' return. The TypeIdentifier attribute, with its scope GUID and type name, lets the runtime treat
' each enum as equivalent to the same-named type from that type library. Values cross COM as plain
' integers, so members must keep their positions and explicit values.
Imports System.Runtime.InteropServices
Imports System.Security

Namespace TaskScheduler

    <TypeIdentifier("e34cb9f1-c7f7-424c-be29-027dcc09363a", "TaskScheduler._TASK_ACTION_TYPE")>
    Public Enum _TASK_ACTION_TYPE
        TASK_ACTION_EXEC
        ''' <summary>
        ''' Pinned to 5, which leaves a gap after EXEC at 0; SEND_EMAIL and SHOW_MESSAGE then count
        ''' on to 6 and 7.
        ''' </summary>
        TASK_ACTION_COM_HANDLER = 5
        TASK_ACTION_SEND_EMAIL
        TASK_ACTION_SHOW_MESSAGE
    End Enum

    <TypeIdentifier("e34cb9f1-c7f7-424c-be29-027dcc09363a", "TaskScheduler._TASK_COMPATIBILITY")>
    Public Enum _TASK_COMPATIBILITY
        TASK_COMPATIBILITY_AT
        TASK_COMPATIBILITY_V1
        TASK_COMPATIBILITY_V2
        TASK_COMPATIBILITY_V2_1
    End Enum

    <TypeIdentifier("e34cb9f1-c7f7-424c-be29-027dcc09363a", "TaskScheduler._TASK_LOGON_TYPE")>
    Public Enum _TASK_LOGON_TYPE
        TASK_LOGON_NONE
        TASK_LOGON_PASSWORD
        TASK_LOGON_S4U
        TASK_LOGON_INTERACTIVE_TOKEN
        TASK_LOGON_GROUP
        TASK_LOGON_SERVICE_ACCOUNT
        TASK_LOGON_INTERACTIVE_TOKEN_OR_PASSWORD
    End Enum

    <TypeIdentifier("e34cb9f1-c7f7-424c-be29-027dcc09363a", "TaskScheduler._TASK_RUNLEVEL")>
    Public Enum _TASK_RUNLEVEL
        TASK_RUNLEVEL_LUA
        TASK_RUNLEVEL_HIGHEST
    End Enum

    <TypeIdentifier("e34cb9f1-c7f7-424c-be29-027dcc09363a", "TaskScheduler._TASK_TRIGGER_TYPE2")>
    Public Enum _TASK_TRIGGER_TYPE2
        TASK_TRIGGER_EVENT
        TASK_TRIGGER_TIME
        TASK_TRIGGER_DAILY
        TASK_TRIGGER_WEEKLY
        TASK_TRIGGER_MONTHLY
        TASK_TRIGGER_MONTHLYDOW
        TASK_TRIGGER_IDLE
        TASK_TRIGGER_REGISTRATION
        TASK_TRIGGER_BOOT
        TASK_TRIGGER_LOGON
        ''' <summary>
        ''' Counting from EVENT at 0 puts LOGON at 9, so pinning this member to 11 leaves 10 unused.
        ''' </summary>
        TASK_TRIGGER_SESSION_STATE_CHANGE = 11
    End Enum
End Namespace
