' Stand-in for CSR's TestFlash DLL (a Windows DLL, not to be had here): the Shared functions frmDebug
' calls, working on the CSR8670 stand-in. 0 is success.

Public Class TestFlash
    Private Shared transOpen As Boolean = False

    Public Shared Function flInitTrans(trans As String, delay As Integer, deviceMask As Integer) As Integer
        transOpen = (trans = CSR8670.Device.Transport)
        Return If(transOpen, 0, 1)
    End Function

    ''' <summary>Stops the chip's processor; fails unless flInitTrans reached the device.</summary>
    Public Shared Function flStopProcessor() As Integer
        Return If(transOpen, 0, 1)
    End Function
End Class
