' Builds the Firebird connection strings for the clinic, file, DICOM and seed databases from the
' first row of the DatabaseConfig table in NetworkSettings.xml, stores them in AppVar's shared
' fields, and hands out opened connections built from them. InitAppVariable must run first because
' it loads the settings dataset that InitSeedVariable reads, and until a string is set its
' GetConnection function returns Nothing. Each opened connection goes back through
' ReturnConnection. PostDebugMsg appends lines to a log file under the server path, one call at a
' time.
Imports System.IO
Imports System.Collections.Specialized.NameValueCollection
Imports FirebirdSql.Data.FirebirdClient
Imports ICSharpCode.SharpZipLib.Zip

Public Class AppFunc

    ''' <summary>
    ''' Sets the paths, loads the settings and builds the three target connection strings, so it
    ''' must precede any GetConnection_Target_* call.
    ''' </summary>
    Public Shared Sub InitAppVariable(ByVal sServerPath As String)
        AppVar.sApplicationPath = Application.StartupPath
        AppVar.sServerApplicationPath = sServerPath
        ' For example, a server path "D:\Srv" reads "D:\Srv\Config\NetworkSettings.xml"; a missing
        ' file throws here and no connection string is built.
        AppVar.dsNetworkSettings_Target.ReadXml(String.Format("{0}\Config\NetworkSettings.xml", AppVar.sServerApplicationPath))
        AppFunc.InitConnectionString_Target_Data(AppVar.dsNetworkSettings_Target)
        AppFunc.InitConnectionString_Target_File(AppVar.dsNetworkSettings_Target)
        AppFunc.InitConnectionString_Target_Dicom(AppVar.dsNetworkSettings_Target)
    End Sub

    ''' <summary>
    ''' Reads the dataset loaded by InitAppVariable; when Path is blank, sPatchDirectory and
    ''' sPatchCurrentVersion must already be set.
    ''' </summary>
    Public Shared Sub InitSeedVariable()
        AppFunc.InitConnectionString_Seed_Data(AppVar.dsNetworkSettings_Target)
    End Sub


#Region " Database Function (Target DB) "
    ' #################################################################################
    ' ############################# Database Function Section ##############################
    ' ##################################################################################

    Friend Shared Function GetConnection_Target_Data() As FbConnection
        ' Returns an open pooled connection, or Nothing when the string is unset or Open fails; a
        ' caller must check for Nothing before using it or passing it to ReturnConnection.
        Dim oConn As New FbConnection
        Try
            If AppVar.sConnStr_Target_Data IsNot Nothing Then
                oConn.ConnectionString = AppVar.sConnStr_Target_Data
                oConn.Open()
                Return oConn
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Only this variant shows the error to the user; the file, DICOM and seed variants
            ' return Nothing without a message.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as the clinic connection, against FILE.DB.
    ''' </summary>
    Friend Shared Function GetConnection_Target_File() As FbConnection
        Dim oConn As New FbConnection
        Try
            If AppVar.sConnStr_Target_File IsNot Nothing Then
                oConn.ConnectionString = AppVar.sConnStr_Target_File
                oConn.Open()
                Return oConn
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Friend Shared Function GetConnection_Target_Dicom() As FbConnection
        Dim oConn As New FbConnection
        Try
            If AppVar.sConnStr_Target_Dicom IsNot Nothing Then
                oConn.ConnectionString = AppVar.sConnStr_Target_Dicom
                oConn.Open()
                Return oConn
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region " Database Function (Seed DB) "
    ' #################################################################################
    ' ############################# Database Function Section ##############################
    ' ##################################################################################
    Friend Shared Function GetConnection_Seed_Data() As FbConnection
        ' Same pattern, using the seed string built by InitSeedVariable.
        Dim oConn As New FbConnection
        Try
            If AppVar.sConnStr_Seed_Data IsNot Nothing Then
                oConn.ConnectionString = AppVar.sConnStr_Seed_Data
                oConn.Open()
                Return oConn
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

    ''' <summary>
    ''' With pooling on, Close returns the connection to the pool rather than ending it. Clearing
    ''' the ByVal parameter leaves the caller's own variable holding the closed object.
    ''' </summary>
    Friend Shared Sub ReturnConnection(ByVal oConn As FbConnection)
        oConn.Close()
        oConn = Nothing
    End Sub

    ' #################################################################################
    ' ############################# Connection String Section #########################
    ' #################################################################################

    Private Shared Sub InitConnectionString_Target_Data(ByVal oDS_NetworkSettings As NetWorkSettings)
        ' Only row 0 of DatabaseConfig is read; an empty table makes Rows(0) throw.
        With oDS_NetworkSettings.DatabaseConfig
            Dim sDB_Path As String
            Dim oBuilder As New FbConnectionStringBuilder
            ' A DBNull or whitespace-only Path gives "" after Trim and falls back to the default
            ' folder; a non-blank value is kept untrimmed.
            If .Rows(0)(.PathColumn).ToString.Trim <> "" Then
                sDB_Path = .Rows(0)(.PathColumn)
            Else
                sDB_Path = String.Format("{0}\Database", AppVar.sServerApplicationPath)
            End If
            ' Uses Firebird's host/port:path form, e.g. host "srv1", port 3050, path
            ' "D:\Srv\Database" gives "srv1/3050:D:\Srv\Database\CLINIC.DB".
            oBuilder.Database = String.Format("{0}/{1}:{2}\CLINIC.DB", .Rows(0)(.HostColumn), .Rows(0)(.PortColumn), sDB_Path)
            oBuilder.UserID = AppVar.sSysDBConnUserID
            oBuilder.Password = AppVar.sSysDBConnUserPW
            oBuilder.ServerType = FbServerType.Default
            oBuilder.Pooling = True
            ' Both values are in seconds: a pooled connection older than 10 s is not reused, and
            ' Open gives up after 10 s.
            oBuilder.ConnectionLifeTime = 10
            oBuilder.MaxPoolSize = AppVar.iDBMaxPoolSize
            oBuilder.ConnectionTimeout = 10
            oBuilder.Charset = "UNICODE_FSS"
            AppVar.sConnStr_Target_Data = oBuilder.ToString
            ' Holds the folder, not the file name, so callers add "CLINIC.DB" themselves.
            AppVar.sDB_Path_Data = sDB_Path
        End With
    End Sub

    ''' <summary>
    ''' Identical to the clinic builder except for FILE.DB and the path stored in sDB_Path_File.
    ''' </summary>
    Private Shared Sub InitConnectionString_Target_File(ByVal oDS_NetworkSettings As NetWorkSettings)
        With oDS_NetworkSettings.DatabaseConfig
            Dim sDB_Path As String
            Dim oBuilder As New FbConnectionStringBuilder
            If .Rows(0)(.PathColumn).ToString.Trim <> "" Then
                sDB_Path = .Rows(0)(.PathColumn)
            Else
                sDB_Path = String.Format("{0}\Database", AppVar.sServerApplicationPath)
            End If
            oBuilder.Database = String.Format("{0}/{1}:{2}\FILE.DB", .Rows(0)(.HostColumn), .Rows(0)(.PortColumn), sDB_Path)
            oBuilder.UserID = AppVar.sSysDBConnUserID
            oBuilder.Password = AppVar.sSysDBConnUserPW
            oBuilder.ServerType = FbServerType.Default
            oBuilder.Pooling = True
            oBuilder.ConnectionLifeTime = 10
            oBuilder.MaxPoolSize = AppVar.iDBMaxPoolSize
            oBuilder.ConnectionTimeout = 10
            oBuilder.Charset = "UNICODE_FSS"
            AppVar.sConnStr_Target_File = oBuilder.ToString
            AppVar.sDB_Path_File = sDB_Path
        End With
    End Sub

    ''' <summary>
    ''' Same builder for DICOM.DB; unlike the others it stores no folder path.
    ''' </summary>
    Private Shared Sub InitConnectionString_Target_Dicom(ByVal oDS_NetworkSettings As NetWorkSettings)
        With oDS_NetworkSettings.DatabaseConfig
            Dim sDB_Path As String
            Dim oBuilder As New FbConnectionStringBuilder
            If .Rows(0)(.PathColumn).ToString.Trim <> "" Then
                sDB_Path = .Rows(0)(.PathColumn)
            Else
                sDB_Path = String.Format("{0}\Database", AppVar.sServerApplicationPath)
            End If
            oBuilder.Database = String.Format("{0}/{1}:{2}\DICOM.DB", .Rows(0)(.HostColumn), .Rows(0)(.PortColumn), sDB_Path)
            oBuilder.UserID = AppVar.sSysDBConnUserID
            oBuilder.Password = AppVar.sSysDBConnUserPW
            oBuilder.ServerType = FbServerType.Default
            oBuilder.Pooling = True
            oBuilder.ConnectionLifeTime = 10
            oBuilder.MaxPoolSize = AppVar.iDBMaxPoolSize
            oBuilder.ConnectionTimeout = 10
            oBuilder.Charset = "UNICODE_FSS"
            AppVar.sConnStr_Target_Dicom = oBuilder.ToString
        End With
    End Sub

    ''' <summary>
    ''' Shares host, port and Path with the target builders; only the fallback folder differs.
    ''' </summary>
    Private Shared Sub InitConnectionString_Seed_Data(ByVal oDS_NetworkSettings As NetWorkSettings)
        With oDS_NetworkSettings.DatabaseConfig
            Dim sDB_Path As String
            Dim oBuilder As New FbConnectionStringBuilder
            If .Rows(0)(.PathColumn).ToString.Trim <> "" Then
                sDB_Path = .Rows(0)(.PathColumn)
            Else
                ' For example, sPatchDirectory "C:\Patch" and a current version folder "cur" give
                ' "C:\Patch\cur\Server\Database".
                sDB_Path = String.Format("{0}\{1}\Server\Database", AppVar.sPatchDirectory, AppVar.sPatchCurrentVersion)
            End If
            ' When Path is non-blank, this string names the same CLINIC.DB file as
            ' sConnStr_Target_Data.
            oBuilder.Database = String.Format("{0}/{1}:{2}\CLINIC.DB", .Rows(0)(.HostColumn), .Rows(0)(.PortColumn), sDB_Path)
            oBuilder.UserID = AppVar.sSysDBConnUserID
            oBuilder.Password = AppVar.sSysDBConnUserPW
            oBuilder.ServerType = FbServerType.Default
            oBuilder.Pooling = True
            oBuilder.ConnectionLifeTime = 10
            oBuilder.MaxPoolSize = AppVar.iDBMaxPoolSize
            oBuilder.ConnectionTimeout = 10
            oBuilder.Charset = "UNICODE_FSS"
            AppVar.sConnStr_Seed_Data = oBuilder.ToString
            ' After this runs, sDB_Path_Data holds the seed folder in place of the clinic database
            ' folder set by InitAppVariable, so the rollback of a failed upgrade restores the backups to
            ' the Database folder they were taken from, not to sDB_Path_Data.
            AppVar.sDB_Path_Data = sDB_Path
        End With
    End Sub

    ' ###########################################################################
    ' ######################## Debug Section#####################################
    ' ###########################################################################
    Public Shared Sub PostDebugMsg(ByVal sDebugCode As String, ByVal sMsg As String, sStackTrace As String, ByVal bIsShowMessageBox As Boolean)
        ' A Static local in a Shared method is one object for the whole process, so every caller
        ' locks on the same instance.
        Static oLock As New Object
        Dim sLogPath As String = String.Format("{0}\Log", AppVar.sServerApplicationPath)
        ' CreateDirectory does nothing if the folder exists, so running it outside the lock is
        ' harmless.
        If Directory.Exists(sLogPath) = False Then
            Directory.CreateDirectory(sLogPath)
        End If

        SyncLock oLock
            Try
                ' The message box is shown inside the lock, so other threads' log calls wait until
                ' it is dismissed.
                If bIsShowMessageBox = True Then MessageBox.Show(sMsg)
                Console.WriteLine(String.Format("{0}_{1}_{2}", sDebugCode, sMsg, sStackTrace))
                ' The True argument appends, so the log keeps growing across runs, e.g.
                ' "D:\Srv\Log\AutoUpdateError.txt".
                Using oFilewriter As New StreamWriter(String.Format("{0}\AutoUpdateError.txt", sLogPath), True, System.Text.Encoding.UTF8)
                    ' Each entry is the current time, then code, message and stack trace joined by
                    ' underscores.
                    oFilewriter.WriteLine(String.Format("{0}: {1}_{2}_{3}", Date.Now, sDebugCode, sMsg, sStackTrace))
                    oFilewriter.Flush()
                    oFilewriter.Close()
                End Using
            Catch ex As Exception
                ' A failure while logging only reaches the console and is never rethrown to the
                ' caller.
                Console.WriteLine(ex.Message)
            End Try
        End SyncLock
    End Sub

End Class
