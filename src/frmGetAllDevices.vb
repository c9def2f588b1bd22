' Shown by frmMain.GetAllDevices while it reads the server's devices, naming each one.
Public Class frmGetAllDevices

End Class
