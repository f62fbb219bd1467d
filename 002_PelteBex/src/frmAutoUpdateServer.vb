Option Explicit On
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Isql
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.IO
Imports System.IO.Directory
Imports System.Threading
Imports System.Diagnostics
Imports Microsoft.VisualBasic
''' <summary>
''' Form that updates a server installation from a versioned patch package. Its load handler runs
''' the whole update on the UI thread. The steps are reading the config files, fetching or locating
''' the package, unpacking it, upgrading the databases, replacing program files, inserting new
''' system rows and writing the new version numbers. The status box and progress bar are refreshed
''' through Application.DoEvents so the form stays painted while this runs.
''' </summary>
Public Class frmAutoUpdateServer

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Each failing step posts an error and leaves with Exit Sub, so later steps run only when
    ''' every earlier one succeeded. The order matters: both databases are backed up before the
    ''' schema update, and the schema update runs before any program file is touched. A failed SQL
    ''' upgrade therefore exits with the files unchanged, and the file phase can rely on the
    ''' database already being at the new version.
    ''' </summary>
    Private Sub frmAutoUpdateServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Visible = True       'Show the form
        Try
            ' Placing the form is wrapped so a failure to set the position cannot stop the update.
            Me.Location = New System.Drawing.Point(0, 0)     'Set the position of the form   
        Catch ex As Exception
        End Try
        ProgressBar_Update(0)
        PostMessage("<b>Preparing WelleRen update ......</b>")
        ' The whole command line is taken as the server folder. It is only used as such when
        ' Directory.Exists (imported through System.IO.Directory) confirms it is a folder.
        Dim sServerPath As String = Command()
        AppVar.sApplicationPath = Windows.Forms.Application.StartupPath
        Try
            ' Systemupdate.xml sits beside this program, not in the server folder. Without it
            ' nothing is known about the host or the update mode, so the handler stops here.
            AppVar.dsSystemUpdate.ReadXml(AppVar.sApplicationPath & "\Systemupdate.xml")
        Catch ex As Exception
            PostErrorMessage("Cannot read config file(" & AppVar.sApplicationPath & "\Systemupdate.xml)")
            Exit Sub
        End Try
        ' Only the first row of the autoupdate table is read. An empty table makes this line
        ' throw, because there is no row 0.
        AppVar.sPatchHostName = AppVar.dsSystemUpdate.autoupdate.Rows(0)(AppVar.dsSystemUpdate.autoupdate.Ftp_PathColumn)
        AppVar.sUpdateMode = AppVar.dsSystemUpdate.autoupdate.Rows(0)(AppVar.dsSystemUpdate.autoupdate.Update_ModeColumn)
        ' This local path is overwritten by setupPatchLocalFiles as soon as a server folder is
        ' chosen, so the value read here is only a starting point.
        AppVar.sPatchLocalPath = AppVar.dsSystemUpdate.autoupdate.Rows(0)(AppVar.dsSystemUpdate.autoupdate.local_PathColumn)
        ' The value "1" switches on the per-file detail lines and the SQL error excerpts posted
        ' later. Any other value hides them.
        AppVar.sDebug_ShowAll = AppVar.dsSystemUpdate.autoupdate.Rows(0)(AppVar.dsSystemUpdate.autoupdate.ShownAllColumn)
        Dim oSys As New sys
        ' sys.xml is read from the server folder when the command line names an existing folder,
        ' otherwise from this program's own folder. The version numbers written at the end always
        ' go to the server folder.
        Dim sSysPath As String = If(Exists(sServerPath), sServerPath, AppVar.sApplicationPath)
        Try
            oSys.ReadXml(sSysPath & "\sys.xml")
        Catch ex As Exception
            PostErrorMessage("Cannot read config file(" & sSysPath & "\sys.xml)")
            Exit Sub
        End Try
        ProgressBar_Update(20)
        'Get server path
        If Exists(sServerPath) Then
            AppVar.sServerApplicationPath = sServerPath
            setupPatchLocalFiles()
        Else
            PostWarningMessage("Server path not exist, please execute the server updater from main program")
            If MsgBox("Use default application path?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                sServerPath = Windows.Forms.Application.StartupPath
                AppVar.sServerApplicationPath = sServerPath
                setupPatchLocalFiles()
            Else
                Exit Sub
            End If
        End If
        ' The mode comparison ignores case, so "ftp" or "Ftp" also downloads. Every other mode
        ' expects the package files to be in the Autoupdate folder already.
        If (AppVar.sUpdateMode.ToUpper = "FTP") Then
            'ftp mode
            PostMessage("Update Mode : <b>Web</b>")
            PostMessage("Server Path : <b>" & AppVar.sPatchHostName & "</b>")
            PostMessage("Application Path : <b>" & AppVar.sServerApplicationPath & "</b>")
            If Not (funcDownloadFromFTP()) Then
                Exit Sub
            End If
        Else
            'local files mode
            PostMessage(String.Format("Update Mode : <b>{0}</b>", AppVar.sUpdateMode.ToUpper))
            PostMessage("Source File(s) Path : <b>" & AppVar.sPatchLocalPath & "</b>")
        End If
        ' getSystemConfig must run before funcPrepareForLocalUpdate and UpdateSQL. They compare
        ' against the server version it loads, and the SQL scripts use the clinic code it fetches.
        ProgressBar_Update(25)
        'Get System Config
        getSystemConfig(oSys)


        ' A False result covers both errors and the already-up-to-date case. Either way nothing
        ' further runs and the handler simply ends.
        If Not funcPrepareForLocalUpdate() Then

        Else
            ProgressBar_Update(30)
            Try
                ' Both database files are copied beside the originals with overwrite on, so each
                ' run replaces the previous run's backups. The Database folder is excluded from
                ' the file comparison, so these copies are the only protection the databases get.
                File.Copy(AppVar.sServerApplicationPath & "\Database\CLINIC.DB", AppVar.sServerApplicationPath & "\Database\CLINIC_AutoUpdateBackup.DB", True)
            Catch ex As Exception
                PostErrorMessage("Clinic database backup failed ......")
                Exit Sub
            End Try
            ProgressBar_Update(40)
            Try
                File.Copy(AppVar.sServerApplicationPath & "\Database\FILE.DB", AppVar.sServerApplicationPath & "\Database\FILE_AutoUpdateBackup.DB", True)
            Catch ex As Exception
                PostErrorMessage("File database backup failed ......")
                Exit Sub
            End Try

            'Upgrade Database
            Dim bUpdateLocalDB As Boolean
            ProgressBar_Update(45)
            PostMessage("Analyzing database structure")
            bUpdateLocalDB = False
            Dim iResult As Integer
            ' Answering Yes skips the scripted schema upgrade entirely. The file update still
            ' continues afterwards.
            iResult = MsgBox("Do you want to update the database manually?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If iResult = vbYes Then
                bUpdateLocalDB = True
            End If

            If (Not bUpdateLocalDB) Then    'auto update
                ' UpdateSQL_Data commits each statement separately, so a failed upgrade can leave
                ' part of it applied. Restoring both files from the backups is what undoes those
                ' partial changes.
                If (Not UpdateSQL()) Then
                    'UpdateSQL failed
                    'Rollback
                    PostErrorMessage("Database update failed ......")
                    PostMessage("Rollback database CLINIC ......")
                    Application.DoEvents()
                    Try
                        ' The damaged file is deleted before the move because File.Move does not
                        ' overwrite an existing target.
                        IO.File.Delete(AppVar.sServerApplicationPath & "\Database\CLINIC.DB")
                        IO.File.Move(AppVar.sServerApplicationPath & "\Database\CLINIC_AutoUpdateBackup.DB", AppVar.sServerApplicationPath & "\Database\CLINIC.DB")
                    Catch ex As Exception
                        PostErrorMessage("Cannot restore database, please rename CLINIC_AutoUpdateBackup.DB to CLINIC.DB manually")
                        MsgBox("Cannot restore database, please rename CLINIC_AutoUpdateBackup.DB to CLINIC.DB manually", MsgBoxStyle.Information)
                        Exit Sub
                    End Try
                    ProgressBar_Update(55)
                    PostMessage("Rollback database FILE ......")
                    Try
                        IO.File.Delete(AppVar.sServerApplicationPath & "\Database\FILE.DB")
                        IO.File.Move(AppVar.sServerApplicationPath & "\Database\FILE_AutoUpdateBackup.DB", AppVar.sServerApplicationPath & "\Database\FILE.DB")
                    Catch ex As Exception
                        PostErrorMessage("Cannot restore database, please rename FILE_AutoUpdateBackup.DB to FILE.DB manually")
                        MsgBox("Cannot restore database, please rename FILE_AutoUpdateBackup.DB to FILE.DB manually", MsgBoxStyle.Information)
                        Exit Sub
                    End Try
                    ' After a successful rollback the update still stops, so the program files are
                    ' left at their old version to match the restored databases.
                    Exit Sub
                End If
            Else
                PostWarningMessage("Skip database upgrade.")
            End If
            ProgressBar_Update(60)
            '3. Compare system file structure (seed vs. patular folder)
            ' and 
            'copy update files / config files

            Dim oServerCurrentFiles As ServerFileStructure     'the files structure of current Server folder
            Dim oSeedFiles As ServerFileStructure              'the files structure of AUTO_UPDATE_SERVER_PATH
            Dim oUpdateAction As UpdateFileStructure           'the file listing after comparation
            Try
                'Get files list
                PostMessage("Analyzing file structure")
                PostMessage("Get server file(s) structure")
                oServerCurrentFiles = GetServerFileStructure()
                PostMessage("Get seed file(s) structure")
                oSeedFiles = GetServerSeedFileStructure()
                PostMessage("Create changed list")
                ' The seed tree comes from Seed\<version>\Server and the live tree from the server
                ' folder. Both are scanned with the same exclusions, and the result marks each
                ' differing file as ADD, MODIFY or DELETE.
                oUpdateAction = CompareServerFilesWithSeed(oSeedFiles, oServerCurrentFiles)
                PostMessage("Create config changed list")
                ' Config files are excluded from the scan above. This step adds rows only for seed
                ' config files missing on the server, so existing config files are never
                ' overwritten or removed. A missing server Config folder makes GetFiles throw into
                ' the catch below.
                GetModificationOfConfigFile(oUpdateAction)
            Catch ex As Exception
                PostErrorMessage("File structure analysis failed ......")
                PostDebugMsg("{340AD11F-9E90-453b-B7FA-B3C8048FA10B}", ex.Message, "", False)
                Exit Sub
            End Try
            Try
                PostMessage("Backup update files ......")
                With oUpdateAction.FilesInfo
                    ' Only MODIFY and DELETE rows are backed up, because ADD rows have no existing
                    ' file to lose. Each copy goes to Backup\<relative path>, and the restore
                    ' block below reads from the same place.
                    For Each oTmpRow As DataRow In oUpdateAction.FilesInfo.Select(String.Format("{0}='MODIFY'", .ActionColumn.ColumnName))
                        If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Backup " & oTmpRow.Item(.RelativePathColumn))
                        Try
                            ' Nested folders are recreated under Backup first, because File.Copy
                            ' does not create missing target folders.
                            If Not Directory.Exists(Path.GetDirectoryName(AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn))) Then
                                Directory.CreateDirectory(Path.GetDirectoryName(AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn)))
                                If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Create Folder " & Path.GetDirectoryName(AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn)))
                            End If
                        Catch ex As Exception    'directory exist

                        End Try
                        ' Overwrite is on, so a backup left by an earlier run of the same relative
                        ' path is replaced.
                        File.Copy(CStr(oTmpRow.Item(.FullPath_ServerColumn)), AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn), True)
                    Next
                    For Each oTmpRow As DataRow In oUpdateAction.FilesInfo.Select(String.Format("{0}='DELETE'", .ActionColumn.ColumnName))
                        If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Backup " & oTmpRow.Item(.RelativePathColumn))
                        Try
                            If Not Directory.Exists(Path.GetDirectoryName(AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn))) Then
                                Directory.CreateDirectory(Path.GetDirectoryName(AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn)))
                                If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Create Folder " & Path.GetDirectoryName(AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn)))
                            End If
                        Catch ex As Exception    'directory exist

                        End Try
                        File.Copy(CType(oTmpRow.Item(.FullPath_ServerColumn), String), AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn), True)
                    Next
                End With
                PostMessage("File(s) backup successfully ......")
            Catch ex As Exception
                PostErrorMessage("File(s) backup failed ......")
                PostDebugMsg("{55A47ED6-2369-44e1-8896-FD3CE81B2817}", ex.Message, "", False)
                Exit Sub
            End Try
            'Update Server Files
            Dim byFile() As Byte
            ' Records each newly created file so that a failure can delete what this run added.
            ' Existing files, by contrast, are restored from their backups.
            Dim olsAdded As New List(Of String)
            Try
                PostMessage("Copying update files ......")
                With oUpdateAction.FilesInfo
                    For Each oTmpRow As DataRow In oUpdateAction.FilesInfo.Select(String.Format("{0}='MODIFY'", .ActionColumn.ColumnName))
                        If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Update " & oTmpRow.Item(.FullPath_ServerColumn))
                        ' The seed file is read fully into memory and then written over the server
                        ' file. FileMode.Create truncates the old content first.
                        byFile = GetUpdateFile(CType(oTmpRow.Item(.FullPath_SeedColumn), String))
                        Using ofsWrite As New FileStream(CType(oTmpRow.Item(.FullPath_ServerColumn), String), IO.FileMode.Create)
                            ofsWrite.Write(byFile, 0, byFile.Length)
                            ofsWrite.Flush()
                            ofsWrite.Close()
                        End Using
                    Next

                    For Each oTmpRow As DataRow In oUpdateAction.FilesInfo.Select(String.Format("{0}='ADD'", .ActionColumn.ColumnName))
                        If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Add " & oTmpRow.Item(.FullPath_ServerColumn))
                        Try
                            ' Added files may live in folders the server does not have yet, so the
                            ' parent folder is created before writing.
                            If Not Directory.Exists(Path.GetDirectoryName(CType(oTmpRow.Item(.FullPath_ServerColumn), String))) Then
                                Directory.CreateDirectory(Path.GetDirectoryName(CType(oTmpRow.Item(.FullPath_ServerColumn), String)))
                                If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Create Folder " & Path.GetDirectoryName(CType(oTmpRow.Item(.FullPath_ServerColumn), String)))
                            End If
                        Catch ex As Exception    'directory exist

                        End Try
                        byFile = GetUpdateFile(CType(oTmpRow.Item(.FullPath_SeedColumn), String))
                        ' CreateNew throws if the file already exists. That sends control to the
                        ' restore block instead of silently replacing a file that is not in the
                        ' backup.
                        Using ofsWrite As New FileStream(CType(oTmpRow.Item(.FullPath_ServerColumn), String), IO.FileMode.CreateNew)
                            ' The path is recorded before writing, so a file that fails halfway
                            ' through writing is still deleted during the restore.
                            olsAdded.Add(CStr(oTmpRow.Item(.FullPath_ServerColumn)))
                            ofsWrite.Write(byFile, 0, byFile.Length)
                            ofsWrite.Flush()
                            ofsWrite.Close()
                        End Using
                    Next
                    ' Delete errors are caught here and only reported. A file that cannot be
                    ' removed does not undo the copies already made.
                    Try
                        For Each oTmpRow As DataRow In oUpdateAction.FilesInfo.Select(String.Format("{0}='DELETE'", .ActionColumn.ColumnName))
                            If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Delete " & oTmpRow.Item(.FullPath_ServerColumn))
                            File.Delete(CType(oTmpRow.Item(.FullPath_ServerColumn), String))
                        Next
                    Catch ex As Exception
                        PostErrorMessage("File delete failed")
                    End Try
                End With
            Catch ex As Exception
                ' Any failure while copying or adding files rolls the program files back.
                ' Backed-up files are copied over the server copies, and each file in olsAdded is
                ' deleted.
                PostErrorMessage("File update failed ......")
                PostDebugMsg("{55A47ED6-2369-44e1-8896-FD3CE81B2817}", ex.Message, "", False)
                'restore server
                PostErrorMessage("Restoring update files ......")
                With oUpdateAction.FilesInfo
                    ' Paths come from the same rows used for the backup, so each restore reads
                    ' exactly the file saved for that row.
                    For Each oTmpRow As DataRow In oUpdateAction.FilesInfo.Select(String.Format("{0}='MODIFY'", .ActionColumn.ColumnName))
                        If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Restore " & oTmpRow.Item(.RelativePathColumn))
                        File.Copy(AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn), CStr(oTmpRow.Item(.FullPath_ServerColumn)), True)
                    Next
                    For Each oTmpRow As DataRow In oUpdateAction.FilesInfo.Select(String.Format("{0}='DELETE'", .ActionColumn.ColumnName))
                        If AppVar.sDebug_ShowAll = "1" Then PostMessageDetail("Restore " & oTmpRow.Item(.RelativePathColumn))
                        File.Copy(AppVar.sPatchDirectoryBackup & "\" & oTmpRow.Item(.RelativePathColumn), CStr(oTmpRow.Item(.FullPath_ServerColumn)), True)
                    Next
                    ' Only files that reached the point of being opened are in this list, so files
                    ' never created are not touched.
                    For Each sAdded As String In olsAdded
                        File.Delete(sAdded)
                    Next
                End With
                Exit Sub
            End Try
            'Update System Values

            ProgressBar_Update(80)
            PostMessage("Updating system values ......")
            ' The system-value step runs only when the package ships a seed clinic database.
            ' Otherwise it is skipped with a message and the update continues.
            Dim sCLINIC_DB_Seed As String = AppVar.sPatchDirectory & "\" & AppVar.sPatchCurrentVersion & "\Server" & "\Database\CLINIC.DB"
            If File.Exists(sCLINIC_DB_Seed) Then

                Dim olsSystemTableList As List(Of String)
                olsSystemTableList = GetSystemTableList()
                PostMessage("Updating system values ......")
                ' A failure here stops the update after the files were already replaced. In that
                ' case sys.xml keeps the old version numbers.
                If Not UpdateSystemTableDifference(olsSystemTableList) Then
                    PostErrorMessage("Update system values failed ......")
                    Exit Sub
                End If
            Else
                'not exist
                PostMessage("Seed system value database is not exist")
            End If


            PostMessage("Update system meta data")
            ' All four version fields in row 0 are set to the patch version. The next run reads
            ' Server_Version through getSystemConfig, compares it with the patch, and reports up
            ' to date.
            oSys.Version(0).Item(oSys.Version.Server_VersionColumn) = AppVar.sPatchCurrentVersion
            oSys.Version(0).Item(oSys.Version.Client_VersionColumn) = AppVar.sPatchCurrentVersion
            oSys.Version(0).Item(oSys.Version.DataDB_VersionColumn) = AppVar.sPatchCurrentVersion
            oSys.Version(0).Item(oSys.Version.FileDB_VersionColumn) = AppVar.sPatchCurrentVersion
            ProgressBar_Update(90)
            oSys.WriteXml(AppVar.sServerApplicationPath & "\sys.xml")
            ' The settings program is started from the server folder once the new files are in
            ' place.
            RunProcesses(Path.Combine(AppVar.sServerApplicationPath, AppVar.sProcessName_ServerSetting))
            ProgressBar_Update(95)
            Try
                ' Only the clinic database backup is removed on success.
                File.Delete(AppVar.sServerApplicationPath & "\Database\CLINIC_AutoUpdateBackup.DB")
            Catch ex As Exception
                PostWarningMessage("Cannot delete backup database")
            End Try
            ProgressBar_Update(100)
            PostMessage("<b>Updated successfully</b>")
            PostDebugMsg("Server Updated successfully", "", "", False)
        End If
    End Sub

    ''' <summary>
    ''' Returns the CLINIC_CODE of the first row of M_COMPANY, or an empty string when the table has
    ''' no rows. The connection is handed back in Finally, so it is returned even when the query
    ''' throws.
    ''' </summary>
    Public Function funcGetCompanyCode() As String
        Dim gConnection As FbConnection = GetConnection_Target_Data()
        Dim FBCom As New FbCommand
        FBCom.Connection = gConnection

        FBCom.CommandText = "SELECT CLINIC_CODE FROM M_COMPANY"
        Try
            Dim FBDR As FbDataReader = FBCom.ExecuteReader()
            If FBDR.Read Then
                funcGetCompanyCode = CType(FBDR.GetValue(0), String)
            Else
                funcGetCompanyCode = ""
            End If
            FBDR.Close()
            FBDR = Nothing
        Finally
            ReturnConnection(gConnection)
        End Try
    End Function

    ''' <summary>
    ''' Downloads the patch info file, reads its version and, if it differs from the server version,
    ''' prepares the Seed and Backup folders and downloads the package. It returns False when the
    ''' versions match or a download fails. Unlike funcPrepareForLocalUpdate, it does not unpack the
    ''' package.
    ''' </summary>
    Public Function funcAutoUpdateViaInternet_old() As Boolean
        Try
            PostMessage("Downloading patch files ......")
            If Not (DownloadPatchFile(AppVar.sPatchInfoRemoteFileName, AppVar.sPatchInfoLocalFileName)) Then
                funcAutoUpdateViaInternet_old = False
                Exit Function
            End If
        Catch ex As Exception
            PostErrorMessage("Cannot download the patch file")
            Return False
        End Try
        'Get File name
        Dim oPatchFile As New PatchInfo
        Dim oPatchFileCurrent As PatchInfo.CurrentInfoDataTable
        oPatchFile.ReadXml(AppVar.sPatchInfoLocalFileName)
        oPatchFileCurrent = oPatchFile.CurrentInfo
        ' Only row 0 of CurrentInfo is used. It supplies the patch version and the config-change
        ' flag.
        AppVar.sPatchCurrentVersion = oPatchFileCurrent(0).Item(oPatchFileCurrent.PatchVersionColumn)
        AppVar.iPatchConfigChange = oPatchFileCurrent(0).Item(oPatchFileCurrent.IsConfigChangeColumn)
        oPatchFileCurrent = Nothing
        'Compare version, see if there's any update needed
        If AppVar.sServerCurrentVersion = AppVar.sPatchCurrentVersion Then
            PostMessage("System is already up-to-date")
            funcAutoUpdateViaInternet_old = False
            Exit Function
        Else
            PostMessage("System update started ......")
            'Prepare environment
            'Create Seed
            AppVar.sPatchDirectory = AppVar.sServerApplicationPath & "\Seed"
            ' CreateDirectory does nothing when the folder already exists, so repeated runs reuse
            ' the same Seed and Backup folders.
            Directory.CreateDirectory(AppVar.sPatchDirectory)
            'Create Backup
            AppVar.sPatchDirectoryBackup = AppVar.sServerApplicationPath & "\Backup"
            Directory.CreateDirectory(AppVar.sPatchDirectoryBackup)
            Directory.CreateDirectory(AppVar.sServerApplicationPath & "\Backup\Database")
            Directory.CreateDirectory(AppVar.sServerApplicationPath & "\Backup\Config")
            'Init Variable
            InitSeedVariable()
            'Download update package

            PostMessage("Downloading seed files ......")
            If Not (DownloadPatchFile(AppVar.sPatchRemoteFileName, AppVar.sPatchLocalFileName)) Then
                PostErrorMessage("Cannot download the seed file")
                funcAutoUpdateViaInternet_old = False
                Exit Function
            End If
        End If
        funcAutoUpdateViaInternet_old = True
    End Function

    ''' <summary>
    ''' Fetches the patch info file first and then the package, into the local names set by
    ''' setupPatchLocalFiles, which must run before this. It stops at the first failed download.
    ''' DownloadPatchFile reports its own errors, so the catch here only sees failures outside it.
    ''' </summary>
    Public Function funcDownloadFromFTP() As Boolean
        Try
            PostMessage("Downloading patchinfo files ......")
            If Not (DownloadPatchFile(AppVar.sPatchInfoRemoteFileName, AppVar.sPatchInfoLocalFileName)) Then
                Return False
            End If
            PostMessage("Downloading welleren.zip files ......")
            If Not (DownloadPatchFile(AppVar.sPatchRemoteFileName, AppVar.sPatchLocalFileName)) Then
                Return False
            End If
        Catch ex As Exception
            PostErrorMessage("Cannot download the update patch files")
            Return False
        End Try
        funcDownloadFromFTP = True
    End Function

    ''' <summary>
    ''' Returns True only when a patch info file exists, its version differs from the server's, and
    ''' the package is unpacked under Seed\&lt;version&gt;. Versions are compared as plain strings,
    ''' so any difference counts as an update. It returns False for a missing file, a matching
    ''' version, a missing archive or a failed extraction.
    ''' </summary>
    Public Function funcPrepareForLocalUpdate() As Boolean
        If Not File.Exists(AppVar.sPatchInfoLocalFileName) Then
            PostErrorMessage("Cannot find the patchinfo file (" & AppVar.sPatchInfoLocalFileName & ")")
            funcPrepareForLocalUpdate = False
            Exit Function
        End If
        Dim oPatchFile As New PatchInfo
        Dim oPatchFileCurrent As PatchInfo.CurrentInfoDataTable
        oPatchFile.ReadXml(AppVar.sPatchInfoLocalFileName)
        oPatchFileCurrent = oPatchFile.CurrentInfo
        ' These globals drive every later path: SQL scripts, the seed tree and the seed database
        ' are all looked up under Seed\<patch version>.
        AppVar.sPatchCurrentVersion = oPatchFileCurrent(0).Item(oPatchFileCurrent.PatchVersionColumn)
        AppVar.iPatchConfigChange = oPatchFileCurrent(0).Item(oPatchFileCurrent.IsConfigChangeColumn)
        oPatchFileCurrent = Nothing
        'Compare version, see if there's any update needed
        If AppVar.sServerCurrentVersion = AppVar.sPatchCurrentVersion Then
            PostMessage("System is already up-to-date")
            Return False
        Else
            PostMessage("System update started ......")
            'Prepare environment
            'Create Seed
            AppVar.sPatchDirectory = AppVar.sServerApplicationPath & "\Seed"
            Directory.CreateDirectory(AppVar.sPatchDirectory)
            'Create Backup
            AppVar.sPatchDirectoryBackup = AppVar.sServerApplicationPath & "\Backup"
            Directory.CreateDirectory(AppVar.sPatchDirectoryBackup)
            Directory.CreateDirectory(AppVar.sServerApplicationPath & "\Backup\Database")
            Directory.CreateDirectory(AppVar.sServerApplicationPath & "\Backup\Config")
            'Init Variable
            InitSeedVariable()
            'Search seed directory wheher already decompressed
            If Not Directory.Exists(AppVar.sPatchDirectory & "\" & AppVar.sPatchCurrentVersion) Then
                ' The existence of Seed\<version> is what marks the package as already unpacked.
                ' The archive is only required when that folder is absent, so its top-level folder
                ' must be named after the patch version.
                If Not File.Exists(AppVar.sPatchLocalFileName) Then
                    PostErrorMessage("Cannot find the welleren.zip file (" & AppVar.sPatchLocalFileName & ")")
                    Return False
                End If
                PostMessage("Decompressing seed file")
                Try
                    ExtractUpdatePatch(AppVar.sPatchLocalFileName, AppVar.sPatchDirectory)
                Catch ex As Exception
                    PostErrorMessage("Cannot extract the welleren.zip file (" & AppVar.sPatchLocalFileName & ")")
                    PostDebugMsg("{5D834C0F-28A5-4084-980D-D537988F8F26}", ex.Message, "", False)
                    ' A partly unpacked version folder is removed on failure. Otherwise the next
                    ' run would find the folder and skip extraction.
                    If Directory.Exists(AppVar.sPatchDirectory & "\" & AppVar.sPatchCurrentVersion) Then Directory.Delete(AppVar.sPatchDirectory & "\" & AppVar.sPatchCurrentVersion, True)
                    Return False
                End Try
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks that the local patch info and package files exist, reads the patch version and
    ''' prepares the Seed and Backup folders. It returns False when a file is missing or the version
    ''' already matches. It neither downloads nor unpacks anything.
    ''' </summary>
    Public Function funcAutoUpdateViaPatchFile_old() As Boolean
        'Get File name
        If Not File.Exists(AppVar.sPatchInfoLocalFileName) Then
            PostErrorMessage("Cannot find the patch file (" & AppVar.sPatchInfoLocalFileName & ")")
            funcAutoUpdateViaPatchFile_old = False
            Exit Function
        End If
        Dim oPatchFile As New PatchInfo
        Dim oPatchFileCurrent As PatchInfo.CurrentInfoDataTable
        oPatchFile.ReadXml(AppVar.sPatchInfoLocalFileName)
        oPatchFileCurrent = oPatchFile.CurrentInfo
        AppVar.sPatchCurrentVersion = oPatchFileCurrent(0).Item(oPatchFileCurrent.PatchVersionColumn)
        AppVar.iPatchConfigChange = oPatchFileCurrent(0).Item(oPatchFileCurrent.IsConfigChangeColumn)
        oPatchFileCurrent = Nothing
        'Compare version, see if there's any update needed
        If AppVar.sServerCurrentVersion = AppVar.sPatchCurrentVersion Then
            PostMessage("System is already up-to-date")
            funcAutoUpdateViaPatchFile_old = False
            Exit Function
        Else
            PostMessage("System update started ......")
            'Prepare environment
            'Create Seed
            AppVar.sPatchDirectory = AppVar.sServerApplicationPath & "\Seed"
            Directory.CreateDirectory(AppVar.sPatchDirectory)
            'Create Backup
            AppVar.sPatchDirectoryBackup = AppVar.sServerApplicationPath & "\Backup"
            Directory.CreateDirectory(AppVar.sPatchDirectoryBackup)
            'Init Variable
            InitSeedVariable()
            If Not File.Exists(AppVar.sPatchLocalFileName) Then
                PostErrorMessage("Cannot find the update package file (" & AppVar.sPatchLocalFileName & ")")
                funcAutoUpdateViaPatchFile_old = False
                Exit Function
            End If
        End If
        funcAutoUpdateViaPatchFile_old = True
    End Function

    ''' <summary>
    ''' Points the patch files at &lt;server folder&gt;\Autoupdate, creating the folder when needed.
    ''' Both download and extraction use these paths, so this must run once the server folder is
    ''' known.
    ''' </summary>
    Private Sub setupPatchLocalFiles()
        AppVar.sPatchLocalPath = AppVar.sServerApplicationPath & "\Autoupdate"
        If Not Directory.Exists(AppVar.sPatchLocalPath) Then
            Directory.CreateDirectory(AppVar.sPatchLocalPath)
        End If
        ' The local file names are the remote names appended to the local folder, so any folder
        ' part in a remote name is carried into the local path.
        AppVar.sPatchInfoLocalFileName = AppVar.sPatchLocalPath & "\" & AppVar.sPatchInfoRemoteFileName
        AppVar.sPatchLocalFileName = AppVar.sPatchLocalPath & "\" & AppVar.sPatchRemoteFileName
    End Sub

    ''' <summary>
    ''' InitAppVariable runs first with the server folder, ahead of the company-code query. The
    ''' server version is read from row 0 of the Version table of the sys.xml already loaded.
    ''' </summary>
    Private Sub getSystemConfig(ByVal oSys As sys)
        'Get App Variable
        InitAppVariable(AppVar.sServerApplicationPath)
        AppVar.sClinicCode = funcGetCompanyCode()
        AppVar.sServerCurrentVersion = oSys.Version(0).Item(oSys.Version.Server_VersionColumn)
        PostMessage("Server Version : <b>" & AppVar.sServerCurrentVersion & "</b>")
    End Sub

    Private Function DownloadPatchFile(ByVal sRemoteFilePath As String, ByVal sLocalFilePath As String) As Boolean
        ' The host and the remote name are joined without adding a separator, so one of them must
        ' supply the slash between them.
        Dim sPatchFileURL As String = AppVar.sPatchHostName & sRemoteFilePath
        'Prepare ftp requirement
        Dim ftpRequest As Net.FtpWebRequest = Net.FtpWebRequest.Create(sPatchFileURL)
        ftpRequest.Credentials = New System.Net.NetworkCredential(AppVar.sPatchHostUserName, AppVar.sPatchHostPassword)
        ftpRequest.KeepAlive = True
        ftpRequest.UseBinary = True
        ftpRequest.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
        ' A timeout of -1 makes the request wait indefinitely, so a large package over a slow link
        ' is not cut off.
        ftpRequest.Timeout = -1
        Dim ftpResponse As Net.FtpWebResponse
        Dim ftpStream As IO.Stream
        Dim ofsWrite As IO.FileStream
        'Prepare download variable
        Dim iProgressCounter As Integer = 0
        ' The result defaults to True and is only turned to False by the catch, so every path that
        ' finishes the copy loop reports success.
        DownloadPatchFile = True
        Try
            ftpResponse = ftpRequest.GetResponse
            Using ftpResponse
                ftpStream = ftpResponse.GetResponseStream
                Using ftpStream
                    ofsWrite = New FileStream(sLocalFilePath, IO.FileMode.Create)
                    Using ofsWrite
                        'Read and write
                        Dim ibBuffer(2 * 1024 - 1) As Byte
                        ' Data is copied in 2 KB chunks until Read returns 0. Every 201 chunks
                        ' (about 400 KB) the bar moves by 1, and ProgressBar_Increase wraps it
                        ' from 100 back to 0.
                        Dim iReadByte As Integer = 0
                        Do
                            iReadByte = ftpStream.Read(ibBuffer, 0, ibBuffer.Length)
                            ofsWrite.Write(ibBuffer, 0, iReadByte)
                            iProgressCounter = iProgressCounter + 1
                            If iProgressCounter > 200 Then
                                ProgressBar_Increase(1)
                                Application.DoEvents()
                                iProgressCounter = 0
                            End If
                        Loop While Not iReadByte = 0
                        ftpStream.Close()
                        ofsWrite.Flush()
                        ofsWrite.Close()
                    End Using
                    ftpStream.Close()
                End Using
                ftpResponse.Close()
            End Using
        Catch ex As Exception
            ' Every failure, including a refused login or a network error, is reported with the
            ' same "not found" message and a False result.
            PostErrorMessage(String.Format("File not found! {0}", sRemoteFilePath))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unpacks the archive into ExtractDir, keeping each entry's relative folders. Entries that
    ''' would land outside ExtractDir are skipped with a warning. The progress bar advances by 1 for
    ''' every 801 blocks of 4096 bytes written.
    ''' </summary>
    Private Sub ExtractUpdatePatch(ByVal zipFilename As String, ByVal ExtractDir As String)
        PostMessage("Extracting update files")
        Dim Count As Integer
        Dim sr As ZipInputStream = Nothing
        Dim sw As FileStream = Nothing
        Dim ze As ZipEntry

        Try
            sr = New ZipInputStream(New FileStream(zipFilename, FileMode.Open, FileAccess.Read))
            ze = sr.GetNextEntry()
            Directory.CreateDirectory(ExtractDir)
            ' The full path of the target folder is resolved once and then used as the base for
            ' every containment check.
            Dim sExtractDirFull As String = Path.GetFullPath(ExtractDir)
            Dim iProgressCounter As Integer = 0
            While Not (ze Is Nothing)

                ' Entry names containing "..", or rooted names, can resolve outside the target.
                ' For example, with target C:\App\Seed the entry "..\x.dll" resolves to
                ' C:\App\x.dll, which fails the check and is skipped.
                If Not IsInsideFolder(sExtractDirFull, ExtractDir & "\" & ze.Name) Then
                    PostWarningMessage(String.Format("Skip entry outside extract folder: {0}", ze.Name))
                ElseIf ze.IsDirectory Then
                    Directory.CreateDirectory(ExtractDir & "\" & ze.Name)
                Else
                    ' Some archives hold file entries without separate folder entries, so the
                    ' parent folder of each file is created on demand.
                    If Not Directory.Exists(ExtractDir & "\" & Path.GetDirectoryName(ze.Name)) Then
                        Directory.CreateDirectory(ExtractDir & "\" & Path.GetDirectoryName(ze.Name))
                    End If
                    sw = New FileStream(ExtractDir & "\" & ze.Name, FileMode.OpenOrCreate, FileAccess.Write)
                    Dim data(4096) As Byte
                    Count = sr.Read(data, 0, 4096)
                    While Count > 0
                        sw.Write(data, 0, Count)
                        iProgressCounter = iProgressCounter + 1
                        If iProgressCounter > 800 Then
                            ProgressBar_Increase(1)
                            Application.DoEvents()
                            iProgressCounter = 0
                        End If
                        Count = sr.Read(data, 0, 4096)
                    End While
                    sw.Close()
                End If
                ze = sr.GetNextEntry()
            End While
        Finally
            ' Closing in Finally releases the archive and the last output file even when an entry
            ' throws partway through.
            If Not sr Is Nothing Then sr.Close()
            If Not sw Is Nothing Then sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when sTarget resolves to a path strictly below sBaseFull, comparing without
    ''' regard to case.
    ''' </summary>
    Private Function IsInsideFolder(ByVal sBaseFull As String, ByVal sTarget As String) As Boolean
        ' A trailing separator is forced onto the base so that a sibling with the same prefix does
        ' not match. For example, base C:\App\Seed becomes C:\App\Seed\, and C:\App\Seed2\a.dll no
        ' longer counts as inside.
        Dim sBase As String = sBaseFull.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim sFull As String = Path.GetFullPath(sTarget)
        Return sFull.StartsWith(sBase, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Builds the ordered list of target versions and hands it to UpdateSQL_Data. An empty list
    ''' runs no scripts and reports success.
    ''' </summary>
    Private Function UpdateSQL() As Boolean
        UpdateSQL = False
        PostMessage("Updating database structure")
        Dim sUpdateProfilePath As String
        Dim olsUpdateVersion As New List(Of String)
        Dim bStartUpdate As Boolean = False
        Dim oUpdateProfile As New UpdateProfile
        With oUpdateProfile
            ' The upgrade profile is read from the unpacked package, so funcPrepareForLocalUpdate
            ' must have run first.
            sUpdateProfilePath = AppVar.sPatchDirectory & "\" & AppVar.sPatchCurrentVersion & "\PatchInfo\UpdateProfile.xml"
            .ReadXml(sUpdateProfilePath)
            With .DB_Update
                ' Rows are walked in DeploySequence order. Once a row's VersionFrom equals the
                ' server version, that row and every later row are collected. For example, with
                ' steps 1.0 to 1.1, 1.1 to 1.2 and 1.2 to 1.3 and a server at 1.1, the list is
                ' 1.2, 1.3.
                For Each oTmpRow As DataRow In .Select("", .DeploySequenceColumn.ColumnName & " ASC")
                    ' If no row starts from the current server version, no step is collected.
                    If AppVar.sServerCurrentVersion = oTmpRow.Item(.VersionFromColumn.ColumnName) Then
                        bStartUpdate = True
                    End If
                    If bStartUpdate Then
                        olsUpdateVersion.Add(oTmpRow.Item(.VersionToColumn.ColumnName))

                    End If
                Next    'loop for each 
            End With
        End With

        UpdateSQL = UpdateSQL_Data(olsUpdateVersion, oUpdateProfile)

    End Function

    ''' <summary>
    ''' Runs, version by version, the clinic SQL script named in each profile row. Each statement
    ''' executes and commits in its own transaction, and a failure rolls back only that statement.
    ''' Remaining statements and scripts still run, and the function returns False if any of them
    ''' failed.
    ''' </summary>
    Private Function UpdateSQL_Data(ByVal olsUpdateVersion As List(Of String), ByVal oUpdateProfile As UpdateProfile) As Boolean
        Dim sUpdateFile As String = ""
        Dim bUpdateFailed As Boolean = False
        Dim gConnection As FbConnection = GetConnection_Target_Data()
        Dim FBTransaction As FbTransaction
        Dim sFolder As String
        Dim sScript As String
        Dim aUnformattedSQLs() As String
        ' All scripts are read from PatchInfo\SQL\Clinic inside the unpacked version folder.
        sFolder = AppVar.sPatchDirectory & "\" & AppVar.sPatchCurrentVersion & "\PatchInfo\SQL\Clinic"
        Try
            With oUpdateProfile.DB_Update
                For Each sFileVersion As String In olsUpdateVersion
                    PostMessage(String.Format("Updating DB to version {0}", sFileVersion))
                    ' Rows.Find searches the primary key of DB_Update, so the version strings
                    ' collected by UpdateSQL must be the key values. A missing row throws into the
                    ' outer catch.
                    sUpdateFile = oUpdateProfile.DB_Update.Rows.Find(sFileVersion).Item(.UpdateSQLFile_ClinicColumn)
                    Dim sr As StreamReader
                    sr = New StreamReader(sFolder & "\" & sUpdateFile)
                    sScript = sr.ReadToEnd
                    'Breaking SQLs
                    aUnformattedSQLs = BreakSQLsfromString(sScript)
                    ' The script is split on "COMMIT;" markers, and <CLINICCODE> is replaced,
                    ' before any statement runs.
                    sr.Close()
                    'Run these SQLs
                    'AND THEN UPDATE CURRENT VERSION
                    For i As Integer = 0 To aUnformattedSQLs.Length - 1
                        FBTransaction = gConnection.BeginTransaction
                        Try
                            Dim FBCom As New FbCommand(aUnformattedSQLs(i), gConnection, FBTransaction)
                            FBCom.ExecuteNonQuery()
                            FBTransaction.Commit()
                        Catch ex As Exception
                            ' With detail output on, only the first 300 characters of the failing
                            ' statement are posted.
                            If AppVar.sDebug_ShowAll = "1" Then PostErrorMessage(String.Format("SQL Error : {0}", Strings.Left(aUnformattedSQLs(i).ToString, 300)))
                            PostDebugMsg("{1E2A2C72-E32D-46c1-9A7C-EEF0EE6C2C33}", ex.Message, "", False)
                            FBTransaction.Rollback()
                            bUpdateFailed = True
                        End Try
                    Next
                    ' The failure flag is never reset, so once set it is reported again after each
                    ' later script and still decides the final result.
                    If bUpdateFailed Then
                        PostDebugMsg("{32126636-B119-4bd3-937E-EC0AF7471D2D}", String.Format("DB Update Failed, ref:file {0}", sUpdateFile), "", True)
                    End If
                Next
            End With
        Catch ex As Exception
            PostDebugMsg("{227E07C7-5812-4142-8CF4-BFAB749810B9}", ex.Message, "", False)
            ' An error outside a single statement, such as a missing script file, stops the
            ' remaining versions and marks the upgrade failed.
            bUpdateFailed = True
        Finally
            ReturnConnection(gConnection)
        End Try
        Return Not bUpdateFailed
    End Function

    ''' <summary>
    ''' Splits a script into statements at each literal "COMMIT;" and drops the marker itself. Each
    ''' piece has &lt;CLINICCODE&gt; replaced by the trimmed clinic code, and blank pieces are
    ''' skipped. For example, "A;COMMIT;B;COMMIT;  " gives "A;" and "B;".
    ''' </summary>
    Private Function BreakSQLsfromString(ByVal sSQL As String) As String()
        Dim sSQLSubString As String
        Dim sRestSQL As String
        Dim aryList As New ArrayList
        sRestSQL = sSQL
        ' The search is case-sensitive, so a lower-case "commit;" is not treated as a separator.
        While sRestSQL.IndexOf("COMMIT;") >= 0
            sSQLSubString = sRestSQL.Substring(0, sRestSQL.IndexOf("COMMIT;"))
            sRestSQL = sRestSQL.Substring(sRestSQL.IndexOf("COMMIT;") + "COMMIT;".Length)
            'String Replace here
            sSQLSubString = sSQLSubString.Replace("<CLINICCODE>", AppVar.sClinicCode.Trim)
            If sSQLSubString.Trim <> "" Then aryList.Add(sSQLSubString)
        End While
        ' Text after the last marker is kept as a final statement unless it is only whitespace.
        If sRestSQL.Trim <> "" Then aryList.Add(sRestSQL.Replace("<CLINICCODE>", AppVar.sClinicCode.Trim))
        Return aryList.ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' Advances the bar and wraps it from 100 back to 0, so long downloads and extractions cycle it
    ''' instead of overflowing. In this class it is only called with 1.
    ''' </summary>
    Private Sub ProgressBar_Increase(ByVal iIncreaseAmount As Integer)
        If ProgressBarX1.Value = 100 Then
            ProgressBarX1.Value = 0
        End If
        ProgressBarX1.Value = ProgressBarX1.Value + iIncreaseAmount
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Sets the bar to an absolute value. The load handler uses fixed milestones from 0 to 100.
    ''' </summary>
    Private Sub ProgressBar_Update(ByVal iUpdateAmount As Integer)
        ProgressBarX1.Value = iUpdateAmount
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Lists every file under the server folder, minus the excluded folders and files. Each file is
    ''' stored with its full path, its path relative to the server folder, its size and its file
    ''' version. The relative path is the key the comparison matches on.
    ''' </summary>
    Private Function GetServerFileStructure() As ServerFileStructure
        Dim oFiles As New ServerFileStructure
        Dim olsStr As List(Of String)
        ' The paths are also echoed to the console, along with their count.
        olsStr = GetFileStructureByDirectory(AppVar.sServerApplicationPath)
        For Each sT As String In olsStr
            Console.WriteLine(sT)
        Next
        Console.WriteLine(olsStr.Count)

        With oFiles.FilesInfo
            For Each sPath As String In olsStr
                Dim drTmp As DataRow = oFiles.FilesInfo.NewRow
                drTmp.Item(.FullPathColumn.ColumnName) = sPath.Trim
                ' The server folder plus one separator is cut off the front. For example,
                ' C:\App\bin\a.dll with a server folder of C:\App becomes bin\a.dll.
                drTmp.Item(.RelativePathColumn.ColumnName) = sPath.Substring(AppVar.sServerApplicationPath.Length + 1)
                Dim _info As New System.IO.FileInfo(sPath)
                drTmp.Item(.SizeColumn.ColumnName) = _info.Length
                ' FileVersion is empty for files without version resources, so for those files the
                ' comparison falls back to size.
                drTmp.Item(.VersionColumn.ColumnName) = FileVersionInfo.GetVersionInfo(sPath).FileVersion
                oFiles.FilesInfo.Rows.Add(drTmp)
            Next
        End With
        Return oFiles
    End Function

    ''' <summary>
    ''' Same scan as GetServerFileStructure, but rooted at Seed\&lt;version&gt;\Server. Relative
    ''' paths from both scans line up as long as both trees have the same layout.
    ''' </summary>
    Private Function GetServerSeedFileStructure() As ServerFileStructure
        Dim oFiles As New ServerFileStructure
        Dim olsStr As List(Of String)
        ' The seed root uses the same exclusion lists, built from this root, so excluded names are
        ' skipped here as they are on the server side.
        Dim sInitialPath As String = AppVar.sPatchDirectory & "\" & AppVar.sPatchCurrentVersion & "\Server"
        olsStr = GetFileStructureByDirectory(sInitialPath)

        With oFiles.FilesInfo
            For Each sPath As String In olsStr
                Dim drTmp As DataRow = oFiles.FilesInfo.NewRow
                drTmp.Item(.FullPathColumn.ColumnName) = sPath.Trim
                drTmp.Item(.RelativePathColumn.ColumnName) = sPath.Substring(sInitialPath.Length + 1)
                Dim _info As New System.IO.FileInfo(sPath)
                drTmp.Item(.SizeColumn.ColumnName) = _info.Length
                drTmp.Item(.VersionColumn.ColumnName) = FileVersionInfo.GetVersionInfo(sPath).FileVersion
                oFiles.FilesInfo.Rows.Add(drTmp)
            Next
        End With
        Return oFiles
    End Function


    ''' <summary>
    ''' Builds the upper-cased full paths of files under the given root that the update must never
    ''' compare, copy or delete. The list covers this updater's own executable, configuration and
    ''' libraries, and the patch files.
    ''' </summary>
    Private Function GetAutoUpdateExcludedFiles(ByVal sInitialPath As String) As List(Of String)
        'Automation Excluded files
        Dim olsExcludeFiles As New List(Of String)
        olsExcludeFiles.Add((sInitialPath & "\mspst.dll").ToUpper)
        olsExcludeFiles.Add((sInitialPath & "\ICSharpCode.SharpZipLib.dll").ToUpper)
        olsExcludeFiles.Add((sInitialPath & "\DevComponents.DotNetBar2.dll").ToUpper)
        olsExcludeFiles.Add((sInitialPath & "\PatchInfo.xml").ToUpper)
        olsExcludeFiles.Add((sInitialPath & "\WelleRen.pa").ToUpper)
        olsExcludeFiles.Add((sInitialPath & "\PelteBex.exe").ToUpper)
        olsExcludeFiles.Add((sInitialPath & "\PelteBex.exe.config").ToUpper)    'its settings hold the credentials
        olsExcludeFiles.Add((sInitialPath & "\Systemupdate.xml").ToUpper)

        Try
            olsExcludeFiles.Add(String.Format("{0}\PelteBex.xml", sInitialPath).ToUpper)
            olsExcludeFiles.Add(String.Format("{0}\PelteBex.vshost.exe", sInitialPath).ToUpper)
            olsExcludeFiles.Add(String.Format("{0}\PelteBex.pdb", sInitialPath).ToUpper)
            olsExcludeFiles.Add(String.Format("{0}\DevComponents.DotNetBar2.xml", sInitialPath).ToUpper)
        Catch ex As Exception

        End Try
        ' Each entry is rebuilt through Path.Combine and upper-cased again, so it matches the
        ' upper-cased file paths tested in GetFileStructureByDirectory.
        Return olsExcludeFiles.ConvertAll(Function(s) Path.Combine(sInitialPath, s.Substring(sInitialPath.Length + 1)).ToUpper)
    End Function


    ''' <summary>
    ''' Walks the tree depth-first with an explicit stack and returns every file path not excluded.
    ''' Exclusions are full paths built from the root, so they apply only at the top level. For
    ''' example, &lt;root&gt;\Log is skipped but &lt;root&gt;\bin\Log is scanned.
    ''' </summary>
    Private Function GetFileStructureByDirectory(ByVal sInitialPath As String) As List(Of String)
        Dim padLock As New Object
        'prevent multi threading acccess of the function... not required
        SyncLock padLock
            Dim olsFilesPath As New List(Of String)
            Dim olsFoldersExcluded As List(Of String)
            Dim olsFilesExcluded As List(Of String)

            Dim oStack As New Stack(Of String)
            Dim sTemp As String


            'Check for excluded folders and files
            olsFoldersExcluded = GetAutoUpdateExcludedFolder(sInitialPath)
            olsFilesExcluded = GetAutoUpdateExcludedFiles(sInitialPath)

            ' The stack starts with the root only. Each pop lists that folder's files and pushes
            ' its allowed subfolders.
            oStack.Push(sInitialPath)
            Do While oStack.Count > 0 ' While we have directories to search

                sTemp = oStack.Pop() ' Pop the stack into our temp variable
                'search for files to add
                For Each sFileName As String In Directory.GetFiles(sTemp, "*.*") ' Go through every file and add it or push a folder onto the stack
                    ' Paths are compared upper-cased, which makes the exclusion test ignore case.
                    If Not olsFilesExcluded.Contains(sFileName.ToUpper) Then
                        ' Any path whose lower-cased text contains "thumbs.db" is left out of the
                        ' list.
                        If sFileName.ToLower.IndexOf("thumbs.db") < 0 Then
                            olsFilesPath.Add(sFileName)
                        End If
                    End If

                Next

                ' An excluded folder is never pushed, so its whole subtree is skipped.
                For Each sFolder As String In Directory.GetDirectories(sTemp) ' Go through every sub-directory in this directory
                    If Not olsFoldersExcluded.Contains(sFolder.ToUpper) Then        'core
                        oStack.Push(sFolder)
                    End If
                Next
            Loop

            Return olsFilesPath
        End SyncLock
    End Function

    ''' <summary>
    ''' Builds the upper-cased full paths of top-level folders skipped by both scans. Seed and
    ''' Backup hold the updater's own working copies, which the comparison would otherwise mark for
    ''' deletion. Database and Config are handled by their own steps.
    ''' </summary>
    Private Function GetAutoUpdateExcludedFolder(ByVal sInitialPath As String) As List(Of String)
        'Automation Excluded folder path
        Dim olsExcludeFolder As New List(Of String)
        olsExcludeFolder.Add((sInitialPath & "\Seed").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\Log").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\Database").ToUpper)    'Database folder
        olsExcludeFolder.Add((sInitialPath & "\Config").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\FileImport_DICOM").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\FileImport").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\Backup").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\WeltaVia.ClinicServer_Secure").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\AutoUpdatePath").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\ClientUpdatePath").ToUpper)
        olsExcludeFolder.Add((sInitialPath & "\Temp").ToUpper)
        ' Rebuilt and upper-cased the same way as the file exclusions, so the Contains test in the
        ' directory walk matches them.
        Return olsExcludeFolder.ConvertAll(Function(s) Path.Combine(sInitialPath, s.Substring(sInitialPath.Length + 1)).ToUpper)
    End Function



    ''' <summary>
    ''' The tables listed here receive new seed rows through UpdateSystemTableDifference.
    ''' S_CONTROL_HELP is currently the only entry.
    ''' </summary>
    Private Function GetSystemTableList() As List(Of String)
        'Whether table in this system table list need to update the value from seed structure
        'Please bear in mind the problem of 
        'insert but delete one column (no override the old data)
        'only insert but no value delete
        Dim olsSystemTable As New List(Of String)
        olsSystemTable.Add("S_CONTROL_HELP")
        Return olsSystemTable
    End Function

    ''' <summary>
    ''' For each listed table, reads every row from the seed and target databases and matches them
    ''' on RECORD_IDX. Seed rows whose key is missing from the target are inserted. Existing target
    ''' rows are neither changed nor deleted. For example, seed keys 1,2,3 against target keys 1,3
    ''' insert only row 2.
    ''' </summary>
    Private Function UpdateSystemTableDifference(ByVal oSystemTableList As List(Of String)) As Boolean
        Dim sSQL As String = ""
        Dim oSeedConnection As FbConnection = GetConnection_Seed_Data()
        Dim gConnection As FbConnection = GetConnection_Target_Data()
        Dim FBTransaction As FbTransaction
        ' One transaction covers all tables, so a failure in any of them rolls back every insert
        ' made by this call.
        FBTransaction = gConnection.BeginTransaction

        Try
            For Each sTableName As String In oSystemTableList


                Dim oSeedDT As New DataTable
                Dim oLocalDT As New DataTable
                Dim oSeedCmd As New FbCommand
                Dim oLocalCmd As New FbCommand
                Dim oSeedDA As New FbDataAdapter
                Dim oLocalDA As New FbDataAdapter

                sSQL = String.Format("SELECT * FROM {0}", sTableName)
                oSeedCmd.CommandText = sSQL
                oSeedCmd.Connection = oSeedConnection
                oLocalCmd.CommandText = sSQL
                oLocalCmd.Connection = gConnection
                oLocalCmd.Transaction = FBTransaction
                oSeedDA.SelectCommand = oSeedCmd
                oLocalDA.SelectCommand = oLocalCmd
                oSeedDA.Fill(oSeedDT)
                oLocalDA.Fill(oLocalDT)

                ' RECORD_IDX is made the key on both sides so Rows.Find can look up each seed row
                ' in the target rows.
                oSeedDT.PrimaryKey = New DataColumn() {oSeedDT.Columns("RECORD_IDX")}
                oLocalDT.PrimaryKey = New DataColumn() {oLocalDT.Columns("RECORD_IDX")}
                'Set the primary key (special RECORD_IDX)

                For Each oTmpRow As DataRow In oSeedDT.Rows
                    If oLocalDT.Rows.Find(oTmpRow.Item("RECORD_IDX")) Is Nothing Then
                        Dim oNewRow As DataRow = oLocalDT.NewRow
                        ' Values are copied by the seed table's column names. A seed column
                        ' missing from the target table throws, and the whole transaction is
                        ' rolled back.
                        For Each oDC As DataColumn In oTmpRow.Table.Columns
                            oNewRow.Item(oDC.ColumnName) = oTmpRow.Item(oDC.ColumnName)
                        Next
                        oLocalDT.Rows.Add(oNewRow)
                    End If
                Next

                ' The command builder gives the adapter an INSERT command. Update then writes only
                ' the rows added above, because the loaded rows are unchanged.
                Dim oCmdBuilder As New FbCommandBuilder(oLocalDA)
                oCmdBuilder.GetInsertCommand()
                oLocalDA.Update(oLocalDT)
            Next
            FBTransaction.Commit()
            Return True
        Catch ex As Exception
            ' Any error returns False after rollback. The caller then stops before writing the new
            ' version numbers.
            FBTransaction.Rollback()
            Return False
        Finally
            ReturnConnection(oSeedConnection)
            ReturnConnection(gConnection)
        End Try
    End Function

    ''' <summary>
    ''' Adds an ADD row for each file in the seed Config folder that the server Config folder lacks.
    ''' The name match ignores case, because both lists are upper-cased. Files present on both
    ''' sides, and server-only files, get no row.
    ''' </summary>
    Private Sub GetModificationOfConfigFile(ByVal oUpdateFileStructure As UpdateFileStructure)
        Dim sSeedConfigPath As String = AppVar.sPatchDirectory & "\" & AppVar.sPatchCurrentVersion & "\Server" & "\Config"
        ' Without a seed Config folder only a warning is posted and no config rows are added.
        If Directory.Exists(sSeedConfigPath) Then
            Dim sServerConfigPath As String = AppVar.sServerApplicationPath & "\Config"
            Dim olsSeedConfigFilelist As List(Of String)
            Dim olsServerConfigFilelist As List(Of String)
            olsSeedConfigFilelist = GetConfigFileList(sSeedConfigPath)
            olsServerConfigFilelist = GetConfigFileList(sServerConfigPath)

            For Each sFileLine As String In olsSeedConfigFilelist
                If Not olsServerConfigFilelist.Contains(sFileLine) Then
                    Dim drNew As DataRow = oUpdateFileStructure.FilesInfo.NewRow
                    drNew.Item(oUpdateFileStructure.FilesInfo.RelativePathColumn) = "Config\ " & sFileLine
                    drNew.Item(oUpdateFileStructure.FilesInfo.FullPath_SeedColumn) = sSeedConfigPath & "\" & sFileLine
                    ' The server path is built from the upper-cased seed name, so the new file is
                    ' created with an upper-case name.
                    drNew.Item(oUpdateFileStructure.FilesInfo.FullPath_ServerColumn) = sServerConfigPath & "\" & sFileLine
                    drNew.Item(oUpdateFileStructure.FilesInfo.ActionColumn) = "ADD"
                    oUpdateFileStructure.FilesInfo.Rows.Add(drNew)
                End If
            Next
        Else
            PostWarningMessage("Config Folder is not exist")
        End If

    End Sub

    ''' <summary>
    ''' Returns the names of the files directly in sPath, upper-cased and without the folder prefix.
    ''' Subfolders are not searched.
    ''' </summary>
    Private Function GetConfigFileList(ByVal sPath As String) As List(Of String)
        Dim aryStr() As String
        Dim olsConfig As New List(Of String)
        aryStr = Directory.GetFiles(sPath)
        '========================================================
        'Convert to relative path
        '========================================================
        For iIndex As Integer = 0 To aryStr.Length - 1
            ' The folder plus one separator is removed. For example, C:\App\Config\a.ini with
            ' folder C:\App\Config becomes A.INI.
            aryStr(iIndex) = aryStr(iIndex).Substring(sPath.Length + 1).ToUpper
        Next
        olsConfig.AddRange(aryStr)

        Return olsConfig
    End Function

    ''' <summary>
    ''' Matches the two trees by relative path. A seed file absent from the server becomes ADD, a
    ''' file in both whose version string or size differs becomes MODIFY, and a server file absent
    ''' from the seed becomes DELETE. Files whose version and size both match get no row.
    ''' </summary>
    Private Function CompareServerFilesWithSeed(ByVal oSeedFile As ServerFileStructure, ByVal oServerFile As ServerFileStructure) As UpdateFileStructure
        Dim oUpdateServerFile As New UpdateFileStructure
        Dim drNew As DataRow
        Dim sRelativePath As String
        Dim bDiff As Boolean

        'Compare from seed file
        With oSeedFile.FilesInfo
            For Each drTmp As DataRow In oSeedFile.FilesInfo
                'get the variable from the seed file ( source )
                sRelativePath = CType(drTmp(.RelativePathColumn), String)
                ' Rows.Find searches the primary key of FilesInfo, so the relative path must be
                ' that table's key.
                Dim drServer As DataRow = oServerFile.FilesInfo.Rows.Find(sRelativePath)
                Console.WriteLine(sRelativePath)
                If drServer Is Nothing Then
                    'file no found, the file need to be added
                    drNew = oUpdateServerFile.FilesInfo.NewRow
                    drNew.Item(oUpdateServerFile.FilesInfo.RelativePathColumn) = drTmp(.RelativePathColumn.ColumnName)
                    drNew.Item(oUpdateServerFile.FilesInfo.FullPath_SeedColumn) = drTmp(.FullPathColumn.ColumnName)
                    ' New files go to the same relative path under the server folder. The server
                    ' size and version columns repeat the seed values, because no server file
                    ' exists.
                    drNew.Item(oUpdateServerFile.FilesInfo.FullPath_ServerColumn) = AppVar.sServerApplicationPath & "\" & drTmp(.RelativePathColumn)
                    drNew.Item(oUpdateServerFile.FilesInfo.Size_SeedColumn) = drTmp(.SizeColumn.ColumnName)
                    drNew.Item(oUpdateServerFile.FilesInfo.Size_ServerColumn) = drTmp(.SizeColumn.ColumnName)
                    drNew.Item(oUpdateServerFile.FilesInfo.Version_SeedColumn) = drTmp(.VersionColumn.ColumnName)
                    drNew.Item(oUpdateServerFile.FilesInfo.Version_ServerColumn) = drTmp(.VersionColumn.ColumnName)   'no version 
                    drNew.Item(oUpdateServerFile.FilesInfo.ActionColumn) = "ADD" 'waiting to add
                    oUpdateServerFile.FilesInfo.Rows.Add(drNew)
                Else
                    'file found in current server
                    'check version
                    If drTmp(.VersionColumn.ColumnName).ToString <> drServer(.VersionColumn.ColumnName).ToString Then
                        bDiff = True
                        'check size
                    ElseIf drTmp(.SizeColumn.ColumnName) <> drServer(.SizeColumn.ColumnName) Then
                        bDiff = True
                    Else
                        bDiff = False
                    End If
                    ' Two files count as the same when both the version text and the size match.
                    ' No file content is compared.
                    If bDiff Then
                        'different 
                        drNew = oUpdateServerFile.FilesInfo.NewRow
                        drNew.Item(oUpdateServerFile.FilesInfo.RelativePathColumn) = drTmp(.RelativePathColumn.ColumnName)
                        drNew.Item(oUpdateServerFile.FilesInfo.FullPath_SeedColumn) = drTmp(.FullPathColumn.ColumnName).ToString.Trim
                        drNew.Item(oUpdateServerFile.FilesInfo.FullPath_ServerColumn) = drServer(.FullPathColumn.ColumnName).ToString.Trim
                        drNew.Item(oUpdateServerFile.FilesInfo.Size_SeedColumn) = drTmp(.SizeColumn.ColumnName)
                        drNew.Item(oUpdateServerFile.FilesInfo.Size_ServerColumn) = drServer(.SizeColumn.ColumnName)
                        drNew.Item(oUpdateServerFile.FilesInfo.Version_SeedColumn) = drTmp(.VersionColumn.ColumnName)
                        drNew.Item(oUpdateServerFile.FilesInfo.Version_ServerColumn) = drServer(.VersionColumn.ColumnName)
                        drNew.Item(oUpdateServerFile.FilesInfo.ActionColumn) = "MODIFY"
                        oUpdateServerFile.FilesInfo.Rows.Add(drNew)
                    End If
                End If
            Next
        End With

        'check what make the new version lack
        With oServerFile.FilesInfo
            For Each drTmp As DataRow In oServerFile.FilesInfo
                sRelativePath = CType(drTmp.Item(.RelativePathColumn), String)
                Console.WriteLine(sRelativePath)
                ' The second pass finds server files the new version no longer contains.
                Dim drSeed As DataRow = oSeedFile.FilesInfo.Rows.Find(sRelativePath)
                If drSeed Is Nothing Then
                    'file not found in seed file, need to be deleted
                    drNew = oUpdateServerFile.FilesInfo.NewRow
                    drNew.Item(oUpdateServerFile.FilesInfo.RelativePathColumn) = drTmp(.RelativePathColumn.ColumnName)
                    drNew.Item(oUpdateServerFile.FilesInfo.FullPath_ServerColumn) = drTmp(.FullPathColumn.ColumnName).ToString.Trim
                    ' Delete rows have no seed file, so the seed path and version are empty and
                    ' the seed size is DBNull.
                    drNew.Item(oUpdateServerFile.FilesInfo.FullPath_SeedColumn) = ""
                    drNew.Item(oUpdateServerFile.FilesInfo.Size_SeedColumn) = System.DBNull.Value
                    drNew.Item(oUpdateServerFile.FilesInfo.Size_ServerColumn) = drTmp(.SizeColumn.ColumnName)
                    drNew.Item(oUpdateServerFile.FilesInfo.Version_SeedColumn) = ""
                    drNew.Item(oUpdateServerFile.FilesInfo.Version_ServerColumn) = drTmp(.VersionColumn.ColumnName)
                    drNew.Item(oUpdateServerFile.FilesInfo.ActionColumn) = "DELETE"
                    oUpdateServerFile.FilesInfo.Rows.Add(drNew)
                End If
            Next
        End With
        Return oUpdateServerFile
    End Function

    ''' <summary>
    ''' Reads the whole file into a byte array sized to its length. This is used to move seed
    ''' content onto the server files.
    ''' </summary>
    Public Function GetUpdateFile(ByVal sFilePath As String) As Byte()
        Dim ofsRead As New FileStream(sFilePath, IO.FileMode.Open)
        Dim ibBuffer(ofsRead.Length - 1) As Byte
        ofsRead.Read(ibBuffer, 0, ofsRead.Length)
        ofsRead.Flush()
        ofsRead.Close()
        Return ibBuffer
    End Function

    ''' <summary>
    ''' Starts the given program in a normal window. A failure to start is reported in the status
    ''' box, a message box and the debug log, and is never thrown to the caller.
    ''' </summary>
    Public Sub RunProcesses(ByVal sMainProcessPath As String)
        Try
            Dim pProcess As New Process()
            pProcess.StartInfo.FileName = sMainProcessPath
            pProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            pProcess.Start()
        Catch ex As Exception
            PostErrorMessage("Cannot start server process")
            MessageBox.Show("Could not start process : " & sMainProcessPath, "Error")
            PostDebugMsg("{5A4C8BA6-B10D-4a40-9C63-5CA947BEA286}", ex.Message, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Appends a line to the status text, separated by a &lt;br/&gt; tag. DoEvents lets the form
    ''' repaint, since the update runs on the UI thread.
    ''' </summary>
    Private Sub PostMessage(ByVal str As String)
        txtStatus.Text = String.Format("{0}{1}{2}", txtStatus.Text, "<br/>", str)
        Application.DoEvents()
    End Sub

    Private Sub PostWarningMessage(ByVal str As String)
        ' Warnings are wrapped in yellow bold markup and errors in red bold markup.
        txtStatus.Text = String.Format("{0}{1}{2}{3}{4}", txtStatus.Text, "<br/>", "<font color='#ffff00'><strong>", str, "</strong></font>")
        Application.DoEvents()
    End Sub

    Private Sub PostErrorMessage(ByVal str As String)
        txtStatus.Text = String.Format("{0}{1}{2}{3}{4}", txtStatus.Text, "<br/>", "<font color='#ff0000'><strong>", str, "</strong></font>")
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Detail lines, shown only when the debug flag is "1", are wrapped in white markup.
    ''' </summary>
    Private Sub PostMessageDetail(ByVal str As String)
        txtStatus.Text = String.Format("{0}{1}{2}{3}{4}", txtStatus.Text, "<br/>", "<font color='#FFFFFF'>", str, "</font>")
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Closing restarts the main server program when a server folder was chosen. Nothing is started
    ''' when the update stopped before a folder was set.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' In VB a Nothing string compares equal to "", so an unset path also skips the launch.
        If Not AppVar.sServerApplicationPath = "" Then
            RunProcesses(Path.Combine(AppVar.sServerApplicationPath, AppVar.sProcessName_Server))
        End If
        Me.Close()
    End Sub
End Class
