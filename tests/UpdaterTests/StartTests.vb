Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests never run in parallel in this assembly, so the windows one test watches on the X display
''' are never another test's.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub ClientWithoutNetworkConfigReportsAndEnds()
        Using oRun As New ProgramRun(ProgramRun.CopyOfOutput("001_WeltaViaClinicClientUpdate/src"))
            File.Delete(oRun.FilePath("Config\NetworkConfig.xml"))
            oRun.Start("WelleRenClientUpdater.exe")
            Assert.True(oRun.WaitForExit(), "the client did not end")
            Assert.True(oRun.Screen.Seen("Cannot connect WelleRen server"))
        End Using
    End Sub

    <Fact>
    Public Sub ServerUpdaterWithoutConfigFileReportsIt()
        ' Each missing file is tried in a fresh copy of the updater, so only that one file is
        ' absent.
        For Each sConfigFile As String In {"Systemupdate.xml", "sys.xml"}
            Using oRun As New ProgramRun(ProgramRun.CopyOfOutput("002_PelteBex/src"))
                File.Delete(oRun.FilePath(sConfigFile))
                oRun.Start("PelteBex.exe")
                ' The message joins the folder and the file name with a backslash.
                Assert.True(oRun.Screen.WaitFor("Cannot read config file(" & oRun.Folder & "\" & sConfigFile & ")"))
                oRun.Screen.Click("Close")
                Assert.True(oRun.WaitForExit(), "the window did not close")
            End Using
        Next
    End Sub
End Class
