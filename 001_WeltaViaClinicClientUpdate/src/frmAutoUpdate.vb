Option Strict Off
Option Explicit On
Imports WeltaVia.ClinicClientUpdate.Common
Imports System.IO


''' <summary>
''' Checks the installed client version against the server's and, when they differ, brings the
''' application folder in line with the server's file list. Files to replace are backed up first,
''' and a failed download is rolled back.
''' </summary>
Public Class frmAutoUpdate

    ''' <summary>
    ''' Holds ClientSys.xml from the application folder. Row 0 of its Version table supplies the
    ''' current version, and the same row is written back once an update succeeds.
    ''' </summary>
    Private oDS_ClientSys As ClientSys
    Private oDS_ClientVersionListSys As ClientSys
    Private sBackupFolder As String
    Private sSystemTempFolder As String
    Private sServerFolder As String
    Private sClientUpdatePath As String
    Private sClientUpdateFilePaths As String

    Private sServerClientVersion As String
    Private sClientLatestVersion As String
    Private sClientLatestVersionDateString As String
    ''' <summary>
    ''' These fields keep state between the Load handler and Update_Process: the installed version,
    ''' the server's version, and the version that is written after a successful update.
    ''' </summary>
    Private sClientLatestVersionDate As Date
    Private sClientCurrentVersion As String
    Private sClientCurrentVersionDate As Date
    Private bIsSuccessful As Boolean
    Private ghoSL_AutoUpdate As I_AutoUpdate
    ''' <summary>
    ''' Countdown for the auto-close after a successful update. Starting at 6, ticks show "Close
    ''' (6)" down to "Close (0)", which is seven ticks, and the eighth tick closes the form.
    ''' </summary>
    Private iLoopCounter As Integer = 6

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs the whole check during Load. It starts the client variables, reads the local version,
    ''' asks the server for its version, and updates only when the two strings differ; otherwise it
    ''' closes the form straight away.
    ''' </summary>
    Private Sub frmAutoUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        Try
            Me.Location = New Point(0, 0)
        Catch ex As Exception
        End Try

        ' The Finally block runs on both paths. After a successful init the form is shown again,
        ' and on failure it is shown just before Application.Exit takes effect.
        Try
            Call InitClientVariables()
            Me.Visible = False
        Catch ex As Exception
            PostErrorMessage("Cannot connect WelleRen server")
            Application.Exit()
            Exit Sub
        Finally
            Me.Visible = True
        End Try

        ghoSL_AutoUpdate = Get_SL_AutoUpdate()

        oDS_ClientSys = New ClientSys
        oDS_ClientVersionListSys = New ClientSys
        ' Without a local ClientSys.xml the current version cannot be known. The method stops here
        ' and the error stays on screen instead of closing the form.
        If (System.IO.File.Exists(String.Format("{0}\{1}", sApplicationPath, "ClientSys.xml"))) Then
            oDS_ClientSys.ReadXml(String.Format("{0}\{1}", sApplicationPath, "ClientSys.xml"))
            sClientCurrentVersion = oDS_ClientSys.Version.Rows(0)(oDS_ClientSys.Version.ClientVersionColumn)
        Else
            PostErrorMessage("ClientSys file not found")
            Exit Sub
        End If
        ' If the server cannot be reached for its version, the form closes without any message, so
        ' a client that cannot reach the server simply carries on with what it has.
        Try
            sServerClientVersion = ghoSL_AutoUpdate.GetClientVersion()
        Catch ex As Exception
            Me.Close()
            Exit Sub
        End Try
        ' This is a plain string inequality, not an ordering. A server version of "2.0" against an
        ' installed "2.1" still triggers an update, which in effect moves the client to whatever
        ' the server holds.
        If (sServerClientVersion <> sClientCurrentVersion) Then
            Me.Visible = True
            sClientLatestVersion = sServerClientVersion
            ' On failure the form stays open with the error and no countdown, so the user has to
            ' close it with the button.
            If (Not Update_Process(sClientLatestVersion)) Then
                PostErrorMessage("Update failed, please contact system administrator.")
                Exit Sub
            End If
            StartAutoClose()
            Exit Sub
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Resets the counter before starting the timer, so a second start would begin again at 6
    ''' instead of carrying on from a partly used count.
    ''' </summary>
    Private Sub StartAutoClose()
        iLoopCounter = 6
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Each tick shows the remaining count on the close button and lowers it by one. When the count
    ''' goes below zero, the timer stops and the form closes. Exceptions are swallowed, so a failed
    ''' tick just waits for the next one.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If iLoopCounter >= 0 Then
                btnClose.Text = String.Format("Close ({0})", iLoopCounter)
                ' DoEvents repaints the button text at once.
                Application.DoEvents()
                iLoopCounter -= 1
            Else
                Timer1.Enabled = False
                Me.Close()
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub InitPageVariables()


    End Sub

    Private Sub BindData()
    End Sub

    Private Sub LoadData()

    End Sub

    ''' <summary>
    ''' Each Post helper adds a "&lt;br/&gt;" break and an optional font or strong wrapper to
    ''' txtStatus. DoEvents then repaints the box, because the update runs on the UI thread and the
    ''' form would otherwise stay frozen until it finished.
    ''' </summary>
    Private Sub PostMessage(ByVal str As String)
        txtStatus.Text = String.Format("{0}{1}{2}", txtStatus.Text, "<br/>", str)
        Application.DoEvents()
    End Sub

    Private Sub PostWarningMessage(ByVal str As String)
        txtStatus.Text = String.Format("{0}{1}{2}{3}{4}", txtStatus.Text, "<br/>", "<font color='#ffff00'><strong>", str, "</strong></font>")
        Application.DoEvents()
    End Sub

    Private Sub PostErrorMessage(ByVal str As String)
        txtStatus.Text = String.Format("{0}{1}{2}{3}{4}", txtStatus.Text, "<br/>", "<font color='#ff0000'><strong>", str, "</strong></font>")
        Application.DoEvents()
    End Sub
    Private Sub PostMessageDetail(ByVal str As String)
        txtStatus.Text = String.Format("{0}{1}{2}{3}{4}", txtStatus.Text, "<br/>", "<font color='#FFFFFF'>", str, "</font>")
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Applies the update in this order: fetch the server's file list, scan the local folder,
    ''' compare the two, back up every MODIFY file, write the MODIFY and ADD files, and finally save
    ''' the new version to ClientSys.xml. It returns True only when every step finishes. Any
    ''' exception outside the rollback block is logged and gives False.
    ''' </summary>
    Private Function Update_Process(ByVal sClientVersion As String) As Boolean
        Dim bIsSuccessfull As Boolean = False

        Try
            Me.txtStatus.Text = ""
            PostMessage("<b>Start Welleren client updater</b>")
            ProgressBarX1.Value = 0
            PostMessage("Analyzing file structure ... ")
            ProgressBarX1.Value = 10
            ' The server's list and the local list are both ClientFileStructure tables. This lets
            ' CompareClientFilesWithSeed match rows by relative path.
            Dim oClientFileStructureSeedFile As ClientFileStructure = ghoSL_AutoUpdate.GetUpdateSeedFileStructure()
            ProgressBarX1.Value = 30
            Dim oClientFileStructure As ClientFileStructure = GetClientFileStructure()
            ProgressBarX1.Value = 40

            PostMessage("Compare file structure")
            Dim oUpdateFileStructure As UpdateFileStructure = CompareClientFilesWithSeed(oClientFileStructureSeedFile, oClientFileStructure)
            ProgressBarX1.Value = 50

            PostMessage("Backup application files  ... ")
            ' Backups mirror the relative layout under Backup. For example, a MODIFY row with
            ' relative path "BIN\A.DLL" is copied to Backup\BIN\A.DLL, overwriting any copy left
            ' from an earlier run.
            Dim sBackupPath As String = sApplicationPath + "\Backup"
            If (Not System.IO.Directory.Exists(sBackupPath)) Then
                System.IO.Directory.CreateDirectory(sBackupPath)
            End If
            Dim sTargetFile As String = ""
            For Each oDR As DataRow In oUpdateFileStructure.FilesInfo.Select(String.Format("{0}='MODIFY'", oUpdateFileStructure.FilesInfo.ActionColumn.ColumnName))
                Try
                    ' A failure to create the folder is ignored here. If the folder really is
                    ' missing, the File.Copy below throws, and the outer Catch returns False
                    ' before any client file has been overwritten.
                    If (Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(sBackupPath & "\" & oDR(oUpdateFileStructure.FilesInfo.RelativePathColumn)))) Then
                        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(sBackupPath & "\" & oDR(oUpdateFileStructure.FilesInfo.RelativePathColumn)))
                        PostMessageDetail("Create Folder " & System.IO.Path.GetDirectoryName(sBackupPath & "\" & oDR(oUpdateFileStructure.FilesInfo.RelativePathColumn)))
                    End If
                Catch ex As Exception
                End Try
                System.IO.File.Copy(oDR(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn), sBackupPath & "\" & oDR(oUpdateFileStructure.FilesInfo.RelativePathColumn), True)

            Next

            ProgressBarX1.Value = 60
            PostMessage("Updating new version files  ... ")
            Dim oDR_Modified As DataRow
            Dim oDR_Add As DataRow
            Dim byDownload() As Byte
            Dim oFS As System.IO.FileStream
            Dim olsAdded As New List(Of String)
            ' Only this block has its own rollback. If something fails before the version is
            ' written, the installed version in ClientSys.xml stays as it was, and the next launch
            ' attempts the update again.
            Try
                For Each oDR_Modified In oUpdateFileStructure.FilesInfo.Select(String.Format("{0}='MODIFY'", oUpdateFileStructure.FilesInfo.ActionColumn.ColumnName))
                    PostMessageDetail("Update " & oDR_Modified(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn))
                    byDownload = ghoSL_AutoUpdate.GetUpdateFile(oDR_Modified(oUpdateFileStructure.FilesInfo.FullPath_SeedColumn))
                    ' FileMode.Create truncates the existing client file, so the downloaded bytes
                    ' replace it completely instead of overlaying the start of it.
                    oFS = New System.IO.FileStream(oDR_Modified(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn), IO.FileMode.Create)
                    Using oFS
                        oFS.Write(byDownload, 0, byDownload.Length)
                        oFS.Flush()
                        oFS.Close()
                    End Using
                Next
                For Each oDR_Add In oUpdateFileStructure.FilesInfo.Select(String.Format("{0}='ADD'", oUpdateFileStructure.FilesInfo.ActionColumn.ColumnName))
                    ' ADD targets are built from a relative path taken from the server's list.
                    ' This check refuses any resolved path that would fall outside the application
                    ' folder, and the throw starts the rollback below.
                    If (Not IsInsideApplicationPath(oDR_Add(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn).ToString)) Then
                        Throw New IOException("Update file path is outside the application folder: " & oDR_Add(oUpdateFileStructure.FilesInfo.RelativePathColumn).ToString)
                    End If
                    Try
                        If (Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(oDR_Add(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn)))) Then
                            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(oDR_Add(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn)))
                            PostMessageDetail("Create Folder " & System.IO.Path.GetDirectoryName(oDR_Add(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn)))
                        End If
                    Catch ex As Exception
                    End Try
                    PostMessageDetail("Add " & oDR_Add(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn))
                    byDownload = ghoSL_AutoUpdate.GetUpdateFile(oDR_Add(oUpdateFileStructure.FilesInfo.FullPath_SeedColumn))
                    ' CreateNew throws if the file already exists. The path is added to olsAdded
                    ' only after the stream opens, so rollback deletes only files this run
                    ' created.
                    oFS = New System.IO.FileStream(oDR_Add(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn), IO.FileMode.CreateNew)
                    Using oFS
                        olsAdded.Add(oDR_Add(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn))
                        oFS.Write(byDownload, 0, byDownload.Length)
                        oFS.Flush()
                        oFS.Close()
                    End Using

                Next
            Catch ex As Exception
                PostErrorMessage("Files update failed ... " & ex.Message)
                PostMessage("Rollback files  ... ")
                ' Rollback restores every MODIFY row from Backup, including rows not yet
                ' overwritten, whose backup is identical to the file anyway. A failing restore
                ' copy escapes to the outer Catch. Exit Function leaves bIsSuccessfull as False.
                For Each oDR_Rollback As DataRow In oUpdateFileStructure.FilesInfo.Select(String.Format("{0}='MODIFY'", oUpdateFileStructure.FilesInfo.ActionColumn.ColumnName))
                    PostMessageDetail("Restore " & oDR_Rollback(oUpdateFileStructure.FilesInfo.RelativePathColumn))
                    System.IO.File.Copy(sApplicationPath & "\Backup\" & oDR_Rollback(oUpdateFileStructure.FilesInfo.RelativePathColumn), oDR_Rollback(oUpdateFileStructure.FilesInfo.FullPath_ClientColumn), True)
                Next
                For Each sAdded As String In olsAdded
                    System.IO.File.Delete(sAdded)
                Next
                Exit Function
            End Try

            ProgressBarX1.Value = 70
            PostMessage("Updating version code  ... ")
            ' The new version is saved only after all file writes succeed, so a failed update
            ' never marks the client as current.
            oDS_ClientSys.Version.Rows(0)(oDS_ClientSys.Version.ClientVersionColumn) = sClientLatestVersion
            oDS_ClientSys.WriteXml(String.Format("{0}\{1}", sApplicationPath, "ClientSys.xml"))
            ProgressBarX1.Value = 80

            ProgressBarX1.Value = 90
            PostMessage("Live update completed")

            ProgressBarX1.Value = 100

            bIsSuccessfull = True
            PostDebugToFileOnly("Client Update Succeeded", "")
        Catch ex As Exception
            PostDebugToFileOnly("Update Failed", ex.Message)
            bIsSuccessfull = False
        End Try

        Return bIsSuccessfull

    End Function

    Private Function IsInsideApplicationPath(ByVal sPath As String) As Boolean
        ' The base path is normalised to end in exactly one separator. With an application path of
        ' "C:\App", the base becomes "C:\App\". "C:\App\Bin\x.dll" passes, but "C:\AppOld\x.dll"
        ' and "C:\App\..\x.dll" (which resolves to "C:\x.dll") fail. An empty application path
        ' falls back to the root of the current drive.
        Dim sBase As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(sApplicationPath), "\", sApplicationPath)).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        ' GetFullPath resolves ".." segments before the prefix test, so a relative path that
        ' climbs out of the folder is caught.
        Dim sFull As String = System.IO.Path.GetFullPath(sPath)
        Return sFull.StartsWith(sBase, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Describes each local file by its full path, its relative path, its length and its
    ''' FileVersion. Files without version resources get an empty or null version, which compares as
    ''' an empty string later.
    ''' </summary>
    Private Function GetClientFileStructure() As ClientFileStructure
        Dim oReturn As New ClientFileStructure
        Dim oList As List(Of String) = GetFileStructureByDirectory(sApplicationPath)
        Dim oClientFileStructureFilesInfoDataTable As ClientFileStructure.FilesInfoDataTable = oReturn.FilesInfo
        Dim oDR As DataRow

        For Each sFileName As String In oList
            oDR = oReturn.FilesInfo.NewRow
            oDR.Item(oClientFileStructureFilesInfoDataTable.FullPathColumn.ColumnName) = sFileName
            ' The relative path drops the application path and the following separator, then is
            ' uppercased. For example, "C:\App\Bin\a.dll" becomes "BIN\A.DLL", the key matched
            ' against the server's rows.
            oDR.Item(oClientFileStructureFilesInfoDataTable.RelativePathColumn.ColumnName) = sFileName.Substring(sApplicationPath.Length + 1).ToUpper
            Dim oFI As New System.IO.FileInfo(sFileName)
            oDR.Item(oClientFileStructureFilesInfoDataTable.SizeColumn.ColumnName) = oFI.Length
            oDR.Item(oClientFileStructureFilesInfoDataTable.VersionColumn.ColumnName) = System.Diagnostics.FileVersionInfo.GetVersionInfo(sFileName).FileVersion
            oReturn.FilesInfo.Rows.Add(oDR)
        Next

        Return oReturn

    End Function

    ''' <summary>
    ''' Produces one row per difference. A seed file missing locally becomes ADD. A file present on
    ''' both sides whose version string differs, or whose size differs when versions match, becomes
    ''' MODIFY. A local file absent from the seed becomes DELETE. Update_Process selects only MODIFY
    ''' and ADD rows.
    ''' </summary>
    Private Function CompareClientFilesWithSeed(ByVal oSeedFile As ClientFileStructure, ByVal oClientFile As ClientFileStructure) As UpdateFileStructure
        Dim oReturn As New UpdateFileStructure
        Dim oDR As DataRow
        Dim sRelativePath As String
        Dim oDR_Client As DataRow
        Dim oDR_Seed As DataRow
        Dim bIsDifferent As Boolean
        Dim oClientFileStructureFilesInfoDataTable As ClientFileStructure.FilesInfoDataTable


        oClientFileStructureFilesInfoDataTable = oSeedFile.FilesInfo
        For Each oDR_Seed In oSeedFile.FilesInfo
            sRelativePath = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.RelativePathColumn)
            ' Rows.Find looks the relative path up by the table's primary key, and Nothing means
            ' no local file has that path.
            oDR_Client = oClientFile.FilesInfo.Rows.Find(sRelativePath)
            Console.WriteLine(sRelativePath)
            If (oDR_Client Is Nothing) Then '* The Client file is not found, so need to add the file to client
                oDR = oReturn.FilesInfo.NewRow
                oDR(oReturn.FilesInfo.RelativePathColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.RelativePathColumn.ColumnName)
                oDR(oReturn.FilesInfo.FullPath_SeedColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.FullPathColumn.ColumnName)
                ' A new file's client path is the application folder plus the seed's relative
                ' path. Update_Process checks this later with IsInsideApplicationPath.
                oDR(oReturn.FilesInfo.FullPath_ClientColumn) = sApplicationPath & "\" & oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.RelativePathColumn)
                oDR(oReturn.FilesInfo.Size_SeedColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.SizeColumn.ColumnName)
                oDR(oReturn.FilesInfo.Size_ClientColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.SizeColumn.ColumnName)
                oDR(oReturn.FilesInfo.Version_SeedColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.VersionColumn.ColumnName)
                oDR(oReturn.FilesInfo.Version_ClientColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.VersionColumn.ColumnName)
                oDR(oReturn.FilesInfo.ActionColumn) = "ADD"
                oReturn.FilesInfo.Rows.Add(oDR)
            Else
                If (oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.VersionColumn.ColumnName).ToString <> oDR_Client.Item(oClientFileStructureFilesInfoDataTable.VersionColumn.ColumnName).ToString) Then
                    bIsDifferent = True
                ElseIf (oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.SizeColumn.ColumnName) <> oDR_Client.Item(oClientFileStructureFilesInfoDataTable.SizeColumn.ColumnName)) Then
                    bIsDifferent = True
                Else
                    bIsDifferent = False
                End If
                If (bIsDifferent) Then '* The Client file is different with seed, so need to update the client file
                    oDR = oReturn.FilesInfo.NewRow
                    oDR(oReturn.FilesInfo.RelativePathColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.RelativePathColumn.ColumnName)
                    oDR(oReturn.FilesInfo.FullPath_SeedColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.FullPathColumn.ColumnName)
                    oDR(oReturn.FilesInfo.FullPath_ClientColumn) = oDR_Client.Item(oClientFileStructureFilesInfoDataTable.FullPathColumn.ColumnName)
                    oDR(oReturn.FilesInfo.Size_SeedColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.SizeColumn.ColumnName)
                    oDR(oReturn.FilesInfo.Size_ClientColumn) = oDR_Client.Item(oClientFileStructureFilesInfoDataTable.SizeColumn.ColumnName)
                    oDR(oReturn.FilesInfo.Version_SeedColumn) = oDR_Seed.Item(oClientFileStructureFilesInfoDataTable.VersionColumn.ColumnName)
                    oDR(oReturn.FilesInfo.Version_ClientColumn) = oDR_Client.Item(oClientFileStructureFilesInfoDataTable.VersionColumn.ColumnName)
                    oDR(oReturn.FilesInfo.ActionColumn) = "MODIFY"
                    oReturn.FilesInfo.Rows.Add(oDR)
                End If
            End If
        Next

        ' The second pass walks the local rows against the seed. A file here that matches no seed
        ' row is marked DELETE, with blank seed fields.
        oClientFileStructureFilesInfoDataTable = oClientFile.FilesInfo
        For Each oDR_Client In oClientFile.FilesInfo
            sRelativePath = oDR_Client.Item(oClientFileStructureFilesInfoDataTable.RelativePathColumn)
            Console.WriteLine(sRelativePath)
            oDR_Seed = oSeedFile.FilesInfo.Rows.Find(sRelativePath)
            If (oDR_Seed Is Nothing) Then '* The Client file cannot find from Seed file, so need to delete
                oDR = oReturn.FilesInfo.NewRow
                oDR(oReturn.FilesInfo.RelativePathColumn) = oDR_Client.Item(oClientFileStructureFilesInfoDataTable.RelativePathColumn.ColumnName)
                oDR(oReturn.FilesInfo.FullPath_ClientColumn) = oDR_Client.Item(oClientFileStructureFilesInfoDataTable.FullPathColumn.ColumnName)
                oDR(oReturn.FilesInfo.FullPath_SeedColumn) = ""
                oDR(oReturn.FilesInfo.Size_SeedColumn) = DBNull.Value
                oDR(oReturn.FilesInfo.Size_ClientColumn) = oDR_Client.Item(oClientFileStructureFilesInfoDataTable.SizeColumn.ColumnName)
                oDR(oReturn.FilesInfo.Version_SeedColumn) = ""
                oDR(oReturn.FilesInfo.Version_ClientColumn) = oDR_Client.Item(oClientFileStructureFilesInfoDataTable.VersionColumn.ColumnName)
                oDR(oReturn.FilesInfo.ActionColumn) = "DELETE"
                oReturn.FilesInfo.Rows.Add(oDR)
            End If
        Next

        Return oReturn
    End Function

    ''' <summary>
    ''' Lists every file under the folder with an explicit stack instead of recursion, so it handles
    ''' folders of any depth. Subfolders are pushed and popped, so the visiting order is last-in,
    ''' first-out.
    ''' </summary>
    Private Function GetFileStructureByDirectory(ByVal sInitialPath As String) As List(Of String)
        'Generate a list of all the files, given a base directory  
        Dim oThisLock As New Object
        SyncLock (oThisLock)
            Dim oReturn As New List(Of String)
            Dim stack As New Stack(Of String)
            Dim oExcludedFolders As List(Of String) = GetAutoUpdateExcludedFolder(sInitialPath)
            Dim oExcludedFiles As List(Of String) = GetAutoUpdateExcludedFiles(sInitialPath)
            stack.Push(sInitialPath)
            While (stack.Count > 0)
                Dim scanPath As String = stack.Pop()
                Dim files As String() = Directory.GetFiles(scanPath, "*.*")
                For fileIndex As Integer = 0 To files.Length - 1
                    ' Exclusions are matched against uppercased full paths, so the match ignores
                    ' case. Thumbnail caches are dropped when "thumbs.db" appears anywhere in the
                    ' lowercased path.
                    If Not oExcludedFiles.Contains(files(fileIndex).ToUpper) Then
                        If (files(fileIndex).ToLower.IndexOf("thumbs.db") < 0) Then
                            oReturn.Add(files(fileIndex))
                        End If
                    End If
                Next

                For Each directoryPath As String In Directory.GetDirectories(scanPath)
                    ' An excluded folder is never pushed, so its whole subtree is skipped.
                    If Not oExcludedFolders.Contains(directoryPath.ToUpper) Then
                        stack.Push(directoryPath)
                    End If
                Next
            End While
            Return oReturn
        End SyncLock
    End Function

    Private Function GetAutoUpdateExcludedFolder(ByVal sInitialPath As String) As List(Of String)
        Dim oReturn As New List(Of String)
        ' Only the Config folder directly under the application root is excluded. A folder named
        ' Config deeper down gives a different full path and is still scanned.
        oReturn.Add(Path.Combine(sInitialPath, "Config").ToUpper)
        Return oReturn
    End Function

    ''' <summary>
    ''' Keeps the updater's own executable, symbols and host file out of the local scan, so they
    ''' never receive DELETE rows. Only copies directly in the root are matched.
    ''' </summary>
    Private Function GetAutoUpdateExcludedFiles(ByVal sInitialPath As String) As List(Of String)
        Dim oReturn As New List(Of String)

        Dim sExcludedFileName As String = Path.Combine(sInitialPath, "WelleRenClientUpdater.exe")
        oReturn.Add(sExcludedFileName.ToUpper)

        sExcludedFileName = Path.Combine(sInitialPath, "WelleRenClientUpdater.pdb")
        oReturn.Add(sExcludedFileName.ToUpper)

        sExcludedFileName = Path.Combine(sInitialPath, "WelleRenClientUpdater.vshost.exe")
        oReturn.Add(sExcludedFileName.ToUpper)

        Return oReturn
    End Function

    Private Sub frmAutoUpdate_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Closes at once, whether or not the countdown is running.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
