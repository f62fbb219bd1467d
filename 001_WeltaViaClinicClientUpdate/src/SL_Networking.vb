Imports System.Net.Sockets
Imports System.IO

Public Class SL_Networking

    ''The following code snap is UI and SL shared 
    Public Shared Function SendAndReturnMessageOnServer(ByVal sMessage As String) As String

        Dim sResult As String = Nothing
        Dim client As TcpClient = Nothing
        Try
            Dim iServerPort As Int32 = Int32.Parse(AutoUpdateVar.sServerListenPort)
            client = New TcpClient(AutoUpdateVar.sServerIP, iServerPort)
            ' Client start 
            Dim oBin As [Byte]() = System.Text.Encoding.ASCII.GetBytes(sMessage)

            Dim stm As NetworkStream = client.GetStream()
            stm.Write(oBin, 0, oBin.Length)

            ' Read the Tcp Server Response Bytes. 
            Dim aReturn As New List(Of [Byte]())

            Dim iReadByte As Int32 = 0
            ' Each read uses a fresh 1025-byte buffer, since 1024 is the upper bound. Partial
            ' reads are trimmed so only received bytes are kept. The loop ends only when Read
            ' returns 0, and that last pass adds an empty chunk that contributes nothing to the
            ' result.
            Do
                oBin = New [Byte](1024) {}
                iReadByte = stm.Read(oBin, 0, oBin.Length)
                If iReadByte <> oBin.Length Then
                    oBin = TrimByte(oBin, iReadByte)
                End If
                aReturn.Add(oBin)
            Loop While iReadByte > 0

            sResult = System.Text.Encoding.ASCII.GetString(CombineByteListToByteArray(aReturn))
            ' Close everything.
            stm.Close()
            client.Close()
        Catch e As ArgumentNullException
            Console.WriteLine("ArgumentNullException: {0}", e)
        Catch e As SocketException
            Console.WriteLine("SocketException: {0}", e)
        Finally
            ' Closes the socket on the exception paths, which skip the Close calls above.
            If client IsNot Nothing Then client.Close()
        End Try

        Return sResult
    End Function
    ''' <summary>
    ''' Returns a new array holding the first iBytesize bytes of oByte; a size of 0 gives an empty
    ''' array.
    ''' </summary>
    Private Shared Function TrimByte(ByVal oByte() As Byte, ByVal iBytesize As Integer) As Byte()
        Dim oReturn(iBytesize - 1) As Byte
        Buffer.BlockCopy(oByte, 0, oReturn, 0, iBytesize)
        Return oReturn
    End Function
    ''' <summary>
    ''' Sums all chunk lengths first to size the result, then copies the chunks back to back in list
    ''' order. For example, chunks of 1025 and 300 bytes give 1325 bytes, with the second chunk
    ''' starting at offset 1025.
    ''' </summary>
    Private Shared Function CombineByteListToByteArray(ByVal oByteArrayList As List(Of Byte())) As Byte()
        Dim lBytesize As Int64 = 0
        For Each oByte As [Byte]() In oByteArrayList
            lBytesize = lBytesize + oByte.Length
        Next
        Dim oReturnArr(lBytesize - 1) As Byte
        Dim lPackNow As Long = 0
        For Each oByte As [Byte]() In oByteArrayList
            Buffer.BlockCopy(oByte, 0, oReturnArr, CInt(lPackNow), oByte.Length)
            lPackNow = lPackNow + oByte.Length
        Next
        Return oReturnArr
    End Function
    ''The above is UI and SL shared 
    Public Shared Sub GetUpdateFileFromServer(ByVal sServerFilePath As String, ByVal sClientFilePath As String, ByVal iSize As Integer)
        Dim client As TcpClient = Nothing
        Dim newFile As System.IO.FileStream = Nothing
        Try
            client = New TcpClient(AutoUpdateVar.sServerIP, 5005)

            ' Client start 

            Dim oBin As [Byte]() = System.Text.Encoding.ASCII.GetBytes(sServerFilePath)

            ' Get a client stream for reading and writing. 
            Dim stm As NetworkStream = client.GetStream()

            ' Send the message to the connected TcpServer.
            stm.Write(oBin, 0, oBin.Length)

            Dim aReturn As New List(Of [Byte]())
            Dim iReadByte As Int32 = 0
            Dim iTotalRead As Int32 = 0

            ' Reads 257-byte chunks until iTotalRead reaches iSize or the server closes. If the
            ' server sends exactly 600 bytes and the reads fill, the chunks are 257, 257 and 86
            ' bytes.
            Do
                oBin = New [Byte](256) {}
                iReadByte = stm.Read(oBin, 0, oBin.Length)
                iTotalRead = iTotalRead + iReadByte
                If iReadByte <> oBin.Length Then
                    oBin = TrimByte(oBin, iReadByte)
                End If
                aReturn.Add(oBin)
            Loop While iTotalRead < iSize And iReadByte > 0
            ' A short transfer raises an IOException that the Catch blocks below do not handle, so
            ' no local file is created and the caller receives the error.
            If iTotalRead < iSize Then
                Throw New IOException(String.Format("The server closed the connection after {0} of {1} bytes of {2}", iTotalRead, iSize, sServerFilePath))
            End If
            Dim oAllByte As Byte() = CombineByteListToByteArray(aReturn)
            newFile = New System.IO.FileStream(sClientFilePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            newFile.Write(oAllByte, 0, oAllByte.Length)
            newFile.Flush()
            newFile.Close()
            ' Close everything.
            stm.Close()
            client.Close()
        Catch e As ArgumentNullException
            Console.WriteLine("ArgumentNullException: {0}", e)
            ' Unlike SendAndReturnMessageOnServer, logged errors are rethrown so the caller learns
            ' that the download failed.
            Throw
        Catch e As SocketException
            Console.WriteLine("SocketException: {0}", e)
            Throw
        Finally
            ' Releases the file and the socket even when the short-transfer IOException or a
            ' rethrown error leaves the Try early.
            If newFile IsNot Nothing Then newFile.Close()
            If client IsNot Nothing Then client.Close()
        End Try
    End Sub
End Class
