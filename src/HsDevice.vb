' A device as read from the server: its code (hc & dc), location and name.
Public Class HsDevice
    Public ReadOnly DeviceCode As String
    Public ReadOnly DeviceLocation As String
    Public ReadOnly DeviceName As String

    Public Sub New(ByVal code As String, ByVal location As String, ByVal name As String)
        DeviceCode = code
        DeviceLocation = location
        DeviceName = name
    End Sub
End Class
