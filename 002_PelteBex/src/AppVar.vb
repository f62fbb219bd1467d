Imports DevComponents.DotNetBar
Imports FirebirdSql.Data.FirebirdClient
Public Class AppVar

    ' #################################################################################
    ' ############################# Application Variable ##############################
    ' #################################################################################
    ' ############################# Path Variable Section #############################
    Public Shared sApplicationPath As String                    ' Application StartUpPath (driver:\Application\)
    ''' <summary>
    ''' This is the root under which Config\NetworkSettings.xml, Log and the default Database folder
    ''' are resolved.
    ''' </summary>
    Public Shared sServerApplicationPath As String  ' Application
    Public Shared sServerCurrentVersion As String   ' Server Current Application Version
    ''' <summary>
    ''' Names the version folder inside sPatchDirectory that the seed database path uses.
    ''' </summary>
    Public Shared sPatchCurrentVersion As String ' Version that equal to Patch version
    Public Shared iPatchConfigChange As Short
    Public Shared sPatchDirectory As String
    Public Shared sPatchDirectoryBackup As String
    Public Shared sPatchLocalPath As String

    ' ############################# Database Variable Section #############################
    Public Shared sConnStr_Target_Data As String ' Database For Clinic
    ''' <summary>
    ''' This stays Nothing until InitAppVariable runs, and GetConnection_Target_File returns Nothing
    ''' while it is unset.
    ''' </summary>
    Public Shared sConnStr_Target_File As String
    Public Shared sConnStr_Target_Dicom As String ' Database For Dicom
    ''' <summary>
    ''' This is set only by InitSeedVariable.
    ''' </summary>
    Public Shared sConnStr_Seed_Data As String
    Public Shared sDB_Path_Data As String              ' Database path on the server (eg. C:\Application\Server
    Public Shared sDB_Path_File As String
    ''' <summary>
    ''' These credentials are used by all four connection strings. The password is the setting
    ''' SysDBConnUserPW of PelteBex.exe.config (App.config).
    ''' </summary>
    Friend Shared sSysDBConnUserID As String = "SYSDBA"
    Friend Shared sSysDBConnUserPW As String = ConfigurationManager.AppSettings("SysDBConnUserPW")
    Public Shared sClinicCode As String = "KA"
    Public Shared sPatchInfoLocalFileName As String = ""
    Public Shared sPatchInfoRemoteFileName As String = "patchinfo.xml"
    Public Shared sPatchLocalFileName As String = ""
    Public Shared sPatchRemoteFileName As String = "welleren.zip"
    Public Shared sUpdateMode As String = "ftp" ' local | ftp 
    Public Shared sPatchHostName As String = "ftp://ftp.updates.example/autoupdate/"
    Public Shared sPatchHostUserName As String = ConfigurationManager.AppSettings("PatchHostUserName")
    Public Shared sPatchHostPassword As String = ConfigurationManager.AppSettings("PatchHostPassword")
    ''' <summary>
    ''' InitAppVariable fills this. Its first DatabaseConfig row supplies the host, port and path
    ''' for every database.
    ''' </summary>
    Public Shared dsNetworkSettings_Target As New NetWorkSettings
    Public Shared dsPatchInfo As New PatchInfo
    Public Shared dsUpdateProfile As New UpdateProfile
    Public Shared dsSystemUpdate As New SystemUpdate
    Public Shared sDebug_ShowAll As String = "0"
    ''' <summary>
    ''' This pool limit is applied to each of the four connection strings.
    ''' </summary>
    Public Shared iDBMaxPoolSize As Integer = 3000

    ' ############################## Process Name Section #############################
    Public Shared sProcessName_ServerSetting As String = "WelleRen_ServerSetting.exe"
    Public Shared sProcessName_Server As String = "WeltaVia.ClinicServer.exe"

End Class
