Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Tasks
Imports WeltaVia.ClinicClientUpdate

''' <summary>SL_Networking of the client against the clinic server stand-in, set up as the client sets itself up.</summary>
Public Class ClientNetworkingTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets its own fresh copy of the
    ''' sample server folder.
    ''' </summary>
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
        ' The message is 300 entries of "0000;" to "0299;", 5 characters each, so 1500 characters.
        ' The assertion keeps it above 1025 characters.
        Dim sMessage As String = String.Concat(Enumerable.Range(0, 300).Select(Function(i) i.ToString("D4") & ";"))
        Assert.True(sMessage.Length > 1025)
        Assert.Equal(sMessage, SL_Networking.SendAndReturnMessageOnServer(sMessage))
    End Sub

    <Fact>
    Public Sub ServerFileIsFetchedByteForByte()
        ' 7000 bytes from the fixed seed 5, so the same content comes back on every run.
        Dim abFile(6999) As Byte
        Dim oRandom As New Random(5)
        oRandom.NextBytes(abFile)
        Dim sServerFile As String = Path.Combine(sServerFolder, "ClientUpdatePath", "Scan.bin")
        File.WriteAllBytes(sServerFile, abFile)
        Dim sClientFile As String = Path.Combine(ProgramRun.NewFolder(), "Scan.bin")
        SL_Networking.GetUpdateFileFromServer(sServerFile, sClientFile, abFile.Length)
        Assert.Equal(abFile, File.ReadAllBytes(sClientFile))
    End Sub

    <Fact>
    Public Sub ReplyInSeveralPartsComesBackWhole()
        Dim oListener As New TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        AutoUpdateVar.sServerListenPort = CType(oListener.LocalEndpoint, IPEndPoint).Port.ToString()
        Dim oReply As Task = Task.Run(
            Sub()
                Using oClient As TcpClient = oListener.AcceptTcpClient()
                    Dim oStream As NetworkStream = oClient.GetStream()
                    oStream.Read(New Byte(99) {}, 0, 100)
                    oStream.Write(Text.Encoding.ASCII.GetBytes("first part;"), 0, 11)
                    ' The pause splits the answer into two sends. The expected joined string means
                    ' the client must read until the connection closes, not only the first chunk.
                    Thread.Sleep(300)
                    oStream.Write(Text.Encoding.ASCII.GetBytes("second part"), 0, 11)
                End Using
            End Sub)
        Assert.Equal("first part;second part", SL_Networking.SendAndReturnMessageOnServer("parts?"))
        ' Wait rethrows any failure of the listener task, so a broken reply side also fails the
        ' test.
        oReply.Wait()
        oListener.Stop()
    End Sub

    <Fact>
    Public Sub FetchFailuresReachTheCaller()
        Dim sServerFile As String = Path.Combine(sServerFolder, "ClientUpdatePath", "Help.txt")
        Dim sClientFile As String = Path.Combine(ProgramRun.NewFolder(), "Help.txt")
        ' The server sends fewer bytes than asked for, and closes the connection.
        Dim oFetch As Task = Task.Run(Sub() SL_Networking.GetUpdateFileFromServer(sServerFile, sClientFile, CInt(New FileInfo(sServerFile).Length) + 1))
        ' Task.Wait wraps the failure in an AggregateException. If the 10 seconds pass first, Wait
        ' returns False without throwing, and Assert.Throws fails.
        Assert.IsType(Of IOException)(Assert.Throws(Of AggregateException)(Sub() oFetch.Wait(10000)).InnerException)
        Assert.False(File.Exists(sClientFile))
        ' No server answers.
        oServer.Kill()
        ' Waiting for exit makes sure the ports are closed, so the next connect is refused with a
        ' SocketException.
        oServer.WaitForExit()
        Assert.Throws(Of SocketException)(Sub() SL_Networking.GetUpdateFileFromServer(sServerFile, sClientFile, 1))
        Assert.False(File.Exists(sClientFile))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' FetchFailuresReachTheCaller has already killed the server, and Kill on an ended process
        ' throws, so the check comes first.
        If oServer.HasExited Then Return
        oServer.Kill()
        oServer.WaitForExit()
    End Sub
End Class
