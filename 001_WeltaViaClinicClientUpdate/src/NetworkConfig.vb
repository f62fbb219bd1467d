''' <summary>
''' Typed view of Config\NetworkConfig.xml: the clinic server's address (ServerObject) and this
''' client's own (LocalObject).
''' </summary>
Public Class NetworkConfig
    Inherits DataSet

    ''' <summary>
    ''' Both tables are built by property initializers, so they exist before the constructor adds
    ''' them to Tables, and each NetworkConfig owns its own pair.
    ''' </summary>
    Public ReadOnly Property ServerObject As New ServerObjectDataTable
    Public ReadOnly Property LocalObject As New LocalObjectDataTable

    Public Sub New()
        ' ReadXml matches XML elements to tables by name, so the names "ServerObject" and
        ' "LocalObject" given to the tables below must stay as they are.
        DataSetName = "NetworkConfig"
        [Namespace] = "http://tempuri.org/NetworkConfig.xsd"
        Tables.Add(ServerObject)
        Tables.Add(LocalObject)
    End Sub

    Public Class ServerObjectDataTable
        Inherits DataTable

        ''' <summary>
        ''' Column initializers run after MyBase.New, so the columns join the already named table in
        ''' declaration order. Ports are kept as text, so a reader must convert them before using
        ''' them as numbers.
        ''' </summary>
        Public ReadOnly Property ProtocolColumn As DataColumn = Columns.Add("Protocol", GetType(String))
        Public ReadOnly Property IPColumn As DataColumn = Columns.Add("IP", GetType(String))
        Public ReadOnly Property RemotePortColumn As DataColumn = Columns.Add("RemotePort", GetType(String))
        Public ReadOnly Property ListenPortColumn As DataColumn = Columns.Add("ListenPort", GetType(String))

        Public Sub New()
            MyBase.New("ServerObject")
        End Sub
    End Class

    Public Class LocalObjectDataTable
        Inherits DataTable

        ''' <summary>
        ''' The client's own address and port are text as well.
        ''' </summary>
        Public ReadOnly Property ClientIPColumn As DataColumn = Columns.Add("ClientIP", GetType(String))
        Public ReadOnly Property ClientPortColumn As DataColumn = Columns.Add("ClientPort", GetType(String))

        Public Sub New()
            MyBase.New("LocalObject")
        End Sub
    End Class
End Class
