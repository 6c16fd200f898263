' At startup, registers an embedded library and hooks the app domain's assembly-resolve event, so
' that failed assembly loads are answered from this executable's own resources. ResolveAssembly
' follows the same approach directly: it finds a matching manifest resource, reads it into a byte
' array and loads the assembly from those bytes.
Imports System
Imports Microsoft.VisualBasic.Devices
Imports System.Reflection

Namespace My
    
    Partial Class MyApplication

#Region "Embedded assembly resolution"
        Private Sub Application_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' This runs before the handler is attached, so EmbeddedAssembly already has the
            ' resource and file names when any request reaches GetA.
            EmbeddedAssembly.Load("W8_Sidebar.OpenHardwareMonitorLib.dll", "OpenHardwareMonitorLib.dll")
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf CurrentDomain_AssemblyResolve
        End Sub

        Private Shared Function xCurrentDomain_AssemblyResolve(ByVal sender As Object, ByVal args As System.ResolveEventArgs) As System.Reflection.Assembly
            Return HardwareTemperature.Load()
        End Function

        ''' <summary>
        ''' The runtime raises this event only after normal probing fails, and the full display name
        ''' is passed on unchanged.
        ''' </summary>
        Private Shared Function CurrentDomain_AssemblyResolve(ByVal sender As Object, ByVal args As System.ResolveEventArgs) As System.Reflection.Assembly
            Return EmbeddedAssembly.GetA(args.Name)
        End Function
#End Region

        Private Shared Function ResolveAssembly(ByVal sender As Object, ByVal args As ResolveEventArgs) As Assembly
            ' For "OpenHardwareMonitorLib, Version=…", the text before the first comma yields
            ' "OpenHardwareMonitorLib.dll". A name without a comma makes Substring throw, and
            ' First throws when no resource name matches.
            Dim thisAssembly = Assembly.GetExecutingAssembly()
            'Get the Name of the AssemblyFile
            Dim assemblyName = args.Name.Substring(0, args.Name.IndexOf(","c)) & ".dll"
            'Load from Embedded Resources
            Dim resourceName = thisAssembly.GetManifestResourceNames().First(Function(s) s.EndsWith(assemblyName))
            Using stream = thisAssembly.GetManifestResourceStream(resourceName)
                ' The upper bound is Length-1, so the buffer holds exactly Length bytes.
                Dim block As Byte() = New Byte(CInt(stream.Length - 1)) {}
                stream.Read(block, 0, block.Length)
                Return Assembly.Load(block)
            End Using
        End Function
    End Class
End Namespace
