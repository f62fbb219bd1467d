Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' A program started as the README starts it: from a copy of its own output folder, under Mono with
''' MONO_IOMAP=all, on the X display of DISPLAY.
''' </summary>
Public NotInheritable Class ProgramRun
    Implements IDisposable

    Private Shared ReadOnly oTestFolder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
    Public Shared ReadOnly RepoRoot As String = oTestFolder.Parent.Parent.Parent.Parent.Parent.FullName
    Private Shared ReadOnly sConfiguration As String = oTestFolder.Parent.Name

    Public ReadOnly Folder As String
    Public ReadOnly Screen As New XWatch
    Private oProcess As Process

    Public Sub New(ByVal sFolder As String)
        Folder = sFolder
    End Sub

    ''' <summary>A copy of the output folder of the part (e.g. "001_WeltaViaClinicClientUpdate/src").</summary>
    Public Shared Function CopyOfOutput(ByVal sPart As String) As String
        Dim sFolder As String = NewFolder()
        CopyFolder(OutputFolder(sPart), sFolder)
        Return sFolder
    End Function

    ''' <summary>Runs a script of the repository (e.g. "samples/make-server.sh") with bash.</summary>
    Public Shared Sub RunScript(ByVal sScript As String, ByVal ParamArray asArguments() As String)
        Dim oInfo As New ProcessStartInfo("bash", """" & Path.Combine(RepoRoot, sScript) & """ """ & String.Join(""" """, asArguments) & """") With {.UseShellExecute = False}
        Using oScript As Process = Process.Start(oInfo)
            oScript.WaitForExit()
            If oScript.ExitCode <> 0 Then Throw New InvalidOperationException(sScript & " failed")
        End Using
    End Sub

    Public Shared Function OutputFolder(ByVal sPart As String) As String
        Return Path.Combine(RepoRoot, sPart, "bin", sConfiguration, "net48")
    End Function

    Public Shared Function NewFolder() As String
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), "updater-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        Return sFolder
    End Function

    Public Shared Sub CopyFolder(ByVal sFrom As String, ByVal sTo As String)
        For Each sDir As String In Directory.GetDirectories(sFrom, "*", SearchOption.AllDirectories)
            Directory.CreateDirectory(sTo & sDir.Substring(sFrom.Length))
        Next
        For Each sFile As String In Directory.GetFiles(sFrom, "*", SearchOption.AllDirectories)
            File.Copy(sFile, sTo & sFile.Substring(sFrom.Length), True)
        Next
    End Sub

    ''' <summary>Every file under the folder with a hash of its content, to tell whether anything changed.</summary>
    Public Shared Function Snapshot(ByVal sFolder As String) As List(Of String)
        Dim olsFiles As New List(Of String)
        Using oMD5 As MD5 = MD5.Create()
            For Each sFile As String In Directory.GetFiles(sFolder, "*", SearchOption.AllDirectories)
                olsFiles.Add(sFile.Substring(sFolder.Length) & ":" & Convert.ToBase64String(oMD5.ComputeHash(File.ReadAllBytes(sFile))))
            Next
        End Using
        olsFiles.Sort()
        Return olsFiles
    End Function

    Public Shared Function StartMono(ByVal sFolder As String, ByVal sExe As String, Optional ByVal sArguments As String = "", Optional ByVal bReadOutput As Boolean = False) As Process
        Dim oInfo As New ProcessStartInfo("mono", """" & sExe & """ " & sArguments) With {.WorkingDirectory = sFolder, .UseShellExecute = False, .RedirectStandardOutput = bReadOutput}
        oInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(oInfo)
    End Function

    ''' <summary>Starts the clinic server stand-in on a server folder and waits until it serves.</summary>
    Public Shared Function StartClinicServer(ByVal sServerFolder As String, Optional ByVal sListenPort As String = "") As Process
        Dim oServer As Process = StartMono(OutputFolder("stubs/ClinicServer"), "WeltaVia.ClinicServer.exe", """" & sServerFolder & """ " & sListenPort, True)
        oServer.StandardOutput.ReadLine()
        Return oServer
    End Function

    ''' <summary>Starts the program of the folder, in the folder or in another working folder.</summary>
    Public Sub Start(ByVal sExe As String, Optional ByVal sArguments As String = "", Optional ByVal sWorkingFolder As String = Nothing)
        oProcess = StartMono(If(sWorkingFolder, Folder), Path.Combine(Folder, sExe), sArguments)
    End Sub

    Public Function WaitForExit(Optional ByVal iSeconds As Integer = 60) As Boolean
        Return oProcess.WaitForExit(iSeconds * 1000)
    End Function

    Public Function FilePath(ByVal sRelative As String) As String
        Return Path.Combine(Folder, sRelative.Replace("\"c, "/"c))
    End Function

    ''' <summary>Ends the program, as closing it from outside would, and waits until it has ended.</summary>
    Public Sub Kill()
        If oProcess IsNot Nothing AndAlso Not oProcess.HasExited Then
            oProcess.Kill()
            oProcess.WaitForExit()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Kill()
        Screen.Dispose()
    End Sub
End Class
