Imports System.IO
Imports System.Text.RegularExpressions

Public Class ServerUpdateTests
    ''' <summary>
    ''' The server files of the sample patch, against which the updated server files are compared as
    ''' text.
    ''' </summary>
    Private Shared ReadOnly sPatchServer As String = Path.Combine(ProgramRun.RepoRoot, "samples", "Patch", "1.1.0", "Server")

    <Fact>
    Public Sub FtpPatchUpgradesDatabaseAndFiles()
        Using oServer As New ServerRun
            ' The patch is written to the folder the FTP service serves, and the Systemupdate.xml
            ' that make-server.sh wrote is left as it is.
            oServer.MakePatch(ServerRun.FtpFolder)
            ' Read before the update so that the copy the updater puts under Backup can be
            ' compared with it later.
            Dim sOldReadme As String = File.ReadAllText(oServer.FilePath("Readme.txt"))
            ' The server's own settings of the updater, which the patch's must not replace.
            File.AppendAllText(oServer.FilePath("PelteBex.exe.config"), "<!-- this server -->")
            ' Captured after the marker is appended, so the final equality proves the server kept
            ' its own config instead of taking the patch's.
            Dim sSettings As String = File.ReadAllText(oServer.FilePath("PelteBex.exe.config"))
            oServer.Start()
            ' LocalPatchWithManualDatabaseUpdateSkipsDatabase answers Yes here and then sees "Skip
            ' database upgrade.", so No is the answer under which T_PATCH_LOG gets written.
            oServer.Run.Screen.Click("No")
            ' WaitFor searches every text XWatch has kept, so the status text counts even if its
            ' window has already closed.
            Assert.True(oServer.Run.Screen.WaitFor("Updated successfully"))

            Assert.True(File.Exists(oServer.FilePath("Seed/1.1.0/PatchInfo/UpdateProfile.xml")), "the patch was not extracted")
            Assert.True(File.Exists(oServer.FilePath("Database/FILE_AutoUpdateBackup.DB")), "FILE.DB was not backed up")
            ' Query trims each value and joins the columns with "|", so each string reads
            ' STEP|VERSION_TO|CLINIC_CODE; two rows mean the upgrade logged a 1.0.5 step before
            ' the 1.1.0 one.
            Assert.Equal({"1|1.0.5|KA1", "2|1.1.0|KA1"}, oServer.Query("SELECT STEP, VERSION_TO, CLINIC_CODE FROM T_PATCH_LOG ORDER BY STEP"))
            Assert.Equal({"1", "2", "3", "4"}, oServer.Query("SELECT RECORD_IDX FROM S_CONTROL_HELP ORDER BY RECORD_IDX"))

            Assert.Equal(sOldReadme, File.ReadAllText(oServer.FilePath("Backup/Readme.txt")))
            Assert.Equal(File.ReadAllText(Path.Combine(sPatchServer, "Readme.txt")), File.ReadAllText(oServer.FilePath("Readme.txt")))
            Assert.Equal(File.ReadAllText(Path.Combine(sPatchServer, "Welcome.txt")), File.ReadAllText(oServer.FilePath("Welcome.txt")))
            ' Obsolete.txt is absent from the patch, so the updater must move it to Backup and
            ' remove it from the server folder.
            Assert.True(File.Exists(oServer.FilePath("Backup/Obsolete.txt")))
            Assert.False(File.Exists(oServer.FilePath("Obsolete.txt")), "the file the patch lacks was not deleted")
            Assert.True(File.Exists(oServer.FilePath("Config/PRINTERS.XML")), "the new config file was not added")
            Assert.Equal(sSettings, File.ReadAllText(oServer.FilePath("PelteBex.exe.config")))

            ' All four elements ending in _Version must now read 1.1.0. The dots are escaped, so
            ' "<Server_Version>1.1.0<" matches and "1x1x0" would not.
            Assert.Equal(4, Regex.Matches(File.ReadAllText(oServer.FilePath("sys.xml")), "_Version>1\.1\.0<").Count)
            ' The window title holds the server folder, so this also checks that the settings
            ' program was started for this server.
            Assert.True(oServer.Run.Screen.WaitFor("WelleRen Server Setting - " & oServer.Folder), "the server settings program was not started")
        End Using
    End Sub

    <Fact>
    Public Sub UpdaterOutsideTheServerFolderUpdatesTheServer()
        Using oServer As New ServerRun
            oServer.MakePatch(ServerRun.FtpFolder)
            ' CopyOfOutput gives the updater its own folder, apart from the server folder it is
            ' told to update.
            Using oUpdater As New ProgramRun(ProgramRun.CopyOfOutput("002_PelteBex/src"))
                ' The updater's own sys.xml is not the server's and says another version.
                File.WriteAllText(oUpdater.FilePath("sys.xml"), File.ReadAllText(oUpdater.FilePath("sys.xml")).Replace("<Server_Version>1.0.0<", "<Server_Version>1.1.0<"))
                ' The argument is the folder to update, as ServerRun.Start passes Folder.
                oUpdater.Start("PelteBex.exe", oServer.Folder)
                oUpdater.Screen.Click("No")
                Assert.True(oUpdater.Screen.WaitFor("Updated successfully"))
            End Using
            Assert.True(File.Exists(oServer.FilePath("Database/FILE_AutoUpdateBackup.DB")), "FILE.DB of the server was not backed up")
            ' Only the backup of FILE.DB may stay after a successful run; the one of CLINIC.DB
            ' must be removed.
            Assert.False(File.Exists(oServer.FilePath("Database/CLINIC_AutoUpdateBackup.DB")), "the backup of CLINIC.DB was not cleaned up")
            Assert.Equal({"1|1.0.5|KA1", "2|1.1.0|KA1"}, oServer.Query("SELECT STEP, VERSION_TO, CLINIC_CODE FROM T_PATCH_LOG ORDER BY STEP"))
            Assert.Equal(4, Regex.Matches(File.ReadAllText(oServer.FilePath("sys.xml")), "_Version>1\.1\.0<").Count)
        End Using
    End Sub

    ''' <summary>The passwords and the FTP account are settings of PelteBex.exe.config, not strings of PelteBex.exe.</summary>
    <Fact>
    Public Sub CredentialsAreSettingsNotPartOfTheProgram()
        Dim sFolder As String = ProgramRun.OutputFolder("002_PelteBex/src")
        ' Latin-1 maps each byte to exactly one character, so any byte sequence converts and a
        ' substring search on the string is a byte search.
        Dim oLatin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)
        Dim sProgram As String = oLatin1.GetString(File.ReadAllBytes(Path.Combine(sFolder, "PelteBex.exe")))
        For Each sKey As String In {"SysDBConnUserPW", "PatchHostUserName", "PatchHostPassword"}
            Dim sValue As String = ServerRun.Setting(sFolder, sKey)
            ' Requiring a value first keeps the search meaningful, since an empty value would be
            ' found in any program.
            Assert.False(String.IsNullOrEmpty(sValue), sKey)
            ' .NET stores string literals as UTF-16LE, so a hard-coded value would appear as those
            ' bytes. For example, "ab" becomes 61 00 62 00, which this turns into the Latin-1 text
            ' searched for.
            Assert.DoesNotContain(oLatin1.GetString(Text.Encoding.Unicode.GetBytes(sValue)), sProgram)
        Next
    End Sub

    <Fact>
    Public Sub LocalPatchWithManualDatabaseUpdateSkipsDatabase()
        Using oServer As New ServerRun
            ' SetXml replaces the whole <Update_Mode>…</Update_Mode> element by regex, so any
            ' earlier value is dropped.
            oServer.SetXml("Systemupdate.xml", "Update_Mode", "local")
            ' In local mode the patch is put in the server's own Autoupdate folder instead of the
            ' FTP folder.
            oServer.MakePatch(oServer.FilePath("Autoupdate"))
            oServer.Start()
            oServer.Run.Screen.Click("Yes")
            Assert.True(oServer.Run.Screen.WaitFor("Updated successfully"))
            Assert.True(oServer.Run.Screen.Seen("Skip database upgrade."))
            ' HasTable looks the table up in RDB$RELATIONS, and the sample server starts without
            ' T_PATCH_LOG, so its absence means no database step ran.
            Assert.False(oServer.HasTable("T_PATCH_LOG"), "the database was upgraded")
            Assert.Equal(File.ReadAllText(Path.Combine(sPatchServer, "Welcome.txt")), File.ReadAllText(oServer.FilePath("Welcome.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub PatchOfServerVersionChangesNothing()
        Using oServer As New ServerRun
            ' The server now claims the very version the patch brings.
            oServer.SetXml("sys.xml", "Server_Version", "1.1.0")
            oServer.MakePatch(ServerRun.FtpFolder)
            ' Files leaves out Database, Autoupdate, Seed, Backup and Log, so only the hashes of
            ' the remaining files are compared; the database is checked with HasTable instead.
            Dim olsBefore As List(Of String) = oServer.Files()
            oServer.Start()
            Assert.True(oServer.Run.Screen.WaitFor("System is already up-to-date"))
            Assert.Equal(olsBefore, oServer.Files())
            Assert.False(oServer.HasTable("T_PATCH_LOG"), "the database was upgraded")
        End Using
    End Sub
End Class
