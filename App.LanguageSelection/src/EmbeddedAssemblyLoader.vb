Imports System
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Collections.Generic

Public Class EmbeddedAssemblyLoader
    ''' <summary>
    ''' Keyed by assembly FullName and created on the first load, so GetLoadedAssembly returns
    ''' Nothing until a load has stored an entry.
    ''' </summary>
    Private Shared loadedAssemblies As Dictionary(Of String, Assembly) = Nothing
        Public Shared Sub LoadEmbeddedAssembly(resourceName As String, assemblyNameInTempFolder As String)

            If loadedAssemblies Is Nothing Then
                loadedAssemblies = New Dictionary(Of String, Assembly)
            End If

            Dim data As Byte() = Nothing

            Dim asm As Assembly = Nothing

            'Try to load the assembly from stream
            Using stream As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
                If stream Is Nothing Then
                    ' A missing resource name throws before anything is cached or written to disk.
                    Throw New Exception(resourceName & " is not found in Embedded Resources.")
                End If

                data = New Byte(CInt(stream.Length) - 1) {}
                stream.Read(data, 0, Convert.ToInt32(stream.Length))

                'try to load the assembly
                Try
                    ' Any failure here falls through to the temp-file path below. An assembly loaded
                    ' before keeps its entry.
                    asm = Assembly.Load(data)
                    If Not loadedAssemblies.ContainsKey(asm.FullName) Then loadedAssemblies.Add(asm.FullName, asm) 'add loaded assembly to list
                    Return 'if success simply return
                Catch
                    'if not then will throw an exception
                End Try
            End Using

            'if this assembly fails to load then there are two reason
            'Possible Reason 1 or first execution:
            '  1. Embedded dll or exe is being used by the current Windows and can not load again in to application domain even this assembly is loaded from stream
            'Possible Reason 2 or second execution:
            '  If a file with the name of temp\assemblyNameInTempFolder exist then it will not load correctly if a dll or exe is being used by some other application. It will throw an exception that it fails to load


            '------So to mitigate both of these scenario------
            ' isRightDll = True, if this dll already exist in the directory then do not write
            ' Otherwise write the file in the directory
            Dim isRightDll As Boolean = False
            Dim tempFileName As String = ""

            'these section try to write an assembly and if a file with the same name is already being used by some other application it will see whether this is the same assembly
            Using provider = New SHA1CryptoServiceProvider()
                ' Uppercase hex SHA1 with the dashes stripped, e.g. hash bytes 0A FF give "0AFF".
                Dim hash = BitConverter.ToString(provider.ComputeHash(data)).Replace("-", String.Empty)
                ' GetTempPath ends with a directory separator, so plain concatenation yields a
                ' full file path.
                tempFileName = Path.GetTempPath() + assemblyNameInTempFolder
                If File.Exists(tempFileName) Then
                    'a file with same name is exist let's check whether this is the same file or not?

                    Dim fileData = File.ReadAllBytes(tempFileName)
                    Dim fileHash = BitConverter.ToString(provider.ComputeHash(fileData)).Replace("-", String.Empty)
                    ' When the hashes match, the file is reused untouched. When they differ, it is
                    ' overwritten, and WriteAllBytes throws if another process holds the file.
                    If hash = fileHash Then
                        isRightDll = True
                    Else
                        isRightDll = False
                    End If
                Else
                    'tempFileName does not exist let's proceed
                    isRightDll = False
                End If
            End Using

            If isRightDll = True Then
                'file already there simply add the refrence
            Else
                'write the file to the directory
                File.WriteAllBytes(tempFileName, data)
            End If

            ' LoadFile binds the assembly to this exact temp path rather than to the in-memory
            ' bytes.
            asm = Assembly.LoadFile(tempFileName)
            If Not loadedAssemblies.ContainsKey(asm.FullName) Then loadedAssemblies.Add(asm.FullName, asm) 'add loaded assembly to list
        End Sub

        ''' <summary>
        ''' The key must be the exact FullName, including version, culture and public key token. An
        ''' unknown key returns Nothing.
        ''' </summary>
        Public Shared Function GetLoadedAssembly(assemblyFullName As String) As Assembly

            'if loadedAssembles is not initialized then or it is zero it means that this function is possibly called before LoadEmbeddedAssembly so simply return nothing
            If loadedAssemblies Is Nothing OrElse loadedAssemblies.Count = 0 Then
                Return Nothing
            End If

            If (loadedAssemblies.ContainsKey(assemblyFullName)) Then
                Return loadedAssemblies.Item(assemblyFullName)
            End If

            Return Nothing
        End Function
    End Class
