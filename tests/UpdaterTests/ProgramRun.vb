Imports System.IO
Imports System.Threading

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

    ''' <summary>Copies the output folder of the part (e.g. "001_WeltaViaClinicClientUpdate/src") to a new folder.</summary>
    Public Sub New(ByVal sPart As String)
        Folder = NewFolder()
        CopyFolder(Path.Combine(RepoRoot, sPart, "bin", sConfiguration, "net48"), Folder)
    End Sub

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

    Public Shared Function StartMono(ByVal sFolder As String, ByVal sExe As String, Optional ByVal sArguments As String = "") As Process
        Dim oInfo As New ProcessStartInfo("mono", """" & sExe & """ " & sArguments) With {.WorkingDirectory = sFolder, .UseShellExecute = False}
        oInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(oInfo)
    End Function

    Public Sub Start(ByVal sExe As String, Optional ByVal sArguments As String = "")
        oProcess = StartMono(Folder, sExe, sArguments)
    End Sub

    Public Function WaitForExit(Optional ByVal iSeconds As Integer = 60) As Boolean
        Return oProcess.WaitForExit(iSeconds * 1000)
    End Function

    Public Function FilePath(ByVal sRelative As String) As String
        Return Path.Combine(Folder, sRelative.Replace("\"c, "/"c))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If oProcess IsNot Nothing AndAlso Not oProcess.HasExited Then oProcess.Kill()
        Screen.Dispose()
    End Sub
End Class
