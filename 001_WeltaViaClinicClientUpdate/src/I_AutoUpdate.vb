Namespace Common
    ''' <summary>
    ''' The clinic server's auto-update object, reached over .NET Remoting at
    ''' {Protocol}://{IP}:{RemotePort}/SL_AutoUpdate (see AutoUpdateFunc.Get_SL_AutoUpdate).
    ''' </summary>
    Public Interface I_AutoUpdate
        Function GetClientVersion() As String
        Function GetUpdateSeedFileStructure() As ClientFileStructure
        Function GetUpdateFile(ByVal sFilePath As String) As Byte()
    End Interface
End Namespace
