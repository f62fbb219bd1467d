Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Watches the X display the programs run on and keeps every text that any of their windows is
''' given (Mono names each control's X window after its Text), so a test reads the status panel,
''' the buttons and the dialogs as a person would read the screen, even in a window that closes at
''' once.
''' </summary>
Public NotInheritable Class XWatch
    Implements IDisposable

    ''' <summary>
    ''' The shape of an Xlib error handler; returning 0 lets the failed request pass.
    ''' </summary>
    Private Delegate Function XErrorHandler(ByVal oDisplay As IntPtr, ByVal oError As IntPtr) As Integer
    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(ByVal sName As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XCloseDisplay(ByVal oDisplay As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XDefaultRootWindow(ByVal oDisplay As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSelectInput(ByVal oDisplay As IntPtr, ByVal oWindow As IntPtr, ByVal lMask As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XPending(ByVal oDisplay As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XNextEvent(ByVal oDisplay As IntPtr, ByVal oEvent As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XFetchName(ByVal oDisplay As IntPtr, ByVal oWindow As IntPtr, ByRef oName As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XQueryTree(ByVal oDisplay As IntPtr, ByVal oWindow As IntPtr, ByRef oRoot As IntPtr, ByRef oParent As IntPtr, ByRef oChildren As IntPtr, ByRef iCount As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XFree(ByVal oData As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XGetGeometry(ByVal oDisplay As IntPtr, ByVal oWindow As IntPtr, ByRef oRoot As IntPtr, ByRef iX As Integer, ByRef iY As Integer, ByRef iWidth As Integer, ByRef iHeight As Integer, ByRef iBorder As Integer, ByRef iDepth As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XGetImage(ByVal oDisplay As IntPtr, ByVal oWindow As IntPtr, ByVal iX As Integer, ByVal iY As Integer, ByVal iWidth As Integer, ByVal iHeight As Integer, ByVal lPlanes As IntPtr, ByVal iFormat As Integer) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XGetPixel(ByVal oImage As IntPtr, ByVal iX As Integer, ByVal iY As Integer) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSetErrorHandler(ByVal oHandler As XErrorHandler) As IntPtr
    End Function

    Private Const CreateNotify As Integer = 16
    Private Const DestroyNotify As Integer = 17
    Private Const PropertyNotify As Integer = 28
    Private Shared ReadOnly WatchMask As New IntPtr((1 << 19) Or (1 << 22)) ' SubstructureNotify, PropertyChange
    ''' <summary>
    ''' Kept in a shared field so the delegate stays alive for as long as Xlib holds a pointer to
    ''' it.
    ''' </summary>
    Private Shared ReadOnly IgnoreErrors As XErrorHandler = Function(d, e) 0

    Private ReadOnly oDisplay As IntPtr
    Private ReadOnly oThread As Thread
    Private ReadOnly oLock As New Object
    Private ReadOnly olsTexts As New List(Of String)
    ''' <summary>
    ''' oNames holds only the windows still open with their latest name, for WindowNamed; olsTexts
    ''' keeps every name ever read, even of closed windows, for Seen.
    ''' </summary>
    Private ReadOnly oNames As New Dictionary(Of IntPtr, String)
    ''' <summary>
    ''' Set by Dispose and read by the Run loop on the watcher thread.
    ''' </summary>
    Private bStop As Boolean

    Public Sub New()
        ' Set before any window is touched, because a window can close between being reported and
        ' being queried, and the default Xlib handler ends the process on such an error.
        XSetErrorHandler(IgnoreErrors)
        ' A null name makes Xlib use the DISPLAY environment variable.
        oDisplay = XOpenDisplay(IntPtr.Zero)
        If oDisplay = IntPtr.Zero Then Throw New InvalidOperationException("No X display (set DISPLAY)")
        ' Walks the windows that already exist; windows made later arrive as CreateNotify events
        ' on their parent.
        Watch(XDefaultRootWindow(oDisplay))
        oThread = New Thread(AddressOf Run) With {.IsBackground = True}
        oThread.Start()
    End Sub

    Private Sub Watch(ByVal oWindow As IntPtr)
        ' Events are selected before the name and children are read, so a change made in between
        ' still arrives as an event.
        XSelectInput(oDisplay, oWindow, WatchMask)
        Fetch(oWindow)
        Dim oRoot, oParent, oChildren As IntPtr
        Dim iCount As Integer
        ' XQueryTree returns non-zero on success, and the child array it allocates is freed with
        ' XFree.
        If XQueryTree(oDisplay, oWindow, oRoot, oParent, oChildren, iCount) <> 0 AndAlso oChildren <> IntPtr.Zero Then
            For i As Integer = 0 To iCount - 1
                Watch(Marshal.ReadIntPtr(oChildren, i * IntPtr.Size))
            Next
            XFree(oChildren)
        End If
    End Sub

    Private Sub Fetch(ByVal oWindow As IntPtr)
        Dim oName As IntPtr
        ' XFetchName returns 0 when the window has no name, and then nothing is recorded.
        If XFetchName(oDisplay, oWindow, oName) = 0 OrElse oName = IntPtr.Zero Then Return
        Dim sName As String = Marshal.PtrToStringAnsi(oName)
        XFree(oName)
        SyncLock oLock
            ' Writing to a window again replaces its name, while olsTexts keeps appending, repeats
            ' included.
            oNames(oWindow) = sName
            olsTexts.Add(sName)
        End SyncLock
    End Sub

    Private Sub Run()
        ' 192 bytes is the size of an XEvent union on 64-bit Xlib (24 longs); the buffer is reused
        ' for every event.
        Dim oEvent As IntPtr = Marshal.AllocHGlobal(192)
        Do Until bStop
            ' XPending does not block, unlike XNextEvent, so the loop can notice bStop within
            ' about a millisecond.
            If XPending(oDisplay) = 0 Then
                Thread.Sleep(1)
                Continue Do
            End If
            XNextEvent(oDisplay, oEvent)
            ' The event type is the first int of every XEvent.
            Select Case Marshal.ReadInt32(oEvent)
                Case CreateNotify
                    ' In the 64-bit XCreateWindowEvent the new window sits at offset 40, after
                    ' type, serial, send_event, display and parent.
                    Watch(Marshal.ReadIntPtr(oEvent, 40))
                Case PropertyNotify
                    ' In XPropertyEvent the window is at offset 32. Any property change triggers a
                    ' re-read, so the same name can be added again.
                    Fetch(Marshal.ReadIntPtr(oEvent, 32))
                Case DestroyNotify
                    SyncLock oLock
                        ' The destroyed window is at offset 40; it leaves oNames, but its texts
                        ' stay in olsTexts.
                        oNames.Remove(Marshal.ReadIntPtr(oEvent, 40))
                    End SyncLock
            End Select
        Loop
        ' After construction only this thread uses oDisplay, so it closes the display itself once
        ' the loop ends.
        Marshal.FreeHGlobal(oEvent)
        XCloseDisplay(oDisplay)
    End Sub

    ''' <summary>Whether any window has shown a text holding sPart.</summary>
    Public Function Seen(ByVal sPart As String) As Boolean
        SyncLock oLock
            ' A substring match, so a text needs only to contain sPart.
            Return olsTexts.Exists(Function(s) s.Contains(sPart))
        End SyncLock
    End Function

    ''' <summary>
    ''' Polls Seen every 50 ms and returns False at the deadline instead of throwing, so the caller
    ''' can assert with its own message.
    ''' </summary>
    Public Function WaitFor(ByVal sPart As String, Optional ByVal iSeconds As Integer = 60) As Boolean
        Dim oEnd As Date = Date.Now.AddSeconds(iSeconds)
        Do Until Seen(sPart)
            If Date.Now > oEnd Then Return False
            Thread.Sleep(50)
        Loop
        Return True
    End Function

    ''' <summary>The open window whose text is sText (a button, a dialog), waiting for it to appear.</summary>
    Public Function WindowNamed(ByVal sText As String, Optional ByVal iSeconds As Integer = 60) As IntPtr
        Dim oEnd As Date = Date.Now.AddSeconds(iSeconds)
        Do
            SyncLock oLock
                For Each oPair As KeyValuePair(Of IntPtr, String) In oNames
                    ' Unlike Seen, this needs an exact match; if several open windows share the
                    ' text, the first in the dictionary is taken.
                    If oPair.Value = sText Then Return oPair.Key
                Next
            End SyncLock
            ' Throws instead of returning, since the callers cannot go on without a window.
            If Date.Now > oEnd Then Throw New TimeoutException("No window named " & sText)
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>Clicks the open window whose text is sText, as a user would with the mouse.</summary>
    Public Sub Click(ByVal sText As String)
        Dim oWindow As IntPtr = WindowNamed(sText)
        Thread.Sleep(300)
        ' xdotool moves the pointer to 5,5 inside the window, given by its decimal id, and clicks
        ' button 1.
        Using oTool As Process = Process.Start(New ProcessStartInfo("xdotool", String.Format("mousemove --window {0} 5 5 click 1", oWindow.ToInt64())) With {.UseShellExecute = False})
            oTool.WaitForExit()
        End Using
    End Sub

    ''' <summary>
    ''' Whether the open progress bar named sText is filled to its right end, read from the screen:
    ''' a pixel at its right end has the colour of the filled blocks (the highlight colour).
    ''' </summary>
    Public Function ProgressBarFull(ByVal sText As String) As Boolean
        Dim oWindow As IntPtr = WindowNamed(sText)
        ' A separate connection is opened because oDisplay belongs to the watcher thread.
        Dim oScreen As IntPtr = XOpenDisplay(IntPtr.Zero)
        Try
            Dim oRoot As IntPtr
            Dim iX, iY, iWidth, iHeight, iBorder, iDepth As Integer
            XGetGeometry(oScreen, oWindow, oRoot, iX, iY, iWidth, iHeight, iBorder, iDepth)
            ' A plane mask of all ones requests every bit plane of the pixels.
            Dim oImage As IntPtr = XGetImage(oScreen, oWindow, 0, 0, iWidth, iHeight, New IntPtr(-1), 2) ' ZPixmap
            ' Alpha is masked off, so the comparison holds where a pixel value is 0xRRGGBB, as on
            ' a 24-bit TrueColor display.
            Dim lFilled As Long = Drawing.SystemColors.Highlight.ToArgb() And &HFFFFFF
            ' Two points at mid-height are tested, 6 and 8 pixels from the right edge; for a bar
            ' 200 wide these are x 194 and 192, and either one matching counts as full.
            Dim bFull As Boolean = XGetPixel(oImage, iWidth - 6, iHeight \ 2).ToInt64() = lFilled OrElse XGetPixel(oImage, iWidth - 8, iHeight \ 2).ToInt64() = lFilled
            XFree(oImage)
            Return bFull
        Finally
            XCloseDisplay(oScreen)
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        bStop = True
        ' Join returns only after Run has freed its event buffer and closed the display.
        oThread.Join()
    End Sub
End Class
