Imports System.IO

''' <summary>The client updater against the clinic server stand-in on a copy of samples/ClinicServer.</summary>
Public Class ClientUpdateTests
    Implements IDisposable

    Private ReadOnly sServerFolder As String = ProgramRun.NewFolder()
    ''' <summary>
    ''' Each test runs the client from its own copy of the built output, so changes to its files
    ''' never reach other tests.
    ''' </summary>
    Private ReadOnly oClient As New ProgramRun(ProgramRun.CopyOfOutput("001_WeltaViaClinicClientUpdate/src"))
    ''' <summary>
    ''' Stays Nothing in tests that never start a server. Dispose relies on that.
    ''' </summary>
    Private oServer As Process

    Public Sub New()
        ProgramRun.CopyFolder(Path.Combine(ProgramRun.RepoRoot, "samples", "ClinicServer"), sServerFolder)
    End Sub

    Private Sub StartServer()
        oServer = ProgramRun.StartClinicServer(sServerFolder)
    End Sub

    Private Sub SetClientVersion(ByVal sVersion As String)
        ' Replaces every "1.0.0" in the text of ClientSys.xml, so it depends on the sample file
        ' holding that version and no other "1.0.0".
        File.WriteAllText(oClient.FilePath("ClientSys.xml"), File.ReadAllText(oClient.FilePath("ClientSys.xml")).Replace("1.0.0", sVersion))
    End Sub

    <Fact>
    Public Sub OutOfDateClientIsUpdated()
        ' Read before the run so it can be compared with the backup the update should make.
        Dim sOldConfig As String = File.ReadAllText(oClient.FilePath("WelleRenClientUpdater.exe.config"))
        Directory.CreateDirectory(oClient.FilePath("Reports"))
        ' A file in a subfolder checks that the backup and the update keep nested paths.
        File.WriteAllText(oClient.FilePath("Reports/Daily.rpt"), "old daily report")
        StartServer()
        ' A separate empty working folder checks that the updater still works when the current
        ' folder is not its own.
        oClient.Start("WelleRenClientUpdater.exe", "", ProgramRun.NewFolder())
        Assert.True(oClient.Screen.WaitFor("Live update completed"))
        ' The countdown text appears before the window closes by itself, which WaitForExit then
        ' confirms.
        Assert.True(oClient.Screen.WaitFor("Close (6)"))
        Assert.True(oClient.Screen.ProgressBarFull("ProgressBarX1"))
        Assert.True(oClient.WaitForExit(), "the window did not close by itself")

        Assert.Equal(sOldConfig, File.ReadAllText(oClient.FilePath("Backup/WELLERENCLIENTUPDATER.EXE.CONFIG")))
        Assert.Equal("old daily report", File.ReadAllText(oClient.FilePath("Backup/REPORTS/DAILY.RPT")))
        Assert.Equal(File.ReadAllText(Path.Combine(sServerFolder, "ClientUpdatePath/WelleRenClientUpdater.exe.config")), File.ReadAllText(oClient.FilePath("WelleRenClientUpdater.exe.config")))
        ' The file is looked up by the upper-cased relative name from the file list.
        Assert.Equal(File.ReadAllText(Path.Combine(sServerFolder, "ClientUpdatePath/Help.txt")), File.ReadAllText(oClient.FilePath("HELP.TXT")))
        Assert.Equal(File.ReadAllText(Path.Combine(sServerFolder, "ClientUpdatePath/Reports/Daily.rpt")), File.ReadAllText(oClient.FilePath("Reports/Daily.rpt")))
        ' The new version comes from the server's sys.xml Client_Version.
        Assert.Contains("<ClientVersion>1.1.0</ClientVersion>", File.ReadAllText(oClient.FilePath("ClientSys.xml")))
    End Sub

    <Fact>
    Public Sub UpToDateClientClosesWithoutChanges()
        ' With equal versions nothing should be fetched. The snapshot hashes every file, so any
        ' write would show.
        SetClientVersion("1.1.0")
        Dim olsBefore As List(Of String) = ProgramRun.Snapshot(oClient.Folder)
        StartServer()
        oClient.Start("WelleRenClientUpdater.exe")
        Assert.True(oClient.WaitForExit(), "the window did not close")
        Assert.Equal(olsBefore, ProgramRun.Snapshot(oClient.Folder))
    End Sub

    <Fact>
    Public Sub MissingClientSysIsReported()
        File.Delete(oClient.FilePath("ClientSys.xml"))
        Dim olsBefore As List(Of String) = ProgramRun.Snapshot(oClient.Folder)
        StartServer()
        oClient.Start("WelleRenClientUpdater.exe")
        ' Without ClientSys.xml the updater shows an error and waits for Close instead of ending.
        Assert.True(oClient.Screen.WaitFor("ClientSys file not found"))
        oClient.Screen.Click("Close")
        Assert.True(oClient.WaitForExit(), "the window did not close")
        Assert.Equal(olsBefore, ProgramRun.Snapshot(oClient.Folder))
    End Sub

    <Fact>
    Public Sub NoUpdateWithoutClinicServer()
        Dim olsBefore As List(Of String) = ProgramRun.Snapshot(oClient.Folder)
        ' No server is started here. The client must still end by itself and leave every file
        ' unchanged.
        oClient.Start("WelleRenClientUpdater.exe")
        Assert.True(oClient.WaitForExit(), "the client did not end")
        Assert.Equal(olsBefore, ProgramRun.Snapshot(oClient.Folder))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If oServer IsNot Nothing Then oServer.Kill()
        ' Ends the client if it is still running and releases the screen watcher.
        oClient.Dispose()
    End Sub
End Class
