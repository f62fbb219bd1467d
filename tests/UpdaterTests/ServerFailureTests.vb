Imports System.IO
Imports System.IO.Compression
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Each test runs the server updater on its own ServerRun with a broken patch or setting, and
''' checks that the update stops and the server files stay as they were.
''' </summary>
Public Class ServerFailureTests
    <Fact>
    Public Sub FailingPatchSqlRollsBackDatabases()
        Using oServer As New ServerRun
            oServer.MakePatch(ServerRun.FtpFolder)
            Using oZip As ZipArchive = ZipFile.Open(Path.Combine(ServerRun.FtpFolder, "welleren.zip"), ZipArchiveMode.Update)
                ' The entry is opened in Update mode and the position is moved to its end, so the
                ' statements are appended after the patch's own SQL.
                Using oWriter As New StreamWriter(oZip.GetEntry("1.1.0/PatchInfo/SQL/Clinic/1.1.0.sql").Open())
                    oWriter.BaseStream.Seek(0, SeekOrigin.End)
                    ' The insert into a missing table makes the script fail after its earlier
                    ' statements have run, which is what the rollback must undo.
                    oWriter.Write("INSERT INTO NO_SUCH_TABLE (X) VALUES (1)" & vbLf & "COMMIT;" & vbLf)
                End Using
            End Using
            Dim olsFiles As List(Of String) = oServer.Files()
            ' Taken before the start so FILE.DB can be compared byte for byte after the rollback.
            Dim abFileDB As Byte() = File.ReadAllBytes(oServer.FilePath("Database/FILE.DB"))
            oServer.Start()
            ' The clicks answer the updater's dialogs in the order they appear.
            oServer.Run.Screen.Click("No")
            oServer.Run.Screen.Click("OK")
            Assert.True(oServer.Run.Screen.WaitFor("Rollback database FILE ......"))
            Assert.True(oServer.Run.Screen.Seen("Database update failed ......"))
            Dim sLog As String = File.ReadAllText(oServer.FilePath("Log/AutoUpdateError.txt"))
            Assert.Contains("NO_SUCH_TABLE", sLog)
            Assert.Contains("DB Update Failed, ref:file 1.1.0.sql", sLog)

            ' The server keeps serving the database it had open until the updater's connections end.
            oServer.Run.Kill()
            Thread.Sleep(1000)
            ' T_PATCH_LOG would be there had the patch SQL stayed applied, so its absence shows
            ' the rollback.
            Assert.False(oServer.HasTable("T_PATCH_LOG"), "CLINIC.DB was not rolled back")
            ' These rows are the sample database's original help texts.
            Assert.Equal({"1|Patient registration", "2|Appointments"}, oServer.Query("SELECT RECORD_IDX, HELP_TEXT FROM S_CONTROL_HELP ORDER BY RECORD_IDX"))
            Assert.Equal(abFileDB, File.ReadAllBytes(oServer.FilePath("Database/FILE.DB")))
            ' Only the two database files may be left, with no extra copies beside them.
            Assert.Equal({"CLINIC.DB", "FILE.DB"}, Directory.GetFiles(oServer.FilePath("Database")).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s))
            Assert.Equal(olsFiles, oServer.Files())
        End Using
    End Sub

    <Fact>
    Public Sub DamagedPatchStopsTheUpdate()
        Using oServer As New ServerRun
            oServer.MakePatch(ServerRun.FtpFolder)
            ' The archive ends in the middle of the header of one of its entries.
            Dim sZip As String = Path.Combine(ServerRun.FtpFolder, "welleren.zip")
            Dim abZip As Byte() = File.ReadAllBytes(sZip)
            ' ASCII decoding gives one character per byte, so the index of the entry name is also
            ' its byte offset, and Take keeps every byte before it.
            File.WriteAllBytes(sZip, abZip.Take(Text.Encoding.ASCII.GetString(abZip).IndexOf("1.1.0/Server/Welcome.txt")).ToArray())
            Dim olsFiles As List(Of String) = oServer.Files()
            oServer.Start()
            Assert.True(oServer.Run.Screen.WaitFor("Cannot extract the welleren.zip file"))
            ' The pause gives the updater time to go on, if it would, before checking that it did
            ' not.
            Thread.Sleep(1000)
            Assert.False(oServer.Run.Screen.Seen("Do you want to update the database manually?"), "the update went on")
            Assert.Equal(olsFiles, oServer.Files())
            ' Files extracted before the damaged entry must be removed again.
            Assert.False(Directory.Exists(oServer.FilePath("Seed/1.1.0")), "the part of the patch that was extracted was kept")
        End Using
    End Sub

    <Fact>
    Public Sub MissingFileOnFtpStopsTheUpdate()
        Using oServer As New ServerRun
            oServer.MakePatch(ServerRun.FtpFolder)
            File.Delete(Path.Combine(ServerRun.FtpFolder, "welleren.zip"))
            Dim olsFiles As List(Of String) = oServer.Files()
            oServer.Start()
            Assert.True(oServer.Run.Screen.WaitFor("File not found! welleren.zip"))
            Thread.Sleep(1000)
            ' "Server Version" would appear only once the update went past the download.
            Assert.False(oServer.Run.Screen.Seen("Server Version"), "the update went on")
            Assert.Equal(olsFiles, oServer.Files())
        End Using
    End Sub

    <Fact>
    Public Sub MissingServerPathAsksForDefaultPath()
        Using oServer As New ServerRun
            ' Local mode makes the updater check the server path given on the command line.
            oServer.SetXml("Systemupdate.xml", "Update_Mode", "local")
            oServer.Start("/no/such/server")
            oServer.Run.Screen.Click("No") ' of the question "Use default application path?"
            Assert.True(oServer.Run.Screen.Seen("Server path not exist, please execute the server updater from main program"))
            Thread.Sleep(1000)
            Assert.False(oServer.Run.Screen.Seen("Update Mode"), "the update went on")
        End Using
        ' A second run answers Yes, so the updater falls back to its own folder and then stops at
        ' the missing patchinfo.xml.
        Using oServer As New ServerRun
            oServer.SetXml("Systemupdate.xml", "Update_Mode", "local")
            oServer.Start("/no/such/server")
            oServer.Run.Screen.Click("Yes")
            ' The expected path joins the folder with backslashes, as the updater writes it.
            Assert.True(oServer.Run.Screen.WaitFor("Cannot find the patchinfo file (" & oServer.Folder & "\Autoupdate\patchinfo.xml)"))
        End Using
    End Sub

    <Fact>
    Public Sub CloseStartsTheClinicServer()
        Using oServer As New ServerRun
            ' Equal server and client versions leave nothing to update, so only Close remains.
            oServer.SetXml("sys.xml", "Server_Version", "1.1.0")
            oServer.SetXml("sys.xml", "Client_Version", "1.1.0")
            oServer.MakePatch(ServerRun.FtpFolder)
            oServer.Start()
            Assert.True(oServer.Run.Screen.WaitFor("System is already up-to-date"))
            oServer.Run.Screen.Click("Close")
            Assert.True(oServer.Run.WaitForExit(), "the window did not close")

            ' The clinic server started on Close is taken as ready once a connection to this port
            ' succeeds.
            WaitForPort(18085)
            Using oClient As New ProgramRun(ProgramRun.CopyOfOutput("001_WeltaViaClinicClientUpdate/src"))
                ' A client update against that server shows the server is actually serving.
                oClient.Start("WelleRenClientUpdater.exe")
                Assert.True(oClient.Screen.WaitFor("Live update completed"))
                Assert.True(File.Exists(oClient.FilePath("HELP.TXT")))
            End Using
        End Using
    End Sub

    Private Shared Sub WaitForPort(ByVal iPort As Integer)
        ' Up to 100 tries with a 200 ms pause each, so about 20 seconds plus connect time.
        For i As Integer = 1 To 100
            Try
                Using oClient As New TcpClient("127.0.0.1", iPort)
                    Return
                End Using
            Catch ex As SocketException
                Thread.Sleep(200)
            End Try
        Next
        Throw New TimeoutException("Nothing listens on port " & iPort)
    End Sub
End Class
