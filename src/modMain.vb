' The program's start and the state that frmMain shares.
Module modMain
    Public hsapp As Scheduler.ServerApp
    Public hs As Scheduler.Server
    ' Created by frmMain over lstChanges.
    Public lstLog As ListBox
    Public FreezeEvents As Boolean
    ' cboFilter's index, read by frmMain.ShowIt.
    Public FilterDevices As Integer
    ' The device on screen: its location, a space, then its name.
    Public CurrentDevice As String
    Public AllLocations As New List(Of String)
    Public HsDevicesList As New List(Of HsDevice)

    Public Delegate Sub UpdateDevicesDelegate(ByVal parms As Object)

    Public Sub Main()
        Connect()
        Application.Run(New frmMain())
    End Sub

    Public Sub Connect()
        hsapp = New Scheduler.ServerApp()
        hs = hsapp.Server
    End Sub
End Module
