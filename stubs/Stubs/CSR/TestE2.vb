' Stand-in for CSR's TestE2 DLL (a Windows DLL, not to be had here): the Shared function frmDebug
' calls, working on the CSR8670 stand-in. 0 is success.

Public Class TestE2
    Public Shared Function te2OpenTrans(trans As String) As Integer
        Return If(trans = CSR8670.Device.Transport, 0, 1)
    End Function
End Class
