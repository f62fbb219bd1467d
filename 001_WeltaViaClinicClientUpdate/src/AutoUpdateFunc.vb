' Sets up an auto-update client and holds its shared settings. InitClientVariables records the
' startup folder, then reads Config\NetworkConfig.xml into AutoUpdateVar, which includes building
' the remoting base URL that Get_SL_AutoUpdate turns into a proxy for the server's SL_AutoUpdate
' object. AutoUpdateVar is a set of process-wide shared fields and enums with no guarding, so
' InitClientVariables must run before anything reads sApplicationPath or sRemotePath. The other
' helpers append timestamped lines to text logs under the application folder and wrap
' MessageBox.Show with fixed buttons and icons.
Imports System.Threading
Imports System.Runtime.Remoting
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Public Class AutoUpdateFunc

    '==================================================================
    'Thread Array
    '==================================================================
    Private Shared ghalThreads As New ArrayList
    Private Shared ghoNetworkExpiryCheckingThread As Thread
    ''' <summary>
    ''' The startup path has to be stored first, because InitClientNetworkObject builds the config
    ''' file path from AutoUpdateVar.sApplicationPath.
    ''' </summary>
    Public Shared Sub InitClientVariables()
        AutoUpdateVar.sApplicationPath = Application.StartupPath
        InitClientNetworkObject()
    End Sub
    Friend Shared Sub InitClientNetworkObject()

        ' ReadXml fills the typed NetworkConfig dataset and throws if the file is missing or
        ' malformed. Only row 0 of each table is read, so each table needs at least one row or
        ' Rows(0) throws.
        Dim oFAMSNetworkConfig As New NetworkConfig
        oFAMSNetworkConfig.ReadXml(AutoUpdateVar.sApplicationPath & "\Config\NetworkConfig.xml")
        Dim oDT_RemoteNetwork As NetworkConfig.ServerObjectDataTable = oFAMSNetworkConfig.ServerObject
        Dim oDT_LocalNetwork As NetworkConfig.LocalObjectDataTable = oFAMSNetworkConfig.LocalObject
        Dim sClientIP As String
        Dim sClientListenPort As String
        Dim sServerIP As String
        Dim sServerPort As String
        Dim sServerListenPort As String
        Dim sProtocol As String

        ' CStr throws on a DBNull cell, so every server column must have a value. The local values
        ' below use ToString instead, which turns DBNull into an empty string.
        sProtocol = CStr(oDT_RemoteNetwork.Rows(0).Item(oDT_RemoteNetwork.ProtocolColumn.ColumnName))
        sServerIP = CStr(oDT_RemoteNetwork.Rows(0).Item(oDT_RemoteNetwork.IPColumn.ColumnName))
        sServerPort = CStr(oDT_RemoteNetwork.Rows(0).Item(oDT_RemoteNetwork.RemotePortColumn.ColumnName))
        sServerListenPort = CStr(oDT_RemoteNetwork.Rows(0).Item(oDT_RemoteNetwork.ListenPortColumn.ColumnName))
        AutoUpdateVar.sServerIP = sServerIP
        AutoUpdateVar.sRemotePath = String.Format("{0}://{1}:{2}/", sProtocol, sServerIP, sServerPort)
        AutoUpdateVar.sServerListenPort = sServerListenPort
        sClientIP = oDT_LocalNetwork.Rows(0).Item(oDT_LocalNetwork.ClientIPColumn.ColumnName).ToString()
        sClientListenPort = oDT_LocalNetwork.Rows(0).Item(oDT_LocalNetwork.ClientPortColumn.ColumnName).ToString()
        AutoUpdateVar.sClientPort = sClientListenPort
    End Sub
    ''' <summary>
    ''' Returns the text after the last backslash, so "C:\a\b.txt" gives "b.txt". A path with no
    ''' backslash comes back unchanged, and a path ending in a backslash gives an empty string. A
    ''' Nothing argument throws.
    ''' </summary>
    Public Shared Function file_GetFileName(ByVal sFilePath As String) As String
        Dim sFileName As String
        Dim asFile() As String
        asFile = sFilePath.Split(New Char() {"\"c})
        sFileName = asFile(asFile.Length - 1)
        Return sFileName
    End Function
    ''' <summary>
    ''' Compares the name against each installed printer name using VB string equality and stops at
    ''' the first match. It returns False when no printers are installed.
    ''' </summary>
    Public Shared Function Validate_Printer(ByVal sPrinterName As String) As Boolean
        Dim sPrinter As String
        For Each sPrinter In System.Drawing.Printing.PrinterSettings.InstalledPrinters

            If sPrinter = sPrinterName Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' The Log folder is created outside the Try, so a failure to create it reaches the caller.
    ''' Write failures are caught and only echoed to the console.
    ''' </summary>
    Public Shared Sub PostDebugMsg(ByVal sDebugCode As String, ByVal sMsg As String, ByVal sStackTrace As String)
        Dim sDestPath As String
        sDestPath = String.Format("{0}\Log", AutoUpdateVar.sApplicationPath)
        If System.IO.Directory.Exists(sDestPath) = False Then
            System.IO.Directory.CreateDirectory(sDestPath)
        End If
        Try
            Console.WriteLine(String.Format("{0}_{1}_{2}", sDebugCode, sMsg, sStackTrace))
            ' The True argument opens the file in append mode, so each call adds one line under
            ' the current timestamp.
            Using oStreamWriter As New System.IO.StreamWriter(sDestPath & "\AutoUpdateLog.txt", True, System.Text.Encoding.UTF8)
                oStreamWriter.WriteLine(String.Format("{0}: {1}_{2}_{3}", Date.Now, sDebugCode, sMsg, sStackTrace))
                oStreamWriter.Flush()
                oStreamWriter.Close()
            End Using
        Catch e As Exception
            Console.WriteLine(e.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike PostDebugMsg, this writes DebugPublish.txt directly in the application folder,
    ''' creates no directory, and catches every exception.
    ''' </summary>
    Public Shared Sub PostDebugToFileOnly(ByVal sDebugCode As String, ByVal sMsg As String)
        Try
            Console.WriteLine(String.Format("{0}_{1}", sDebugCode, sMsg))
            Using oStreamWriter As New System.IO.StreamWriter(AutoUpdateVar.sApplicationPath & "\DebugPublish.txt", True, System.Text.Encoding.UTF8)
                oStreamWriter.WriteLine(String.Format("{0}: {1}_{2}", Date.Now, sDebugCode, sMsg))
                oStreamWriter.Flush()
                oStreamWriter.Close()
            End Using
        Catch e As Exception
            Console.WriteLine(e.Message)
        End Try
    End Sub
    Public Shared Function Get_SL_AutoUpdate() As I_AutoUpdate
        Dim oI_Update As I_AutoUpdate

        oI_Update = CType(Activator.GetObject(GetType(I_AutoUpdate), String.Format("{0}SL_AutoUpdate", AutoUpdateVar.sRemotePath)), I_AutoUpdate)
        Return oI_Update
    End Function
    ''' <summary>
    ''' Button2 makes No the default, so pressing Enter declines.
    ''' </summary>
    Public Shared Function Show_YesNoQuestion(ByVal sBodyMessage As String, ByVal sHeaderMessage As String) As DialogResult
        Return MessageBox.Show(sBodyMessage, sHeaderMessage, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2)
    End Function
    ''' <summary>
    ''' Same as the overload above, except the caller chooses which button is the default.
    ''' </summary>
    Public Shared Function Show_YesNoQuestion(ByVal sBodyMessage As String, ByVal sHeaderMessage As String, ByVal oDefaultButton As MessageBoxDefaultButton) As DialogResult
        Return MessageBox.Show(sBodyMessage, sHeaderMessage, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               oDefaultButton)
    End Function
    ''' <summary>
    ''' Cancel is the default button, so pressing Enter cancels.
    ''' </summary>
    Public Shared Function Show_OkCancelQuestion(ByVal sBodyMessage As String, ByVal sHeaderMessage As String) As DialogResult
        Return MessageBox.Show(sBodyMessage, sHeaderMessage, _
                               MessageBoxButtons.OKCancel, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2)
    End Function
    Public Shared Function Show_Warning(ByVal sBodyMessage As String, ByVal sHeaderMessage As String) As DialogResult
        Return MessageBox.Show(sBodyMessage, sHeaderMessage, _
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                                 MessageBoxDefaultButton.Button1)
    End Function
    ''' <summary>
    ''' In WinForms, MessageBoxIcon.Asterisk and Information share one value, so this dialog looks
    ''' the same as Show_Information.
    ''' </summary>
    Public Shared Function Show_Success(ByVal sBodyMessage As String, ByVal sHeaderMessage As String) As DialogResult
        Return MessageBox.Show(sBodyMessage, sHeaderMessage, _
                                 MessageBoxButtons.OK, MessageBoxIcon.Asterisk, _
                                 MessageBoxDefaultButton.Button1)
    End Function
    Public Shared Function Show_Information(ByVal sBodyMessage As String, ByVal sHeaderMessage As String) As DialogResult
        Return MessageBox.Show(sBodyMessage, sHeaderMessage, _
                         MessageBoxButtons.OK, MessageBoxIcon.Information, _
                         MessageBoxDefaultButton.Button1)
    End Function
End Class
''' <summary>
''' Shared state for the whole process, readable and writable by any caller and never synchronised.
''' </summary>
Public Class AutoUpdateVar
    Public Shared dNullDate As Date
    Public Shared sUID As String
    Public Shared sStaffType As String
    Public Shared sStaffName As String
    Public Shared sServerIP As String
    Public Shared sServerListenPort As String
    Public Shared sClientPort As String
    Public Shared BranchLevel As eBranchLevel
    ''' <summary>
    ''' Friend, filled by InitClientNetworkObject, and read by Get_SL_AutoUpdate as the prefix of
    ''' the remote object URL.
    ''' </summary>
    Friend Shared sRemotePath As String
    Public Enum eBranchLevel
        Headquarter = 1
        Branch = 2
        Subsidiary = 3
    End Enum
    Public Enum eLanguage
        Chinese_Traditional = 1
        Chinese_Simplified = 2
        English = 3
    End Enum
    Public Enum eFormUIDataVersion
        Updated = 1
        WaitingUpdate = 2
    End Enum
    Public Enum eFormEditState
        ADD = 1
        EDIT = 2
        VIEW = 3
    End Enum
    Public Shared LanguageMode As eLanguage
    Public Shared iDataRefreshInterval As Integer = 1000
    Public Shared oDDI_DT_Prescription_DosageCode As DataTable
    Public Shared oDDI_DT_Prescription_DayCode As DataTable
    Public Shared oDDI_DT_Prescription_InsCode As DataTable

    Public Const sReportLicense As String = "<REPORT_LICENSE_KEY>"
    Public Shared sApplicationPath As String
    ''' <summary>
    ''' A folder name only, not a full path; it defaults to "Temp".
    ''' </summary>
    Public Shared sTempFolderName As String = "Temp"
    Public Shared sCardReaderDeviceHandle As String


    Public Shared oNetworkUpdateTime As DateTime
    Public Shared sAutoUpdatePath As String
End Class
