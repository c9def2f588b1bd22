' The built program, run as a process of its own, ends when its window is closed. The
' window is closed as a window manager would: X's WM_DELETE_WINDOW message sent to it.
Public Class CloseTest
    ''' <summary>
    ''' The X calls go straight to libX11, so the test needs a running X server; a null name opens
    ''' the display that the DISPLAY environment variable names.
    ''' </summary>
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal display As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal xevent As Long()) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    ' The top-level windows titled velnoZo; this test run's own frmMain windows are among them.
    Private Shared Function MainWindows(ByVal display As IntPtr) As List(Of IntPtr)
        Dim root, parent, children As IntPtr
        Dim count As Integer
        ' The root window's direct children are the top-level windows; children points to an array
        ' of count window handles, which is read one pointer width at a time.
        XQueryTree(display, XDefaultRootWindow(display), root, parent, children, count)
        Dim found As New List(Of IntPtr)
        For i As Integer = 0 To count - 1
            Dim window As IntPtr = Marshal.ReadIntPtr(children, i * IntPtr.Size)
            Dim name As IntPtr
            ' XFetchName returns zero for a window that has no name, and the name is read only
            ' when the call succeeds, so untitled windows are skipped.
            If XFetchName(display, window, name) <> 0 AndAlso Marshal.PtrToStringAnsi(name) = "velnoZo" Then found.Add(window)
        Next
        Return found
    End Function

    <Fact>
    Public Sub ClosingTheWindow_EndsTheProgram()
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' Windows with this title that are already open are noted first, so the window the new
        ' process opens can be found by difference.
        Dim before As List(Of IntPtr) = MainWindows(display)
        Dim start As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "velnoZo.exe") & """")
        start.UseShellExecute = False
        start.RedirectStandardInput = True
        start.RedirectStandardOutput = True
        Using program As Process = Process.Start(start)
            Try
                ' WriteLog puts a time before the source, so only the end of the line is checked;
                ' reading the line also waits until the program is up.
                Assert.EndsWith("velnoZo: Program Started", program.StandardOutput.ReadLine())
                Dim window As IntPtr = IntPtr.Zero
                ' Polls 50 times, 100 ms apart, for about five seconds; if no new window shows up,
                ' window stays zero.
                For tries As Integer = 1 To 50
                    window = MainWindows(display).Except(before).FirstOrDefault()
                    If window <> IntPtr.Zero Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                ' A ClientMessage XEvent as 24 longs: type 33, display, window, WM_PROTOCOLS, format 32, then WM_DELETE_WINDOW.
                Dim xevent(23) As Long
                ' Each field takes one 8-byte slot, as in the 64-bit structure layout; slots 1 and
                ' 2, serial and send_event, stay zero.
                xevent(0) = 33
                xevent(3) = display.ToInt64
                xevent(4) = window.ToInt64
                xevent(5) = XInternAtom(display, "WM_PROTOCOLS", False).ToInt64
                xevent(6) = 32
                xevent(7) = XInternAtom(display, "WM_DELETE_WINDOW", False).ToInt64
                ' With propagate off and an empty mask, the event goes to the client that created
                ' the window, which is the program itself.
                XSendEvent(display, window, False, IntPtr.Zero, xevent)
                ' Xlib buffers requests, so without the flush the event might not be sent before
                ' the wait below starts.
                XFlush(display)
                Assert.True(program.WaitForExit(20000))
                Assert.Equal(0, program.ExitCode)
            Finally
                ' Kills the program if a check failed while it was still running, so it does not
                ' outlive the test.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
