Imports System.IO
Imports System.Text.RegularExpressions

Public Class ServerUpdateTests
    Private Shared ReadOnly sPatchServer As String = Path.Combine(ProgramRun.RepoRoot, "samples", "Patch", "1.1.0", "Server")

    <Fact>
    Public Sub FtpPatchUpgradesDatabaseAndFiles()
        Using oServer As New ServerRun
            oServer.MakePatch(ServerRun.FtpFolder)
            Dim sOldReadme As String = File.ReadAllText(oServer.FilePath("Readme.txt"))
            oServer.Start()
            oServer.Run.Screen.Click("No")
            Assert.True(oServer.Run.Screen.WaitFor("Updated successfully"))

            Assert.True(File.Exists(oServer.FilePath("Seed/1.1.0/PatchInfo/UpdateProfile.xml")), "the patch was not extracted")
            Assert.True(File.Exists(oServer.FilePath("Database/FILE_AutoUpdateBackup.DB")), "FILE.DB was not backed up")
            Assert.Equal({"1|1.0.5|KA1", "2|1.1.0|KA1"}, oServer.Query("SELECT STEP, VERSION_TO, CLINIC_CODE FROM T_PATCH_LOG ORDER BY STEP"))
            Assert.Equal({"1", "2", "3", "4"}, oServer.Query("SELECT RECORD_IDX FROM S_CONTROL_HELP ORDER BY RECORD_IDX"))

            Assert.Equal(sOldReadme, File.ReadAllText(oServer.FilePath("Backup/Readme.txt")))
            Assert.Equal(File.ReadAllText(Path.Combine(sPatchServer, "Readme.txt")), File.ReadAllText(oServer.FilePath("Readme.txt")))
            Assert.Equal(File.ReadAllText(Path.Combine(sPatchServer, "Welcome.txt")), File.ReadAllText(oServer.FilePath("Welcome.txt")))
            Assert.True(File.Exists(oServer.FilePath("Backup/Obsolete.txt")))
            Assert.False(File.Exists(oServer.FilePath("Obsolete.txt")), "the file the patch lacks was not deleted")
            Assert.True(File.Exists(oServer.FilePath("Config/PRINTERS.XML")), "the new config file was not added")

            Assert.Equal(4, Regex.Matches(File.ReadAllText(oServer.FilePath("sys.xml")), "_Version>1\.1\.0<").Count)
            Assert.True(oServer.Run.Screen.WaitFor("WelleRen Server Setting - " & oServer.Folder), "the server settings program was not started")
        End Using
    End Sub

    <Fact>
    Public Sub LocalPatchWithManualDatabaseUpdateSkipsDatabase()
        Using oServer As New ServerRun
            oServer.SetXml("Systemupdate.xml", "Update_Mode", "local")
            oServer.MakePatch(oServer.FilePath("Autoupdate"))
            oServer.Start()
            oServer.Run.Screen.Click("Yes")
            Assert.True(oServer.Run.Screen.WaitFor("Updated successfully"))
            Assert.True(oServer.Run.Screen.Seen("Skip database upgrade."))
            Assert.False(oServer.HasTable("T_PATCH_LOG"), "the database was upgraded")
            Assert.Equal(File.ReadAllText(Path.Combine(sPatchServer, "Welcome.txt")), File.ReadAllText(oServer.FilePath("Welcome.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub PatchOfServerVersionChangesNothing()
        Using oServer As New ServerRun
            oServer.SetXml("sys.xml", "Server_Version", "1.1.0")
            oServer.MakePatch(ServerRun.FtpFolder)
            Dim olsBefore As List(Of String) = oServer.Files()
            oServer.Start()
            Assert.True(oServer.Run.Screen.WaitFor("System is already up-to-date"))
            Assert.Equal(olsBefore, oServer.Files())
            Assert.False(oServer.HasTable("T_PATCH_LOG"), "the database was upgraded")
        End Using
    End Sub
End Class
