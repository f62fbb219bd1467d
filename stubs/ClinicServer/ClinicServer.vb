' Stand-in for the clinic server WeltaVia.ClinicServer.exe, a host program that is not in this
' repository. It serves only what the updaters call: the .NET Remoting object SL_AutoUpdate, which
' the client updater asks for the current client version and files, and the two sockets that
' SL_Networking of the client talks to: port 5005, which answers a server file path with the file's
' bytes, and the listen port, which answers each message. The clinic server's message protocol is not
' in this repository: the stand-in answers a message with the message it received.
'
' Usage: WeltaVia.ClinicServer.exe [server folder [listen port]]
' The server folder defaults to the folder it runs from; without a listen port no message is answered.
' It reads the server folder's Config\NetworkSettings.xml (RemoteObjectPath row: Port; AutoUpdate
' row: ClientUpdatePath) and sys.xml (Version row: Client_Version).
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Tcp
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports WeltaVia.ClinicClientUpdate
Imports WeltaVia.ClinicClientUpdate.Common

Public Module ClinicServer
    Public sServerPath As String

    Public Sub Main(ByVal asArgs() As String)
        sServerPath = Path.GetFullPath(If(asArgs.Length > 0, asArgs(0), AppDomain.CurrentDomain.BaseDirectory))
        Dim oSettings As DataSet = ReadServerXml("Config\NetworkSettings.xml")
        Dim iRemotePort As Integer = CInt(oSettings.Tables("RemoteObjectPath").Rows(0)("Port"))
        ChannelServices.RegisterChannel(New TcpChannel(iRemotePort), False)
        RemotingConfiguration.RegisterWellKnownServiceType(GetType(SL_AutoUpdate), "SL_AutoUpdate", WellKnownObjectMode.SingleCall)
        Serve(5005, Function(abRequest) File.ReadAllBytes(ServerFile(Text.Encoding.ASCII.GetString(abRequest))))
        If asArgs.Length > 1 Then Serve(CInt(asArgs(1)), Function(abRequest) abRequest)
        Console.WriteLine("Clinic server stand-in for {0}: SL_AutoUpdate on tcp port {1}", sServerPath, iRemotePort)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Answers each connection on the port: reads the request, writes the answer, closes.</summary>
    Private Sub Serve(ByVal iPort As Integer, ByVal oAnswer As Func(Of Byte(), Byte()))
        Dim oListener As New TcpListener(IPAddress.Any, iPort)
        oListener.Start()
        Dim oThread As New Thread(
            Sub()
                Do
                    Using oClient As TcpClient = oListener.AcceptTcpClient()
                        Try
                            Dim oStream As NetworkStream = oClient.GetStream()
                            Dim oRequest As New MemoryStream
                            Dim abBuffer(4095) As Byte
                            Do
                                oRequest.Write(abBuffer, 0, oStream.Read(abBuffer, 0, abBuffer.Length))
                            Loop While oStream.DataAvailable
                            Dim abAnswer As Byte() = oAnswer(oRequest.ToArray())
                            oStream.Write(abAnswer, 0, abAnswer.Length)
                        Catch ex As Exception
                            Console.WriteLine("Port {0}: {1}", iPort, ex.Message)
                        End Try
                    End Using
                Loop
            End Sub) With {.IsBackground = True}
        oThread.Start()
    End Sub

    Public Function ServerFile(ByVal sRelative As String) As String
        Return Path.Combine(sServerPath, sRelative.Replace("\"c, Path.DirectorySeparatorChar))
    End Function

    Public Function ReadServerXml(ByVal sRelative As String) As DataSet
        Dim oDS As New DataSet
        oDS.ReadXml(ServerFile(sRelative))
        Return oDS
    End Function
End Module

''' <summary>The client updater's I_AutoUpdate, served from the server folder.</summary>
Public Class SL_AutoUpdate
    Inherits MarshalByRefObject
    Implements I_AutoUpdate

    Public Function GetClientVersion() As String Implements I_AutoUpdate.GetClientVersion
        Return CStr(ReadServerXml("sys.xml").Tables("Version").Rows(0)("Client_Version"))
    End Function

    Public Function GetUpdateSeedFileStructure() As ClientFileStructure Implements I_AutoUpdate.GetUpdateSeedFileStructure
        Dim sSeedPath As String = ServerFile(CStr(ReadServerXml("Config\NetworkSettings.xml").Tables("AutoUpdate").Rows(0)("ClientUpdatePath")))
        Dim oReturn As New ClientFileStructure
        For Each sFile As String In Directory.GetFiles(sSeedPath, "*", SearchOption.AllDirectories)
            oReturn.FilesInfo.AddFilesInfoRow(sFile.Substring(sSeedPath.Length).TrimStart(Path.DirectorySeparatorChar).ToUpper, sFile, New FileInfo(sFile).Length, FileVersionInfo.GetVersionInfo(sFile).FileVersion)
        Next
        Return oReturn
    End Function

    Public Function GetUpdateFile(ByVal sFilePath As String) As Byte() Implements I_AutoUpdate.GetUpdateFile
        Return File.ReadAllBytes(sFilePath)
    End Function
End Class
