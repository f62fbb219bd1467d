''' <summary>
''' Collects shared helpers for dates, numeric text, DataTable rows, file names and viewing files
''' from bytes. FileView writes the bytes into a temp folder under the application path, marks the
''' copy read-only and opens it with its associated program. ProcessExited is attached to that
''' process and deletes the copy when the program exits, while File_ClearTempFile removes leftovers.
''' The temp folder path comes from AutoUpdateVar values, and user warnings go through
''' AutoUpdateFunc.
''' </summary>
Public Class SharedFunc
    Public Shared Function Trim_DateSecond(ByVal dtDate As DateTime) As DateTime
        ' Subtracts only the seconds component, so milliseconds remain; 10:15:42.500 becomes
        ' 10:15:00.500.
        Return dtDate.AddSeconds(dtDate.Second * -1)
    End Function
    ''' <summary>
    ''' Keeps only digits and dots, then parses the result. For example, "Rs 1,234.5" becomes
    ''' "1234.5" and returns 1234.5 as a Double. "1.2.3" or text with no digits fails to parse and
    ''' returns the Integer 0, so callers receive an Object of either type.
    ''' </summary>
    Public Shared Function GetNumericPartFromString(ByVal sText As String) As Object
        Dim oLock As New Object
        SyncLock oLock
            Dim dNumber As Double
            Dim cArrText() As Char = sText.ToCharArray
            Dim sCharS As String
            Dim oStrBuilder As New Text.StringBuilder
            For i As Integer = 0 To cArrText.Length - 1
                sCharS = cArrText(i).ToString
                If Text.RegularExpressions.Regex.IsMatch(sCharS, "^[0-9.]$") Then
                    oStrBuilder.Append(sCharS)
                End If
            Next
            If Double.TryParse(oStrBuilder.ToString, dNumber) Then
                Return dNumber
            Else
                Return 0
            End If
        End SyncLock
    End Function
    Public Shared Function CreateSingleRowTableFromRow(ByVal oRW As DataRow) As DataTable
        ' Clone copies the columns and constraints but no rows, so the new table starts empty with
        ' the same schema.
        Dim oItemTBL As DataTable = oRW.Table.Clone
        oItemTBL.AcceptChanges()
        Dim oTargetRW As DataRow = oItemTBL.NewRow
        For Each oDC As DataColumn In oItemTBL.Columns
            ' Copies each value by column name. The new row is added in the Added state because no
            ' AcceptChanges call follows it.
            oTargetRW(oDC.ColumnName) = oRW(oDC.ColumnName)
        Next
        oItemTBL.Rows.Add(oTargetRW)
        Return oItemTBL
    End Function
    Public Shared Function Get_AgeByDOB(ByVal dDOB As Date) As String
        ' DateDiff counts month boundaries crossed. One month is removed when today's day of month
        ' is before the birth day, and integer division by 12 gives completed years. For someone
        ' born on the 20th, checked on the 10th of the same month 24 years later, this is 288 - 1
        ' = 287, and 287 \ 12 = 23.
        Return ((DateDiff(DateInterval.Month, dDOB, DateTime.Now) - If(DateTime.Now.Day < dDOB.Day, 1, 0)) \ 12).ToString
    End Function
    Public Shared Function Get_MonthName(ByVal sMonth As String) As String
        Dim sMonthName As String = ""
        ' Empty or non-numeric input returns "". Numbers outside 1 to 12 also fall through the
        ' Select and return "".
        If sMonth = "" Or Not IsNumeric(sMonth) Then
            Return sMonthName
        End If
        ' CInt rounds numeric text, so "03" gives 3 and "2.6" gives 3, both returning "Mar".
        Dim iMonth As Integer = CInt(sMonth)
        Select Case iMonth
            Case 1
                sMonthName = "Jan"
            Case 2
                sMonthName = "Feb"
            Case 3
                sMonthName = "Mar"
            Case 4
                sMonthName = "Apr"
            Case 5
                sMonthName = "May"
            Case 6
                sMonthName = "Jun"
            Case 7
                sMonthName = "Jul"
            Case 8
                sMonthName = "Aug"
            Case 9
                sMonthName = "Sep"
            Case 10
                sMonthName = "Oct"
            Case 11
                sMonthName = "Nov"
            Case 12
                sMonthName = "Dec"
        End Select

        Return sMonthName
    End Function
    ''' <summary>
    ''' Counts rows that are still live. Rows marked Deleted remain in the Rows collection until
    ''' AcceptChanges, so Rows.Count alone would include them.
    ''' </summary>
    Public Shared Function CountEffectiveRow(ByVal oDT As DataTable) As Integer
        Dim oLock As New Object
        SyncLock oLock
            Dim iReturn As Integer = 0
            For Each oRW As DataRow In oDT.Rows
                If Not oRW.RowState = DataRowState.Deleted And _
                Not oRW.RowState = DataRowState.Detached Then
                    iReturn = iReturn + 1
                End If
            Next
            Return iReturn
        End SyncLock
    End Function
    Public Shared Function GetFileNameByPath(ByVal sFilePath As String) As String
        ' Returns the text after the last backslash. A path without a backslash is returned whole,
        ' and a trailing backslash yields "".
        Dim oStrArr As String() = sFilePath.Split("\"c)
        Dim sReturn As String = oStrArr(oStrArr.Length - 1)
        Return sReturn
    End Function
    Public Shared Sub FileView(ByVal sFileName As String, ByVal oFileBin As Array)
        Dim oProcess As New Process
        Dim sTempFolder As String = AutoUpdateVar.sApplicationPath & "\" & AutoUpdateVar.sTempFolderName & "\"
        Dim sTempFilePath As String = sTempFolder & sFileName
        If Not System.IO.Directory.Exists(sTempFolder) Then
            System.IO.Directory.CreateDirectory(sTempFolder)
        End If
        ' An existing copy is deleted first. If deletion fails, the copy is taken to be open in
        ' another program, and the method warns the user and stops without opening anything.
        If System.IO.File.Exists(sTempFilePath) Then
            Try
                System.IO.File.SetAttributes(sTempFilePath, IO.FileAttributes.Normal)
                System.IO.File.Delete(sTempFilePath)
            Catch ex As Exception
                AutoUpdateFunc.Show_Warning("The file is already opened, please close it first", "")
                Exit Sub
            End Try
        End If
        Dim hFile As New System.IO.FileStream(sTempFilePath, IO.FileMode.OpenOrCreate, IO.FileAccess.Write, IO.FileShare.ReadWrite)
        hFile.Write(oFileBin, 0, oFileBin.Length)
        hFile.Close()
        ' The copy is made read-only so that edits in the viewer are not saved back to it. Delete
        ' calls elsewhere first reset it to Normal because a read-only file cannot be deleted.
        IO.File.SetAttributes(sTempFilePath, IO.FileAttributes.ReadOnly)
        ' EnableRaisingEvents must be set for Exited to fire, which is what lets ProcessExited
        ' remove the temp copy.
        oProcess.EnableRaisingEvents = True
        oProcess.StartInfo.FileName = sTempFilePath
        Try

            AddHandler oProcess.Exited, AddressOf SharedFunc.ProcessExited
            oProcess.Start()
        Catch ex As System.ComponentModel.Win32Exception
            ' A Win32Exception here means there is no program to open the file, so the copy is
            ' removed at once because no Exited event will clean it up.
            System.IO.File.SetAttributes(sTempFilePath, IO.FileAttributes.Normal)
            System.IO.File.Delete(sTempFilePath)
            AutoUpdateFunc.Show_Warning("No associated application can be opened", "")
        Catch ex As UnauthorizedAccessException

        Catch ex As Exception
            AutoUpdateFunc.Show_Warning("System error, please contact sys admin", "")
        End Try
    End Sub
    ''' <summary>
    ''' Suggests sFileName in the dialog. On OK, the bytes are written to the chosen path, trimmed
    ''' of spaces, and FileMode.Create overwrites any existing file; on Cancel, nothing is written.
    ''' </summary>
    Public Shared Sub FileSaveAs(ByVal sFileName As String, ByVal oFileBin As Array, ByVal dlSaveAsFile As SaveFileDialog)
        dlSaveAsFile.FileName = sFileName
        If dlSaveAsFile.ShowDialog() = DialogResult.OK Then
            Dim oFLS As New System.IO.FileStream(dlSaveAsFile.FileName.Trim, IO.FileMode.Create)
            oFLS.Write(oFileBin, 0, oFileBin.Length)
            oFLS.Close()
        End If
    End Sub
    ''' <summary>
    ''' Runs when a viewer started by FileView exits. It clears the read-only flag and deletes the
    ''' temp copy, silently ignoring every failure, so a copy that is still locked stays until
    ''' File_ClearTempFile runs.
    ''' </summary>
    Friend Shared Sub ProcessExited(ByVal sender As Object, ByVal e As EventArgs)
        Dim oProcess As Process = CType(sender, Process)
        oProcess.Close()
        Try
            IO.File.SetAttributes(oProcess.StartInfo.FileName, IO.FileAttributes.Normal)
            System.IO.File.Delete(oProcess.StartInfo.FileName)
        Catch ex As System.IO.FileNotFoundException

        Catch ex As System.IO.IOException

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Releases the resources of the Process passed as sender; sender must be a Process or the cast
    ''' throws.
    ''' </summary>
    Friend Shared Sub FileProcessClose(ByVal sender As Object, ByVal e As EventArgs)
        Dim oProcess As Process = CType(sender, Process)
        oProcess.Close()
    End Sub
    Friend Shared Sub File_ClearTempFile()
        Dim sTempFolder As String = AutoUpdateVar.sApplicationPath & "\" & AutoUpdateVar.sTempFolderName & "\"
        If Not System.IO.Directory.Exists(sTempFolder) Then
            System.IO.Directory.CreateDirectory(sTempFolder)
        End If
        ' Lists the "Temp" subfolder of the application path, which is the same folder as
        ' sTempFolder only when sTempFolderName is "Temp".
        Dim sFiles() As String = IO.Directory.GetFiles(AutoUpdateVar.sApplicationPath & "\Temp")
        Dim sFilePath As String
        For i As Integer = 0 To sFiles.Length - 1
            sFilePath = sFiles(i)
            ' Each file is handled in its own Try, so a locked file is logged and the loop
            ' continues with the rest.
            Try
                IO.File.SetAttributes(sFilePath, IO.FileAttributes.Normal)
                System.IO.File.Delete(sFilePath)
            Catch ex As System.IO.IOException
                AutoUpdateFunc.PostDebugToFileOnly("{B87E2821-C31A-43ca-B97F-4157AA961AB4}", ex.Message)
            Catch ex As System.Exception
                AutoUpdateFunc.PostDebugToFileOnly("{B87E2821-C31A-43ca-B97F-4157AA961AB5}", ex.Message)
            End Try
        Next
    End Sub
End Class
