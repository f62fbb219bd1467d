Imports System.IO
Imports System.Text.RegularExpressions
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' A sample clinic server made by samples/make-server.sh in a new folder, and the server updater
''' started on it as the README starts it.
''' </summary>
Public NotInheritable Class ServerRun
    Implements IDisposable

    ''' <summary>The folder that the FTP server of .ci/services serves.</summary>
    Public Const FtpFolder As String = "/srv/clinic-ftp"
    Public ReadOnly Folder As String = Path.Combine(ProgramRun.NewFolder(), "server")
    Public ReadOnly Run As ProgramRun

    Public Sub New()
        ProgramRun.RunScript("samples/make-server.sh", Folder)
        Run = New ProgramRun(Folder)
    End Sub

    ''' <summary>Builds the sample patch of this server into the folder (samples/make-patch.sh).</summary>
    Public Sub MakePatch(ByVal sFolder As String)
        ProgramRun.RunScript("samples/make-patch.sh", Folder, sFolder)
    End Sub

    Public Sub Start(Optional ByVal sServerPath As String = Nothing)
        Run.Start("PelteBex.exe", If(sServerPath, Folder))
    End Sub

    Public Function FilePath(ByVal sRelative As String) As String
        Return Run.FilePath(sRelative)
    End Function

    ''' <summary>Sets the element of one of the server's XML files to the value.</summary>
    Public Sub SetXml(ByVal sFile As String, ByVal sElement As String, ByVal sValue As String)
        Dim sPath As String = FilePath(sFile)
        File.WriteAllText(sPath, Regex.Replace(File.ReadAllText(sPath), String.Format("<{0}>.*</{0}>", sElement), String.Format("<{0}>{1}</{0}>", sElement, sValue)))
    End Sub

    ''' <summary>The rows of a query on the server's CLINIC.DB, each as its values joined by "|".</summary>
    Public Function Query(ByVal sSQL As String, ByVal ParamArray aoParameters() As Object) As List(Of String)
        Dim oBuilder As New FbConnectionStringBuilder With {.DataSource = "127.0.0.1", .Port = 3050, .Database = FilePath("Database/CLINIC.DB"),
            .UserID = PelteBex.AppVar.sSysDBConnUserID, .Password = Setting(Folder, "SysDBConnUserPW"), .Charset = "UNICODE_FSS", .Pooling = False}
        Dim olsRows As New List(Of String)
        Using oConnection As New FbConnection(oBuilder.ToString())
            oConnection.Open()
            Using oCommand As New FbCommand(sSQL, oConnection)
                For i As Integer = 0 To aoParameters.Length - 1
                    oCommand.Parameters.AddWithValue("@p" & i, aoParameters(i))
                Next
                Using oReader As FbDataReader = oCommand.ExecuteReader()
                    While oReader.Read()
                        Dim asValues(oReader.FieldCount - 1) As String
                        For i As Integer = 0 To oReader.FieldCount - 1
                            asValues(i) = oReader.GetValue(i).ToString().Trim()
                        Next
                        olsRows.Add(String.Join("|", asValues))
                    End While
                End Using
            End Using
        End Using
        Return olsRows
    End Function

    ''' <summary>
    ''' The server's files with a hash of their content, but for those an update run makes: the
    ''' databases (checked by query), the downloaded patch, the seed, the backup and the log.
    ''' </summary>
    Public Function Files() As List(Of String)
        Return ProgramRun.Snapshot(Folder).FindAll(Function(s) Not {"/Database/", "/Autoupdate/", "/Seed/", "/Backup/", "/Log/"}.Any(Function(f) s.StartsWith(f)))
    End Function

    ''' <summary>The setting sKey of the server updater in the folder (its PelteBex.exe.config).</summary>
    Public Shared Function Setting(ByVal sFolder As String, ByVal sKey As String) As String
        Return ConfigurationManager.OpenExeConfiguration(Path.Combine(sFolder, "PelteBex.exe")).AppSettings.Settings(sKey).Value
    End Function

    Public Function HasTable(ByVal sTable As String) As Boolean
        Return Query("SELECT 1 FROM RDB$RELATIONS WHERE RDB$RELATION_NAME = @p0", sTable).Count > 0
    End Function

    ''' <summary>Ends the updater and what it started from the server folder.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run.Dispose()
        Process.Start("pkill", "-f " & Folder).WaitForExit()
    End Sub
End Class
