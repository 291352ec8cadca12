' Stand-in for the device behind CSR's TestEngine, TestFlash and TestE2 DLLs (not to be had here):
' one CSR8670 on USB, with its PS keys held in memory. The DLL stand-ins beside this file work on it.
Imports System.IO
Imports System.Text.RegularExpressions

Friend Class CSR8670
    ''' <summary>The one device on the machine.</summary>
    Friend Shared ReadOnly Device As New CSR8670()

    Friend Const BDADDR As UShort = &H1        ' lap high, lap low, uap, nap
    Friend Const XTAL_OFFSET As UShort = &H1F6 ' the crystal offset in ppm, a signed word
    Friend Const USR0 As UShort = &H28A        ' USR0 .. USR49 follow each other

    Friend ReadOnly ChipName As String = "CSR8670"
    Friend ReadOnly Transport As String = "\\.\csr0"
    Friend ReadOnly DeviceID As String = "USB\VID_0A12&PID_0001\5&2B9A3F1&0&3"
    Friend ReadOnly Status As String = "OK"
    ''' <summary>USB-SPI ports (name, transport) the chip is also reached by: none, it is on USB only.</summary>
    Friend ReadOnly SpiPorts As New Dictionary(Of String, String)

    Friend Store As New Dictionary(Of UShort, UShort())
    Private ReadOnly factory As New Dictionary(Of UShort, UShort())
    Private ReadOnly openHandles As New HashSet(Of UInteger)
    Private nextHandle As UInteger = &H100

    Private Sub New()
        factory(BDADDR) = {&H3F, &H81C4, &H5B, &H2}
        factory(XTAL_OFFSET) = {&H1C}
        factory(CUShort(USR0 + 1)) = {&HC05, &H206, &H308, &H123C}
        factory(CUShort(USR0 + 2)) = {&H0, &H3C, &H2, &H0, &H90E, &HA09, &H101, &H100, &H10, &H1001}
        factory(CUShort(USR0 + 9)) = {&H1, &H0, &H0, 112, &H0, &H2}
        RestoreFactory()
    End Sub

    Friend Sub RestoreFactory()
        Store = factory.ToDictionary(Function(k) k.Key, Function(k) CType(k.Value.Clone(), UShort()))
    End Sub

    ''' <summary>A new handle for the device's own transport, 0 for any other.</summary>
    Friend Function Open(trans As String) As UInteger
        If trans <> Transport Then Return 0UI
        nextHandle += 1UI
        openHandles.Add(nextHandle)
        Return nextHandle
    End Function

    Friend Function IsOpen(handle As UInteger) As Boolean
        Return openHandles.Contains(handle)
    End Function

    Friend Function Close(handle As UInteger) As Boolean
        Return openHandles.Remove(handle)
    End Function

    ''' <summary>Reads a PSR text file ("&amp;KKKK = WWWW WWWW ...", "//" comments) into the store;
    ''' False, with the store untouched, for a missing or malformed file.</summary>
    Friend Function Merge(fileName As String) As Boolean
        If Not File.Exists(fileName) Then Return False
        Dim keys As New Dictionary(Of UShort, UShort())
        For Each riga As String In File.ReadAllLines(fileName)
            Dim testo As String = riga
            If testo.Contains("//") Then testo = testo.Substring(0, testo.IndexOf("//"))
            testo = testo.Trim()
            If testo = "" Then Continue For
            Dim m As Match = Regex.Match(testo, "^&([0-9A-Fa-f]{1,4})\s*=((\s*[0-9A-Fa-f]{1,4})*)$")
            If Not m.Success Then Return False
            keys(Convert.ToUInt16(m.Groups(1).Value, 16)) = m.Groups(3).Captures.Cast(Of Capture)().Select(Function(w) Convert.ToUInt16(w.Value.Trim(), 16)).ToArray()
        Next
        For Each k In keys
            Store(k.Key) = k.Value
        Next
        Return True
    End Function
End Class
