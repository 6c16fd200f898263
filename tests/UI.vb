Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every form of both programs lives on one STA thread, as in the programs themselves; tests hand
''' their work to it and wait. Pump lets the forms' timers and events run.
''' </summary>
Public Module UI
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    Public Sub Run(ByVal action As Action)
        ' On the UI thread itself (e.g. WaitFor inside Run) the work runs in place.
        If Thread.CurrentThread Is uiThread Then
            action()
            Return
        End If
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a As Action In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Runs the message loop on the UI thread until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 10000) As Boolean
        Dim ok As Boolean = False
        Run(Sub()
                Dim until As Date = Date.Now.AddMilliseconds(ms)
                Do
                    Application.DoEvents()
                    ok = condition()
                    If ok OrElse Date.Now > until Then Exit Do
                    Thread.Sleep(20)
                Loop
            End Sub)
        Return ok
    End Function

    Public Sub Pump(ByVal ms As Integer)
        WaitFor(Function() False, ms)
    End Sub

    ''' <summary>The program's My.Application, as its Main creates it.</summary>
    Public Function MyApplicationOf(ByVal programType As Type) As Object
        Return programType.Assembly.GetType("My.MyProject").GetProperty("Application", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
    End Function

    ''' <summary>
    ''' Starts a program the way WindowsFormsApplicationBase.Run does, short of its message loop:
    ''' the Startup event, then OnCreateMainForm, then the main form shown.
    ''' </summary>
    Public Function StartProgram(ByVal programType As Type) As Form
        Dim app As Object = MyApplicationOf(programType)
        Dim main As Form = Nothing
        Run(Sub()
                Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                Dim t As Type = app.GetType()
                t.GetMethod("OnStartup", flags).Invoke(app, {New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))})
                t.GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
                main = CType(t.GetProperty("MainForm", flags Or Reflection.BindingFlags.Public).GetValue(app), Form)
                main.Show()
            End Sub)
        Return main
    End Function

    ''' <summary>
    ''' Raises a control's or timer's own On... method (OnClick, OnMouseDown, OnTick ...): the
    ''' program's handlers run as on the user's press or the timer's tick.
    ''' </summary>
    Public Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(target, {e})
    End Sub

    Public Sub Click(ByVal c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A program's default instance of a form (My.Forms). They are one per thread: ask on the UI
    ''' thread, inside Run.
    ''' </summary>
    Public Function DefaultOf(Of T As Form)() As T
        Dim forms As Object = GetType(T).Assembly.GetType("My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    ''' <summary>A process named as the WMI provider host, which the programs end: a copy of sleep.</summary>
    Public Function StartWmiProviderHost() As Process
        Dim exe As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "WmiPrvSE")
        Directory.CreateDirectory(Path.GetDirectoryName(exe))
        File.Copy("/bin/sleep", exe)
        Return Process.Start(exe, "60")
    End Function
End Module
