Imports System.IO
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports WeltaVia.ClinicClientUpdate

''' <summary>The client's shared helpers, run in the test's own process with the application path in a new folder.</summary>
Public Class SharedFuncTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own watcher on the X
    ''' display, which Dispose ends.
    ''' </summary>
    Private ReadOnly oScreen As New XWatch
    ''' <summary>
    ''' Ten bytes of known content, so a file written from them can be compared byte for byte.
    ''' </summary>
    Private ReadOnly abFile As Byte() = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10}

    Public Sub New()
        ' A new application folder per test means the Temp folder under it starts empty or absent.
        AutoUpdateVar.sApplicationPath = ProgramRun.NewFolder()
    End Sub

    Private Function TempFile(ByVal sName As String) As String
        Return Path.Combine(AutoUpdateVar.sApplicationPath, "Temp", sName)
    End Function

    <Fact>
    Public Sub FileSaveAsSavesTheWholeArrayUnderTheChosenName()
        Dim sFolder As String = ProgramRun.NewFolder()
        Using oDialog As New SaveFileDialog With {.InitialDirectory = sFolder}
            ' FileSaveAs shows the dialog and blocks until it closes, so the click must come from
            ' another task; Click waits up to 60 seconds for a window named "Save".
            Dim oClick As Task = Task.Run(Sub() oScreen.Click("Save"))
            SharedFunc.FileSaveAs("Report.pdf", abFile, oDialog)
            ' Waiting after FileSaveAs returns rethrows any error from the click, such as a
            ' TimeoutException when no Save button appeared.
            oClick.Wait()
        End Using
        Assert.Equal(abFile, File.ReadAllBytes(Path.Combine(sFolder, "Report.pdf")))
    End Sub

    ''' <summary>
    ''' This machine has no application that opens files (no xdg-open), and Mono looks for one only
    ''' once a process, so FileView takes its other branch here.
    ''' </summary>
    <Fact>
    Public Sub FileViewWithoutApplicationRemovesTheFileAndWarns()
        ' This clicks OK on the warning FileView shows when no application opens the file.
        Dim oClick As Task = Task.Run(Sub() oScreen.Click("OK"))
        SharedFunc.FileView("Report.pdf", abFile)
        oClick.Wait()
        ' The Temp folder is created and kept even though the file in it is removed.
        Assert.True(Directory.Exists(Path.Combine(AutoUpdateVar.sApplicationPath, "Temp")))
        Assert.False(File.Exists(TempFile("Report.pdf")), "the file that no application opened was left")
    End Sub

    <Fact>
    Public Sub ClearTempFileEmptiesTemp()
        Directory.CreateDirectory(Path.Combine(AutoUpdateVar.sApplicationPath, "Temp"))
        File.WriteAllBytes(TempFile("a.pdf"), abFile)
        File.WriteAllBytes(TempFile("b.pdf"), abFile)
        ' A read-only file is included, so File_ClearTempFile must be able to remove read-only
        ' files as well.
        File.SetAttributes(TempFile("b.pdf"), FileAttributes.ReadOnly)
        SharedFunc.File_ClearTempFile()
        Assert.Empty(Directory.GetFiles(Path.Combine(AutoUpdateVar.sApplicationPath, "Temp")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        oScreen.Dispose()
    End Sub
End Class

''' <summary>The rules of the client's small helpers.</summary>
Public Class HelperRuleTests
    <Fact>
    Public Sub NumericPartKeepsDigitsAndPoints()
        ' Digits and the point are kept, so "Dose 12.5 mg" gives 12.5; text without digits gives
        ' 0.
        Assert.Equal(12.5, SharedFunc.GetNumericPartFromString("Dose 12.5 mg"))
        Assert.Equal(0, SharedFunc.GetNumericPartFromString("none"))
    End Sub

    <Fact>
    Public Sub MonthNameOnlyForMonthsOneToTwelve()
        Assert.Equal("Jan", SharedFunc.Get_MonthName("1"))
        Assert.Equal("Dec", SharedFunc.Get_MonthName("12"))
        ' Only the numbers 1 to 12 have names; an empty string, a month name and 13 all give "".
        Assert.Equal("", SharedFunc.Get_MonthName(""))
        Assert.Equal("", SharedFunc.Get_MonthName("May"))
        Assert.Equal("", SharedFunc.Get_MonthName("13"))
    End Sub

    <Fact>
    Public Sub DeletedRowsAreNotCounted()
        Dim oTable As New DataTable
        oTable.Columns.Add("A", GetType(Integer))
        For i As Integer = 1 To 3
            oTable.Rows.Add(i)
        Next
        ' AcceptChanges marks the rows Unchanged, so Delete only flags row 1 as Deleted and leaves
        ' it in Rows (Rows.Count stays 3). Deleting a row still in the Added state would remove it
        ' outright.
        oTable.AcceptChanges()
        oTable.Rows(1).Delete()
        Assert.Equal(2, SharedFunc.CountEffectiveRow(oTable))
    End Sub

    <Fact>
    Public Sub SingleRowTableCopiesTheRow()
        Dim oTable As New DataTable("Patient")
        oTable.Columns.Add("ID", GetType(Integer))
        oTable.Columns.Add("NAME", GetType(String))
        oTable.Rows.Add(1, "Chan")
        oTable.Rows.Add(2, "Wong")
        ' Index 1 is the second row, so the copy must hold 2 and its name, not the first row.
        Dim oSingle As DataTable = SharedFunc.CreateSingleRowTableFromRow(oTable.Rows(1))
        Assert.Equal("Patient", oSingle.TableName)
        Assert.Equal(1, oSingle.Rows.Count)
        Assert.Equal(New Object() {2, "Wong"}, oSingle.Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub FileNameIsThePartAfterTheLastBackslash()
        Assert.Equal("Report.pdf", AutoUpdateFunc.file_GetFileName("C:\Clinic\Temp\Report.pdf"))
        Assert.Equal("Report.pdf", AutoUpdateFunc.file_GetFileName("Report.pdf"))
        Assert.Equal("Report.pdf", SharedFunc.GetFileNameByPath("C:\Clinic\Temp\Report.pdf"))
        ' A path ending in a backslash has no name after it and gives "".
        Assert.Equal("", SharedFunc.GetFileNameByPath("C:\Clinic\Temp\"))
    End Sub

    <Fact>
    Public Sub AgeCountsOnlyBirthdaysThatHavePassed()
        Assert.Equal("30", SharedFunc.Get_AgeByDOB(Date.Today.AddYears(-30)))
        ' A birthday that falls tomorrow has not passed yet, so thirty years less one day still
        ' counts as 29.
        Assert.Equal("29", SharedFunc.Get_AgeByDOB(Date.Today.AddYears(-30).AddDays(1)))
    End Sub

    <Fact>
    Public Sub TrimDateSecondDropsTheSeconds()
        ' Only the seconds become zero; the 250 milliseconds stay.
        Assert.Equal(New DateTime(2026, 12, 15, 10, 20, 0, 250), SharedFunc.Trim_DateSecond(New DateTime(2026, 12, 15, 10, 20, 35, 250)))
    End Sub

    <Fact>
    Public Sub PostDebugMsgCreatesLogAndAppends()
        ' This class has no constructor of its own, so the test sets a new application path
        ' itself; the log goes under its Log folder.
        AutoUpdateVar.sApplicationPath = ProgramRun.NewFolder()
        AutoUpdateFunc.PostDebugMsg("{A1}", "first", "stack")
        AutoUpdateFunc.PostDebugMsg("{A2}", "second", "")
        Dim asLines As String() = File.ReadAllLines(Path.Combine(AutoUpdateVar.sApplicationPath, "Log", "AutoUpdateLog.txt"))
        Assert.Equal(2, asLines.Length)
        Assert.EndsWith(": {A1}_first_stack", asLines(0))
        ' Each line ends "id_message_stack", so an empty stack leaves a trailing underscore.
        Assert.EndsWith(": {A2}_second_", asLines(1))
    End Sub
End Class
