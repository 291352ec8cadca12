' Stand-in for CSR's TestEngine DLL (a Windows DLL, not to be had here): the Shared functions frmDebug
' calls, working on the CSR8670 stand-in. 1 is success, 0 failure (also for a handle not open).
Imports System.Text

Public Class TestEngine
    Private Shared ReadOnly dev As CSR8670 = CSR8670.Device

    ''' <summary>A handle other than 0 for the device's transport, 0 for an unknown one.</summary>
    Public Shared Function openTestEngine(port As Integer, trans As String, dataRate As Integer, retryTimeout As Integer, usbTimeout As Integer) As UInteger
        Return dev.Open(trans)
    End Function

    Public Shared Function closeTestEngine(handle As UInteger) As Integer
        Return If(dev.Close(handle), 1, 0)
    End Function

    Public Shared Function teGetChipDisplayName(handle As UInteger, maxLen As UInteger, name As StringBuilder) As Integer
        If Not dev.IsOpen(handle) Then Return 0
        name.Clear().Append(dev.ChipName.Substring(0, Math.Min(dev.ChipName.Length, CInt(maxLen) - 1)))
        Return 1
    End Function

    ''' <summary>The USB-SPI ports, comma separated, with their transports; when maxLen is smaller
    ''' than the text needs, gives the length needed in maxLen and fails.</summary>
    Public Shared Function teGetAvailableSpiPorts(ByRef maxLen As UShort, ports As StringBuilder, trans As StringBuilder, ByRef count As UShort) As Integer
        Dim spiPorts = dev.SpiPorts
        Dim needed As Integer = Math.Max(String.Join(",", spiPorts.Keys).Length, String.Join(",", spiPorts.Values).Length) + 1
        If maxLen < needed Then maxLen = CUShort(needed) : Return 0
        ports.Clear().Append(String.Join(",", spiPorts.Keys))
        trans.Clear().Append(String.Join(",", spiPorts.Values))
        count = CUShort(spiPorts.Count)
        Return 1
    End Function

    Public Shared Function bccmdSetWarmReset(handle As UInteger, usbTimeout As Integer) As Integer
        Return If(dev.IsOpen(handle), 1, 0)
    End Function

    Public Shared Function bccmdSetColdReset(handle As UInteger, usbTimeout As Integer) As Integer
        Return If(dev.IsOpen(handle), 1, 0)
    End Function

    Public Shared Function psReadBdAddr(handle As UInteger, ByRef lap As UInteger, ByRef uap As Byte, ByRef nap As UShort) As Integer
        Dim w As UShort() = Nothing
        If Not dev.IsOpen(handle) OrElse Not dev.Store.TryGetValue(CSR8670.BDADDR, w) OrElse w.Length <> 4 Then Return 0
        lap = (CUInt(w(0)) << 16) Or w(1)
        uap = CByte(w(2) And &HFF)
        nap = w(3)
        Return 1
    End Function

    Public Shared Function psWriteBdAddr(handle As UInteger, lap As UInteger, uap As Byte, nap As UShort) As Integer
        If Not dev.IsOpen(handle) Then Return 0
        dev.Store(CSR8670.BDADDR) = {CUShort((lap >> 16) And &HFF), CUShort(lap And &HFFFF), uap, nap}
        Return 1
    End Function

    ''' <summary>Copies key psKey into data and gives its length; fails when the key is not in the
    ''' store or is longer than arrayLen.</summary>
    Public Shared Function psRead(handle As UInteger, psKey As UShort, store As UShort, arrayLen As UShort, data As UShort(), ByRef len As UShort) As Integer
        Dim w As UShort() = Nothing
        len = 0
        If Not dev.IsOpen(handle) OrElse Not dev.Store.TryGetValue(psKey, w) OrElse w.Length > Math.Min(arrayLen, data.Length) Then Return 0
        w.CopyTo(data, 0)
        len = CUShort(w.Length)
        Return 1
    End Function

    Public Shared Function psReadUsrValue(handle As UInteger, usrKey As UShort, arrayLen As UShort, ByRef len As UShort, data As UShort()) As Integer
        Return psRead(handle, CUShort(CSR8670.USR0 + usrKey), 0, arrayLen, data, len)
    End Function

    Public Shared Function psWriteUsrValue(handle As UInteger, usrKey As UShort, len As UShort, data As UShort()) As Integer
        If Not dev.IsOpen(handle) OrElse len > data.Length Then Return 0
        dev.Store(CUShort(CSR8670.USR0 + usrKey)) = data.Take(len).ToArray()
        Return 1
    End Function

    ''' <summary>Merges a PSR text file into the store; 0 for a missing or malformed file.</summary>
    Public Shared Function psMergeFromFile(handle As UInteger, fileName As String) As Integer
        Return If(dev.IsOpen(handle) AndAlso dev.Merge(fileName), 1, 0)
    End Function

    Public Shared Function psReadXtalOffset(handle As UInteger, ByRef offset As Double) As Integer
        Dim w As UShort() = Nothing
        If Not dev.IsOpen(handle) OrElse Not dev.Store.TryGetValue(CSR8670.XTAL_OFFSET, w) OrElse w.Length < 1 Then Return 0
        offset = BitConverter.ToInt16(BitConverter.GetBytes(w(0)), 0)
        Return 1
    End Function

    ''' <summary>Brings the store back to the state the device started in.</summary>
    Public Shared Function psFactoryRestoreAll(handle As UInteger) As Integer
        If Not dev.IsOpen(handle) Then Return 0
        dev.RestoreFactory()
        Return 1
    End Function
End Class
