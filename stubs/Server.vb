' Stand-in for the home-automation server, which can't be had here: the connection (ServerApp,
' the program's hsapp) and the server itself (Server, the program's hs), working on the devices
' of devices.txt. Lines typed on standard input are changes that happen on the server.
Imports System.Threading

Public Class ServerApp
    Public ReadOnly Server As Server
    Private ReadOnly Callbacks As New List(Of KeyValuePair(Of Integer, Object))
    Private Reader As Thread

    ' Connecting reads the devices from devices.txt beside the built program.
    Public Sub New()
        Server = New Server(Me, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "devices.txt"))
    End Sub

    ' obj.HSEvent(type, parms) is called for every event whose type bit is in mask. The first
    ' registration starts reading the server-side changes from standard input.
    Public Sub RegisterEventCB(ByVal mask As Integer, ByVal obj As Object)
        SyncLock Callbacks
            Callbacks.Add(New KeyValuePair(Of Integer, Object)(mask, obj))
        End SyncLock
        If Reader Is Nothing Then
            Reader = New Thread(AddressOf ReadChanges)
            Reader.IsBackground = True
            Reader.Start()
        End If
    End Sub

    ' parms(0) is the event type.
    Friend Sub Raise(ByVal parms As Object())
        Dim registered As KeyValuePair(Of Integer, Object)()
        SyncLock Callbacks
            registered = Callbacks.ToArray()
        End SyncLock
        For Each cb In registered
            If (cb.Key And CInt(parms(0))) <> 0 Then cb.Value.HSEvent(parms(0), parms)
        Next
    End Sub

    Private Sub ReadChanges()
        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing
            Try
                Server.Apply(line)
            Catch ex As Exception
                Console.Error.WriteLine("skipped """ & line & """: " & ex.Message)
            End Try
            line = Console.ReadLine()
        Loop
    End Sub
End Class

Public Class Server
    Private ReadOnly App As ServerApp
    Private ReadOnly Devices As New List(Of Device)
    Private ReadOnly Started As Date = Now

    ' One device a line: ref|hc|dc|location|name|type|misc (hex)|dimmable|status|value|string|
    ' value names; lines starting with # are comments.
    Friend Sub New(ByVal app As ServerApp, ByVal dataFile As String)
        Me.App = app
        For Each line As String In File.ReadAllLines(dataFile)
            If line.Trim.Length > 0 AndAlso Not line.StartsWith("#") Then Devices.Add(New Device(line, Started))
        Next
    End Sub

    ' Applies one change typed on the server's console, then announces it:
    ' value CODE N, string CODE TEXT, status CODE N, zwave REF N, log SOURCE TEXT.
    Public Sub Apply(ByVal line As String)
        Dim words() As String = line.Trim.Split(New Char() {" "c}, 3)
        Dim dv As Device
        Select Case words(0)
            Case "value"
                dv = Known(ByCode(words(1)), words(1))
                Dim old As Integer = dv.value
                dv.SetValue(CInt(words(2)))
                App.Raise(New Object() {1024, dv.dc, dv.hc, dv.value, old})
            Case "string"
                dv = Known(ByCode(words(1)), words(1))
                dv.devString = words(2)
                App.Raise(New Object() {64, dv.hc & dv.dc, dv.devString})
            Case "status"
                dv = Known(ByCode(words(1)), words(1))
                dv.status = CInt(words(2))
                App.Raise(New Object() {2048, dv.dc, dv.hc, dv.status, 0, 0})
            Case "zwave"
                dv = Known(GetDeviceByRef(CInt(words(1))), words(1))
                dv.SetValue(CInt(words(2)))
                App.Raise(New Object() {512, dv.ref, dv.value})
            Case "log"
                WriteLog(words(1), words(2))
            Case Else
                Throw New ArgumentException("unknown command " & words(0))
        End Select
    End Sub

    Private Shared Function Known(ByVal dv As Device, ByVal name As String) As Device
        If dv Is Nothing Then Throw New ArgumentException("unknown device " & name)
        Return dv
    End Function

    Public Function GetDeviceEnumerator() As DeviceEnumerator
        Return New DeviceEnumerator(Devices)
    End Function

    ' Nothing when no device has that reference number.
    Public Function GetDeviceByRef(ByVal ref As Integer) As Device
        Return Devices.Find(Function(d) d.ref = ref)
    End Function

    ' A device's code is hc & dc; a name is its location, a space, then its name. -1 when none fits.
    Public Function GetDeviceRef(ByVal code As String) As Integer
        Dim dv As Device = ByCode(code)
        If dv Is Nothing Then Return -1
        Return dv.ref
    End Function

    Public Function GetDeviceRefByName(ByVal name As String) As Integer
        Dim dv As Device = ByName(name)
        If dv Is Nothing Then Return -1
        Return dv.ref
    End Function

    Public Function GetDeviceCode(ByVal name As String) As String
        Dim dv As Device = ByName(name)
        If dv Is Nothing Then Return ""
        Return dv.hc & dv.dc
    End Function

    Private Function ByCode(ByVal code As String) As Device
        Return Devices.Find(Function(d) String.Equals(d.hc & d.dc, code.Trim, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function ByName(ByVal name As String) As Device
        Return Devices.Find(Function(d) d.location & " " & d.Name = name)
    End Function

    Public Function DeviceStatus(ByVal code As String) As Integer
        Return ByCode(code).status
    End Function

    Public Function DeviceValue(ByVal code As String) As Integer
        Return ByCode(code).value
    End Function

    Public Function DeviceStringByName(ByVal name As String) As String
        Return ByName(name).devString
    End Function

    Public Function DeviceLastChange(ByVal code As String) As Date
        Return ByCode(code).lastChange
    End Function

    ' Whole minutes since the last change.
    Public Function DeviceTime(ByVal code As String) As Integer
        Return CInt(Math.Floor((Now - ByCode(code).lastChange).TotalMinutes))
    End Function

    Public ReadOnly Property Edition As String
        Get
            Return "Stand-in"
        End Get
    End Property

    Public ReadOnly Property Version As String
        Get
            Return GetType(Server).Assembly.GetName.Version.ToString
        End Get
    End Property

    Public ReadOnly Property InterfaceVersion As String
        Get
            Return GetType(Server).Assembly.GetName.Version.ToString(2)
        End Get
    End Property

    Public ReadOnly Property HSMemoryUsed As String
        Get
            Return (Process.GetCurrentProcess.WorkingSet64 \ 1048576) & " MB"
        End Get
    End Property

    Public ReadOnly Property SystemUpTime As String
        Get
            Return (Now - Started).ToString("d\.hh\:mm\:ss")
        End Get
    End Property

    ' One control per value name; a device without value names gets On and Off, and Dim when it
    ' can dim.
    Public Function CAPIGetControl(ByVal ref As Integer) As Collection
        Dim dv As Device = GetDeviceByRef(ref)
        Dim controls As New Collection
        For Each entry As String In dv.values.Split(Chr(1))
            If entry.Contains(Chr(2)) Then controls.Add(New CAPIControl(entry.Split(Chr(2))(0)))
        Next
        If controls.Count = 0 Then
            controls.Add(New CAPIControl("On"))
            controls.Add(New CAPIControl("Off"))
            If dv.can_dim Then controls.Add(New CAPIControl("Dim"))
        End If
        Return controls
    End Function

    Public Sub WriteLog(ByVal source As String, ByVal message As String)
        Dim time As Date = Now
        Console.WriteLine(Format(time, "HH:mm:ss") & " " & source & ": " & message)
        App.Raise(New Object() {2, time, source, message})
    End Sub
End Class
