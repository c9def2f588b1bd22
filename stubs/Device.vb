' Stand-in for the home-automation server, which can't be had here: its devices, the walk over
' them, and the controls of a device.

Public Class Device
    Public ref As Integer
    Public hc As String
    Public dc As String
    Public location As String
    Public Name As String
    Public dev_type_string As String
    Public misc As Integer
    Public can_dim As Boolean
    Public status As Integer
    Public value As Integer
    Public devString As String
    ' Entries joined by Chr(1), each a name, Chr(2), then the number.
    Public values As String
    Public lastChange As Date

    ' A line of devices.txt; its value names are name=number entries joined by ";".
    Friend Sub New(ByVal line As String, ByVal changed As Date)
        Dim f() As String = line.Split("|"c)
        ref = CInt(f(0))
        hc = f(1)
        dc = f(2)
        location = f(3)
        Name = f(4)
        dev_type_string = f(5)
        misc = Convert.ToInt32(f(6), 16)
        can_dim = CBool(f(7))
        status = CInt(f(8))
        value = CInt(f(9))
        devString = f(10)
        values = f(11).Replace("=", Chr(2)).Replace(";", Chr(1))
        lastChange = changed
    End Sub

    Friend Sub SetValue(ByVal newValue As Integer)
        value = newValue
        lastChange = Now
    End Sub
End Class

' Walks the devices that the server holds; CountChanged tells that devices came or went since.
Public Class DeviceEnumerator
    Private ReadOnly Devices As List(Of Device)
    Private ReadOnly StartCount As Integer
    Private Index As Integer

    Friend Sub New(ByVal devices As List(Of Device))
        Me.Devices = devices
        StartCount = devices.Count
    End Sub

    Public ReadOnly Property Finished As Boolean
        Get
            Return Index >= Devices.Count
        End Get
    End Property

    Public ReadOnly Property CountChanged As Boolean
        Get
            Return Devices.Count <> StartCount
        End Get
    End Property

    Public Function GetNext() As Device
        Index += 1
        Return Devices(Index - 1)
    End Function
End Class

Public Class CAPIControl
    Public ReadOnly Label As String

    Friend Sub New(ByVal label As String)
        Me.Label = label
    End Sub
End Class
