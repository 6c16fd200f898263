Imports System.IO
Imports System.Reflection

Namespace W8_Sidebar
''' <summary>
    ''' This class loads referenced .NET assemblies that are embedded into the current assembly as resources.
    ''' </summary>
    Public Class EmbeddedAssembly

        ''' <summary>
        ''' Caches each assembly loaded here, keyed by its full name. It is created on the first
        ''' Load, so GetA returns Nothing until then.
        ''' </summary>
        Private Shared dic As Dictionary(Of String, Assembly) = Nothing

        ''' <summary>
        ''' Load an assembly that is embedded as a resource in the current assembly and cache it to a local file.
        ''' </summary>
        ''' <param name="embeddedResource">Resource name including namespace. For a file called assembly.dll in the Resources directory of the project, embeddedResource would be MyProject.Resources.assembly.dll</param>
        ''' <param name="fileName">File name to be used for storing the embedded assembly locally.</param>
        Public Shared Sub Load(ByVal embeddedResource As String, ByVal fileName As String)

            If dic Is Nothing Then dic = New Dictionary(Of String, Assembly)()

            Dim assemblyData As Byte() = Nothing
            Dim loadedAssembly As Assembly = Nothing

            Dim inStream As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(embeddedResource)
            ' A wrong or missing resource name throws here, before anything is loaded or written.
            If inStream Is Nothing Then
                Throw New Exception(embeddedResource & " is not found in Embedded Resources.")
            End If

            assemblyData = New Byte(CInt(inStream.Length) - 1) {}
            inStream.Read(assemblyData, 0, assemblyData.Length)
            inStream.Dispose()
            Try
                ' The bytes are loaded straight from memory first. If that succeeds, the temp file
                ' is never read or written.
                loadedAssembly = Assembly.Load(assemblyData)
                ' If an assembly with the same full name is already cached, Add throws. That
                ' exception is swallowed, and the temp-file path below runs instead.
                dic.Add(loadedAssembly.FullName, loadedAssembly)
                Exit Sub
            Catch ex As Exception

            End Try


            ' Get the old from the resource and compute a hash of it.
            Dim fileFound As Boolean = False
            Dim fileLocation As String = ""

            Dim resourceHash As String
            Dim fileHash As String

            Dim provider = New System.Security.Cryptography.SHA1CryptoServiceProvider()
            ' This is the SHA-1 hash as hex with the hyphens removed. For example, bytes 0A FF
            ' become "0A-FF" and then "0AFF". The 20-byte hash gives 40 characters.
            resourceHash = BitConverter.ToString(provider.ComputeHash(assemblyData)).Replace("-", String.Empty)

            ' Figure the name of the file that we will use to cache the file to and see if we already have a valid copy.
            fileLocation = System.IO.Path.GetTempPath & fileName

            ' Now that we have read the file from resources, see if the cached copy exists and is the same.
            If System.IO.File.Exists(fileLocation) Then
                Dim cachedAssembly As Byte() = System.IO.File.ReadAllBytes(fileLocation)

                ' Has the file changed?
                fileHash = BitConverter.ToString(provider.ComputeHash(cachedAssembly)).Replace("-", String.Empty)

                ' The cached file is reused only when its hash matches the resource exactly.
                ' Otherwise it is overwritten below.
                If resourceHash = fileHash Then
                    ' The cached file is up to date, use it.
                    fileFound = True
                Else
                    ' The cached file is old, attempt to remove it and re-cache with the latest assembly from resources.
                    fileFound = False
                End If

            Else
                fileFound = False
            End If

            provider.Dispose()

            ' If we didn't find the file or it was old then update the cache.
            If Not fileFound Then
                System.IO.File.WriteAllBytes(fileLocation, assemblyData)
            End If

            ' The assembly is loaded from the temp path, so the file must exist and be readable at
            ' this point.
            loadedAssembly = Assembly.LoadFile(fileLocation)
            dic(loadedAssembly.FullName) = loadedAssembly


        End Sub

        Public Shared Function GetA(ByVal assemblyFullName As String) As Assembly
            ' Lookups need the exact full name. An unknown name, or an empty cache, gives Nothing.
            If dic Is Nothing OrElse dic.Count = 0 Then Return Nothing
            If dic.ContainsKey(assemblyFullName) Then
                Return dic(assemblyFullName)
            Else
                Return Nothing
            End If
        End Function

    End Class
End Namespace
