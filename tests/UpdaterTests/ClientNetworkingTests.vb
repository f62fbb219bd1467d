Imports System.IO
Imports WeltaVia.ClinicClientUpdate

''' <summary>SL_Networking of the client against the clinic server stand-in, set up as the client sets itself up.</summary>
Public Class ClientNetworkingTests
    Implements IDisposable

    Private ReadOnly sServerFolder As String = ProgramRun.NewFolder()
    Private ReadOnly oServer As Process

    Public Sub New()
        ProgramRun.CopyFolder(Path.Combine(ProgramRun.RepoRoot, "samples", "ClinicServer"), sServerFolder)
        AutoUpdateVar.sApplicationPath = ProgramRun.OutputFolder("001_WeltaViaClinicClientUpdate/src")
        AutoUpdateFunc.InitClientNetworkObject()
        oServer = ProgramRun.StartClinicServer(sServerFolder, AutoUpdateVar.sServerListenPort)
    End Sub

    <Fact>
    Public Sub LongMessageComesBackWhole()
        Dim sMessage As String = String.Concat(Enumerable.Range(0, 300).Select(Function(i) i.ToString("D4") & ";"))
        Assert.True(sMessage.Length > 1025)
        Assert.Equal(sMessage, SL_Networking.SendAndReturnMessageOnServer(sMessage))
    End Sub

    <Fact>
    Public Sub ServerFileIsFetchedByteForByte()
        Dim abFile(6999) As Byte
        Dim oRandom As New Random(5)
        oRandom.NextBytes(abFile)
        Dim sServerFile As String = Path.Combine(sServerFolder, "ClientUpdatePath", "Scan.bin")
        File.WriteAllBytes(sServerFile, abFile)
        Dim sClientFile As String = Path.Combine(ProgramRun.NewFolder(), "Scan.bin")
        SL_Networking.GetUpdateFileFromServer(sServerFile, sClientFile, abFile.Length)
        Assert.Equal(abFile, File.ReadAllBytes(sClientFile))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        oServer.Kill()
        oServer.WaitForExit()
    End Sub
End Class
