' Stand-in for the clinic server WeltaVia.ClinicServer.exe, a host program that is not in this
' repository. It serves only what the updaters call: the .NET Remoting object SL_AutoUpdate, which
' the client updater asks for the current client version and files.
'
' Usage: WeltaVia.ClinicServer.exe [server folder]   (default: the folder it runs from)
' It reads the server folder's Config\NetworkSettings.xml (RemoteObjectPath row: Port; AutoUpdate
' row: ClientUpdatePath) and sys.xml (Version row: Client_Version).
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Tcp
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
        Console.WriteLine("Clinic server stand-in for {0}: SL_AutoUpdate on tcp port {1}", sServerPath, iRemotePort)
        Thread.Sleep(Timeout.Infinite)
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
