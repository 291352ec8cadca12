Option Strict Off

Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Management

Public Class frmDebug
    ''' <summary>
    ''' Flash has the value 0, and checkDfuFile starts every entry of its per-file kind array with
    ''' it, so 0 means "not classified". The classified kinds use 1 (flash DFU), 2 (flash PSR) and 3
    ''' (ROM PSR).
    ''' </summary>
    Public Enum CsrModuleType
        Flash
        Rom
    End Enum
    Public Enum CsrTypeOfTestHandle
        TestEngine
        TestFlash
        TestE2
    End Enum
    ''' <summary>
    ''' Step marker for the update flow. In the code shown, downloadDFU sets it to DownloadFlashDfu
    ''' just before starting the console process, and gpTimer_Tick sets it to Exiting once the
    ''' check-and-download pass ends, whatever its outcome.
    ''' </summary>
    Private Enum PassoPasso_t
        None
        SearchingDevice
        DownloadFlashDfu
        MergeFlashPsr
        WriteFlashKeys
        MergeRomPsr
        Exiting
    End Enum
    ''' <summary>
    ''' Positive members are bit flags that checkDfuFile combines with Or, so one result can report
    ''' several files. For example, an older DFU together with a flash PSR gives 1 Or 8 Or 2 = 11.
    ''' Negative members are error codes that are assigned alone and never combined. checkDfuFile
    ''' returns True only when the combined value is greater than zero.
    ''' </summary>
    Public Enum checkDfuFileReturnCode As Integer
        NONE = 0
        Flash_Dfu = 1
        Flash_Psr = 2
        Rom_Psr = 4
        FlashDfu_DateOld = 8
        FlashDfu_DateEqual = 16
        FileNotExist = -1
        InvalidFileExtension = -2
        InvalidFile = -3
        FwBtTypeError = -4
        FileNameFormatError = -5
        TryParseExactError = -6
        UNEXPECTED = -101
    End Enum
    ''' <summary>
    ''' Cleared on every Load, so each time the form opens it starts from "not exiting".
    ''' </summary>
    Dim ExitProgram As Boolean = False
    Dim currentLanguage As Language.Language_t = Language.Language_t.EN
    Dim pleaseStop As Boolean = False
    ''' <summary>
    ''' Created in frmDebug_Load and replaced in Button13_Click. addLog and addLogOnlyToFile write
    ''' through it without a null check, so logging before Load has run would fail.
    ''' </summary>
    Dim myLog As MyLogClass
    ''' <summary>
    ''' Holds the test-engine connection that the button handlers share. Each connect call
    ''' overwrites it. testEngineColdReset treats 0 as "no connection", and testEngineDisconnect
    ''' puts it back to 0.
    ''' </summary>
    Dim myTestEngineHandle As UInteger
    ''' <summary>
    ''' A single Process object that every downloadDFU attempt reuses. Each attempt assigns new
    ''' StartInfo, starts it and then calls Close, so the next retry can start it again.
    ''' </summary>
    Dim DFUproc As New Process()
    Dim PassoPasso As PassoPasso_t = PassoPasso_t.None
    ''' <summary>
    ''' When False, the update console runs hidden with no window. When True, its window is shown in
    ''' normal style.
    ''' </summary>
    Dim debugDfuEngine As Boolean = False

    ''' <summary>
    ''' These three values go to openTestEngine for every USB connection. USBTimeout is also the
    ''' timeout for the warm reset, and USBRetryTimeout is the timeout for the cold reset.
    ''' </summary>
    Private Const USBDataRate As Integer = 115200
    Private Const USBRetryTimeout As Integer = 1000
    Private Const USBTimeout As Integer = 2000

    ''' <summary>
    ''' Used as a prefix in a WQL LIKE clause. WQL string literals escape the backslash, so the
    ''' doubled backslash here matches the single backslash in a PnP DeviceID.
    ''' </summary>
    Private Const CSR_PNPDeviceID As String = "USB\\VID_0A12&PID_0001"


    ''' <summary>
    ''' Sets the board type to DualMike and makes sure Setup.ini exists. It then copies the INI
    ''' values into My.Settings and opens the log file last. Every later addLog call depends on that
    ''' log file being open.
    ''' </summary>
    Private Sub frmDebug_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim filePath As String
        ExitProgram = False
        btType = BtType_t.DualMike
        ' When the INI file is missing, an empty one is created, closed and passed through
        ' FileIni.Salva. This means CaricaFileINI below always finds a file to load.
        If (My.Computer.FileSystem.FileExists(appPath & "\Setup.ini") = False) Then
            Dim sFileCreate As IO.FileStream = IO.File.Create(appPath & "\Setup.ini")
            sFileCreate.Close()
            Dim iniFileTemp = New FileIni(appPath & "\Setup.ini")
            iniFileTemp.Salva()
        End If

        CaricaFileINI()

        filePath = appPath & "\log.txt"
        myLog = New MyLogClass(filePath, True)
    End Sub
    ''' <summary>
    ''' A one-shot timer. Button13_Click starts it with a 500 ms interval, and gpTimer_Tick stops it
    ''' on its first tick before running the firmware check and download.
    ''' </summary>
    Private WithEvents gpTimer As New System.Windows.Forms.Timer
    ''' <summary>
    ''' gpTimer_Tick resets this to 1900-01-01 before calling checkDfuFile, so the date comparison
    ''' there treats any DFU date after that day as newer.
    ''' </summary>
    Dim fwDate As Date? = Nothing
    ''' <summary>
    ''' The update package the user picked in Button13_Click. An empty string means nothing has been
    ''' chosen yet, which makes Button13_Click open the file dialog.
    ''' </summary>
    Dim fwFilePath As String = ""
    Dim doNotDeleteKey0 As Boolean = False
    Dim btType As BtType_t
    Dim PSKey_Ftrim_offset As Double
    ''' <summary>
    ''' The Bluetooth address parts. Button2_Click reads them from the device, and Button4_Click and
    ''' Button16_Click write them back. They are UInteger here but are passed ByRef to Byte and
    ''' UShort parameters; Option Strict Off lets VB convert the values on the way in and out.
    ''' </summary>
    Dim PSKey_lap As UInteger = 0
    Dim PSKey_uap As UInteger = 0
    Dim PSKey_nap As UInteger = 0
    Dim PSKey_USR1(3) As UShort
    Dim PSKey_USR2(9) As UShort
    Dim PSKey_USR1_len As UInteger
    Dim PSKey_USR2_len As UInteger
    ''' <summary>
    ''' Makes up to 5 connection attempts, 500 ms apart. On success the handle stays open in
    ''' myTestEngineHandle and is not closed here, so Button3_Click or a later reset can use it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim isConnected As Boolean = False
        Dim portName As String = ""
        Dim m As Byte = 0

        addLog("Connessione...", False, MyLogClass.logType.DEBUG)

        isConnected = False
        Do
            ' Each attempt repeats the whole chain: WMI query, probe every USB transport, then
            ' open the one whose chip name matches.
            If getUsbCsrUutModule(portName) Then
                If testEngineUsbConnect(portName, myTestEngineHandle) Then isConnected = True
            End If

            If (isConnected) Then
                addLog("Found. " & portName & " (" & myTestEngineHandle.ToString() & ")", True, MyLogClass.logType.DEBUG)
            Else
                addLog("NOT Found.", True, MyLogClass.logType.ERROR)
            End If
            delayForMS(500)
            m += 1
        Loop Until (isConnected = True) Or (m >= 5)
    End Sub
    ''' <summary>
    ''' Fills the dictionary only when queryWMI reports at least one device without an error status
    ''' (1 or 2). Keys are transport names built from the enumeration index: "\\.\csr0", "\\.\csr1"
    ''' and so on. Values are the text form of each ManagementObject. On any other result, or on an
    ''' exception, the dictionary is left unchanged and False is returned.
    ''' </summary>
    Public Function getUsbCsrModules(ByRef usbCsrInfo As Dictionary(Of String, String)) As Boolean
        Try
            Dim objs As New List(Of ManagementObject)
            Dim resQueryWMI = queryWMI(objs, CSR_PNPDeviceID)
            If (resQueryWMI >= 1) Then
                For i = 0 To objs.Count - 1
                    ' The key comes from the position in the WMI result, not from any property of
                    ' the device. If the enumeration order changes, the same device gets a
                    ' different key.
                    usbCsrInfo("\\.\csr" & i.ToString()) = objs(i).ToString()
                Next
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Opens a test-engine session over the given transport with the three USB constants. A nonzero
    ''' return is treated as a valid handle and stored in the ByRef argument. A zero return leaves
    ''' the argument unchanged and gives False. An exception calls Debugger.Break and then gives
    ''' False.
    ''' </summary>
    Public Function testEngineUsbConnect(transDescr As String, ByRef testEngineHandle As UInteger) As Boolean
        Try
            Dim res As UInteger = 0UI

            res = TestEngine.openTestEngine(2, transDescr, USBDataRate, USBRetryTimeout, USBTimeout)
            If (res <> 0UI) Then

                testEngineHandle = res
                Return True
            End If
        Catch ex As Exception
            System.Diagnostics.Debugger.Break()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Treats a nonzero return from closeTestEngine as success. On success the ByRef handle is
    ''' overwritten with that return value. On failure or on an exception the handle keeps its old
    ''' value.
    ''' </summary>
    Public Function testEngineUsbClose(ByRef testEngineHandle As UInteger) As Boolean
        Try
            Dim res As UInteger = 0UI

            res = TestEngine.closeTestEngine(testEngineHandle)
            If (res <> 0UI) Then

                testEngineHandle = res
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Opens each transport found by getUsbCsrModules in turn, reads its chip display name and
    ''' closes it again. It returns the first transport whose name starts with chipDisplayname. An
    ''' empty enumeration skips the loop and gives False. A device that matches is still closed
    ''' here, so callers must reconnect with testEngineUsbConnect.
    ''' </summary>
    Public Function getUsbCsrModuleByType(chipDisplayname As String, ByRef transDescr As String) As Boolean
        Try
            Dim usbCsrInfo As New Dictionary(Of String, String)
            getUsbCsrModules(usbCsrInfo)
            ' Declared Integer but passed to a ByRef UInteger parameter. With Option Strict Off,
            ' VB copies the value in and converts it back after the call.
            Dim testEngineHandle As Integer

            For Each transKey As String In usbCsrInfo.Keys
                Dim DisplayName As New StringBuilder

                If (testEngineUsbConnect(transKey, testEngineHandle) = True) Then

                    ' The 255 passed here is the size limit given to the library for the name it
                    ' writes into the StringBuilder.
                    TestEngine.teGetChipDisplayName(testEngineHandle, 255UI, DisplayName)
                    TestEngine.closeTestEngine(testEngineHandle)

                    ' The short pause with message pumping after each close happens before the
                    ' next transport is opened.
                    Application.DoEvents()
                    Thread.Sleep(100)

                    If DisplayName.ToString.StartsWith(chipDisplayname) Then
                        transDescr = transKey
                        Return True
                    End If
                End If
            Next
        Catch ex As Exception
            System.Diagnostics.Debugger.Break()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The device under test is found by a fixed chip-name prefix. This is the entry point every
    ''' button handler uses before connecting.
    ''' </summary>
    Public Function getUsbCsrUutModule(ByRef transDescr As String) As Boolean
        Return getUsbCsrModuleByType("CSR8670", transDescr)
    End Function

    ''' <summary>
    ''' Return codes: 0 means no matching device, 1 exactly one, 2 more than one, -1 a device whose
    ''' Status reports an error, and -2 a ManagementException from WMI. The ByRef list is always
    ''' replaced with a new one. On -1 it holds the devices seen so far, including the faulty one.
    ''' For example, two healthy devices give count 2, a return of 2 and a list of both.
    ''' </summary>
    Public Shared Function queryWMI(ByRef returnObj As List(Of ManagementObject), DeviceID As String) As Integer
        Dim retvalue As Integer = 0
        returnObj = New List(Of ManagementObject)
        Try
            ' DeviceID is pasted straight into the WQL text. The trailing % turns the LIKE into a
            ' prefix match, so one prefix matches all interfaces of the device.
            Dim query = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_PnPEntity WHERE DeviceID like '" & DeviceID & "%'")
            Dim count As Integer = 0

            For Each device As ManagementObject In query.Get()
                Dim hasError As Boolean = False
                Try
                    ' If a device has no Status property, or the property is null, an exception is
                    ' thrown and caught below. That case is treated as an error, the same as a
                    ' status containing "ERROR".
                    hasError = device("Status").ToString().ToUpperInvariant().Contains("ERROR")
                Catch ex As Exception
                    hasError = True
                End Try
                If hasError Then
                    ' return error flag 
                    returnObj.Add(device)
                    retvalue = -1
                    ' The scan stops at the first faulty device. Later devices are neither added
                    ' nor counted.
                    Exit For
                End If

                returnObj.Add(device)
                count = count + 1
            Next

            If (retvalue = -1) Then
                ' The error flag stays; no device gives 0.
            ElseIf (count = 1) Then
                retvalue = 1
            ElseIf (count > 1) Then
                retvalue = 2
            End If
        Catch ex As ManagementException
            retvalue = -2
        End Try
        Return retvalue
    End Function

    ''' <summary>
    ''' Asks the test engine for the available SPI ports. The result arrives as two comma-separated
    ''' strings that are paired up by index. The names become the dictionary keys and the transport
    ''' descriptors the values. The method returns False, with an empty dictionary, when the call
    ''' does not return 1, when throwAwayItem is 0, or on any exception. Exceptions are also shown
    ''' in a message box.
    ''' </summary>
    Public Shared Function getUsbSpiModules(ByRef usbSpiInfo As Dictionary(Of String, String)) As Boolean
        Dim res As Integer
        Dim numPorts As UShort
        Dim friendlyName As System.Text.StringBuilder
        Dim transDescr As System.Text.StringBuilder
        Dim throwAwayItem As UShort
        Try

            usbSpiInfo.Clear()

            friendlyName = New System.Text.StringBuilder("", 256)
            transDescr = New System.Text.StringBuilder("", 256)
            res = TestEngine.teGetAvailableSpiPorts(numPorts, friendlyName, transDescr, throwAwayItem)
            ' The retry happens only when the first call failed but still reported a nonzero port
            ' count. Both calls use the same buffers, so the second call's output replaces the
            ' first.
            If ((res <> 1) And (numPorts <> 0US)) Then
                ' There can be a window where a removed SPI module gives out still in the enumeration but it has bad link
                ' so ignore that and try again. Note that they have to be the same type - if the 1st attempt works it 
                'returns number of SPI and they should all be watever they were when 1st found
                res = TestEngine.teGetAvailableSpiPorts(numPorts, friendlyName, transDescr, throwAwayItem)
            End If

            If ((res <> 1) Or (throwAwayItem = 0US)) Then
                Return False

            End If
            ' Both strings are split on commas and matched by position. A duplicate friendly name
            ' overwrites the earlier entry. If the descriptor list is shorter, the indexing throws
            ' and is handled by the catch below.
            Dim fnameArr As String() = friendlyName.ToString().Split(","c)
            Dim tdescrArr As String() = transDescr.ToString().Split(","c)
            For i = 0 To fnameArr.Length - 1
                usbSpiInfo(fnameArr(i)) = tdescrArr(i)
            Next

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
        usbSpiInfo.Clear()
        Return False
    End Function
    ''' <summary>
    ''' Success requires both flInitTrans and flStopProcessor to return 0. The ByRef handle then
    ''' receives flInitTrans's return value. Any nonzero result or exception leaves the handle
    ''' unchanged and gives False.
    ''' </summary>
    Public Function testFlashConnect(trans As String, ByRef testFlashHandle As UInteger) As Boolean
        Try

            Dim res1 = TestFlash.flInitTrans(trans, 26, 2)
            If (res1 = 0) Then
                Dim res2 = TestFlash.flStopProcessor()
                If (res2 = 0) Then
                    testFlashHandle = res1
                    Return True
                End If
            End If

        Catch ex As Exception

        End Try
        Return False
    End Function
    ''' <summary>
    ''' Success is a zero return from te2OpenTrans, which is also the value stored in the ByRef
    ''' handle. No exception handling here, so errors from the library reach the caller.
    ''' </summary>
    Public Function testE2Connect(trans As String, ByRef testE2Handle As UInteger) As Boolean


        Dim res1 = TestE2.te2OpenTrans(trans)
        If (res1 = 0) Then
            testE2Handle = res1
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Only the handle is used; trans is not passed on. A return value of 1 from the warm-reset
    ''' command means success, and any other value means failure.
    ''' </summary>
    Public Function testEngineWarmReset(trans As String, testEngineHandle As UInteger) As Boolean
        Dim res As Integer

        res = TestEngine.bccmdSetWarmReset(testEngineHandle, USBTimeout)
        If res = 1 Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Reads the address into the three ByRef parts. The library's return value of 1 is the only
    ''' result treated as success.
    ''' </summary>
    Public Function getReadAddr(handle As UInteger, ByRef lap As UInteger, ByRef uap As Byte, ByRef nap As UShort) As Boolean
        Dim res As Integer

        res = TestEngine.psReadBdAddr(handle, lap, uap, nap)
        If res = 1 Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Writes the three address parts in one call. As with the read, only a return value of 1
    ''' counts as success.
    ''' </summary>
    Public Function putWriteBTAddr(handle As UInteger, lap As UInteger, uap As Byte, nap As UShort) As Boolean
        Dim res As Integer

        res = TestEngine.psWriteBdAddr(handle, lap, uap, nap)
        If res = 1 Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Expects exactly four space-separated groups of four hex characters. lap is the low byte of
    ''' group 0 shifted left by 24, Or'ed with all of group 1. uap and nap are the low bytes of
    ''' groups 2 and 3. For example, "0012 3456 0078 009A" gives lap 0x12003456, uap 0x78 and nap
    ''' 0x9A. Bits 16 to 23 of lap always stay zero. Any malformed group gives False and leaves the
    ''' ByRef outputs untouched.
    ''' </summary>
    Private Function getBtAddrFromKey(bts As String, ByRef lap As UInteger, ByRef nap As UInteger, ByRef uap As UInteger) As Boolean
        Try
            Dim lapValue As UInteger
            Dim uapValue As UInteger
            Dim napValue As UInteger
            Dim btArray As String() = bts.Split(" "c)
            If btArray.Length <> 4 Then Return False
            For i = 0 To 3
                If btArray(i).Length <> 4 Then Return False
            Next
            lapValue = 0
            lapValue = lapValue Or (Convert.ToInt32(btArray(0).Substring(2, 2), 16) << 24)
            lapValue = lapValue Or (Convert.ToInt32(btArray(1).Substring(0, 4), 16))
            uapValue = (Convert.ToInt32(btArray(2).Substring(2, 2), 16))
            napValue = (Convert.ToInt32(btArray(3).Substring(2, 2), 16))
            lap = lapValue
            nap = napValue
            uap = uapValue
            Return True
        Catch ex As Exception

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Reads a persistent-store key into the caller's array. alen receives the number of words
    ''' actually read. Only a return value of 1 counts as success.
    ''' </summary>
    Public Function getReadKey(handle As UInteger, psKey As UShort, store As UShort, arrayLen As UShort, data As UShort(), ByRef alen As Int16) As Boolean
        Dim res As Integer

        res = TestEngine.psRead(handle, psKey, store, arrayLen, data, alen)
        If res = 1 Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Appends coloured text to the on-screen log. Unless writeToLogFile is False, the same text
    ''' also goes to the log file. A message box is shown only when showMessageBox is supplied. INFO
    ''' is black, ERROR red, WARNING salmon, DEBUG grey and SUCCESS blue, and each *_BOLD variant is
    ''' bold. A type that matches none of these keeps an empty colour and regular style.
    ''' </summary>
    Private Sub addLog(ByVal Text As String, Optional ByVal newLine As Boolean = True, Optional ByVal type As MyLogClass.logType = MyLogClass.logType.INFO, Optional ByVal showMessageBox As messageBoxInfo = Nothing, Optional ByVal writeToLogFile As Boolean = True)
        ' The Static value lasts across calls. It tells myLog.Write whether the previous entry
        ' ended its line, so a call with newLine False followed by another call produces a single
        ' line.
        Static prevNewLine As Boolean = True
        Dim textColor As Color = Nothing
        Dim textStyle As FontStyle = Nothing
        textStyle = FontStyle.Regular
        If type = MyLogClass.logType.INFO Or type = MyLogClass.logType.INFO_BOLD Then
            textColor = Color.Black
            If type = MyLogClass.logType.INFO_BOLD Then
                textStyle = FontStyle.Bold
            End If
        ElseIf type = MyLogClass.logType.ERROR Or type = MyLogClass.logType.ERROR_BOLD Then
            textColor = Color.Red
            If type = MyLogClass.logType.ERROR_BOLD Then
                textStyle = FontStyle.Bold
            End If
        ElseIf type = MyLogClass.logType.WARNING Or type = MyLogClass.logType.WARNING_BOLD Then
            textColor = Color.Salmon
            If type = MyLogClass.logType.WARNING_BOLD Then
                textStyle = FontStyle.Bold
            End If
        ElseIf type = MyLogClass.logType.DEBUG Or type = MyLogClass.logType.DEBUG_BOLD Then
            textColor = Color.Gray
            If type = MyLogClass.logType.DEBUG_BOLD Then
                textStyle = FontStyle.Bold
            End If
        ElseIf type = MyLogClass.logType.SUCCESS Or type = MyLogClass.logType.SUCCESS_BOLD Then
            textColor = Color.Blue
            If type = MyLogClass.logType.SUCCESS_BOLD Then
                textStyle = FontStyle.Bold
            End If
        End If

        txtLog.AppendText(Text & IIf(newLine, vbNewLine, ""), textColor, textStyle)
        txtLog.gotoEnd()
        If writeToLogFile Then myLog.Write(Text & IIf(newLine, vbNewLine, ""), type, prevNewLine)
        prevNewLine = newLine

        If Not IsNothing(showMessageBox) Then MessageBox.Show(Text, showMessageBox.title, showMessageBox.buttons, showMessageBox.icon)
        ' Pumping messages after every entry keeps the log box repainting while long blocking
        ' loops elsewhere keep calling addLog.
        Application.DoEvents()
    End Sub
    Private Sub addLogOnlyToFile(ByVal Text As String, Optional ByVal type As MyLogClass.logType = MyLogClass.logType.INFO)

        ' Always writes a CRLF and passes True as the previous-line flag, so it does not track
        ' addLog's Static line state.
        myLog.Write(Text & vbCrLf, type, True)
    End Sub


    ''' <summary>
    ''' Copies the "Generale" parameters of Setup.ini into My.Settings and saves them. If any
    ''' section or parameter is missing, or a value does not convert, the catch silently stops the
    ''' sequence. Settings assigned before that point stay changed in memory, but My.Settings.Save
    ''' is skipped.
    ''' </summary>
    Private Sub CaricaFileINI()
        Dim iniFile As New FileIni(appPath & "\Setup.ini")
        Try
            iniFile.Carica()
            My.Settings.DataAvvio = iniFile.GetSezioneByNome("Generale").GetParametroByNome("DataAvvio").Valore
            My.Settings.LinguaSW = iniFile.GetSezioneByNome("Generale").GetParametroByNome("LinguaSW").Valore
            My.Settings.VersioneSW = iniFile.GetSezioneByNome("Generale").GetParametroByNome("VersioneSW").Valore
            My.Settings.VersioneFW = iniFile.GetSezioneByNome("Generale").GetParametroByNome("VersioneFW").Valore
            My.Settings.VersioneHW = iniFile.GetSezioneByNome("Generale").GetParametroByNome("VersioneHW").Valore
            My.Settings.LastDualMikeUpdateFile = iniFile.GetSezioneByNome("Generale").GetParametroByNome("LastDualMikeUpdateFile").Valore
            My.Settings.PSKEY_addr = iniFile.GetSezioneByNome("Generale").GetParametroByNome("PSKEY_addr").Valore
            My.Settings.PSKEY_USR1 = iniFile.GetSezioneByNome("Generale").GetParametroByNome("PSKEY_USR1").Valore
            My.Settings.PSKEY_USR2 = iniFile.GetSezioneByNome("Generale").GetParametroByNome("PSKEY_USR2").Valore
            My.Settings.PSKEY_OFFSET = iniFile.GetSezioneByNome("Generale").GetParametroByNome("PSKEY_OFFSET").Valore

            My.Settings.Update_Chk = iniFile.GetSezioneByNome("Generale").GetParametroByNome("Update_Chk").Valore

            My.Settings.Save()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The reverse of CaricaFileINI. It loads the existing file, overwrites only these parameter
    ''' values from My.Settings and saves. There is no exception handling, so a missing section or
    ''' parameter throws into the caller, which is Button13_Click.
    ''' </summary>
    Private Sub SalvaFileINI()
        Dim iniFile As New FileIni(appPath & "\Setup.ini")
        iniFile.Carica()
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("DataAvvio").Valore = My.Settings.DataAvvio
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("LinguaSW").Valore = My.Settings.LinguaSW
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("VersioneSW").Valore = My.Settings.VersioneSW
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("VersioneFW").Valore = My.Settings.VersioneFW
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("VersioneHW").Valore = My.Settings.VersioneHW
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("LastDualMikeUpdateFile").Valore = My.Settings.LastDualMikeUpdateFile
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("PSKEY_addr").Valore = My.Settings.PSKEY_addr
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("PSKEY_USR1").Valore = My.Settings.PSKEY_USR1
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("PSKEY_USR2").Valore = My.Settings.PSKEY_USR2
        iniFile.GetSezioneByNome("Generale").GetParametroByNome("PSKEY_OFFSET").Valore = My.Settings.PSKEY_OFFSET

        iniFile.GetSezioneByNome("Generale").GetParametroByNome("Update_Chk").Valore = My.Settings.Update_Chk
        iniFile.Salva()

    End Sub

    ''' <summary>
    ''' Messages are pumped once, before the sleep. The UI stays unresponsive for the whole delay
    ''' that follows.
    ''' </summary>
    Public Sub delayForMS(milliseconds As Integer)
        Application.DoEvents()
        Threading.Thread.Sleep(milliseconds)
    End Sub

    ''' <summary>
    ''' Runs the external update console on the firmware file, retrying up to five times. It follows
    ''' progress by reading the console's text log every 100 ms. Exit code 0 means success. Exit
    ''' code -2 makes the next try use the 8.3 short path. Exit code -8 ends the retries after a
    ''' notice. Any other code shows an error and waits 10 s before retrying. The firmware file is
    ''' deleted at the end in every case. Only an exit code of 0 makes the method return True.
    ''' </summary>
    Private Function downloadDFU(fwFilePath As String) As Boolean
        Dim updateOK As Boolean = False
        ' Decremented at the top of each pass, so the passes run with values 4, 3, 2, 1 and 0:
        ' five attempts in all. The loop stops once the value reaches 0.
        Dim retryDownload As Integer = 5
        Dim ExitCode As Integer = -1
        Dim flagUseShortPath As Boolean = False

        Dim pathShort = New StringBuilder(256)
        Do
            ' pathShort is filled only after an exit code of -2 has set the flag. The first
            ' attempt always uses the long path.
            If (flagUseShortPath) Then
                pathShort = New StringBuilder(256)
                GetShortPathName(fwFilePath, pathShort, pathShort.Capacity)
            End If
            retryDownload -= 1

            ' Only the fifth and final attempt begins with a 10 s wait, spent in a busy loop that
            ' keeps pumping messages.
            If retryDownload = 0 Then
                Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.PrepareDownload)
                Dim sw As Stopwatch = New Stopwatch()
                sw.Start()
                Do While sw.ElapsedMilliseconds < 10000
                    Application.DoEvents()
                Loop
            End If

            ' Any console process left from an earlier attempt or run is killed first, so only the
            ' one started below writes the shared log file.
            Dim dfuprocess = System.Diagnostics.Process.GetProcessesByName("DFUUpdateConsole")
            For Each p In dfuprocess
                p.Kill()
            Next

            Dim dfuUpdateDir As String = runPath & "\CSR"

            Dim procStartInfo = New System.Diagnostics.ProcessStartInfo(dfuUpdateDir & "\DFUUpdateConsole.exe")
            procStartInfo.WorkingDirectory = dfuUpdateDir
            If (Not flagUseShortPath) Then
                ' The console's log file is the firmware path with its extension replaced by .txt.
                ' The monitoring loop below reads that exact file, so the two expressions must
                ' stay the same.
                procStartInfo.Arguments = "--dwFile " & """" & fwFilePath & """" & " --logFile " & """" & fwFilePath.Replace(Path.GetExtension(fwFilePath), ".txt") & """"
            Else
                procStartInfo.Arguments = "--dwFile " & """" & pathShort.ToString() & """" & " --logFile " & """" & pathShort.ToString().Replace(Path.GetExtension(pathShort.ToString()), ".txt") & """"
            End If
            ' DualMike boards get the extra --btgo switch on the command line.
            If btType = BtType_t.DualMike Then
                procStartInfo.Arguments &= " --btgo"
            End If

            procStartInfo.UseShellExecute = True
            If (debugDfuEngine = False) Then
                procStartInfo.CreateNoWindow = True
                procStartInfo.WindowStyle = ProcessWindowStyle.Hidden
            Else
                procStartInfo.CreateNoWindow = False
                procStartInfo.WindowStyle = ProcessWindowStyle.Normal
            End If

            DFUproc.StartInfo = procStartInfo
            PassoPasso = PassoPasso_t.DownloadFlashDfu
            DFUproc.Start()
            myLog.Write("Launch: " & dfuUpdateDir & "\DFUUpdateConsole.exe " & procStartInfo.Arguments, MyLogClass.logType.INFO, True)
            ' Gives the console half a second after starting before the first poll of its log
            ' file.
            Thread.Sleep(500)

            Dim sw2 As Stopwatch = New Stopwatch()
            ' Seconds allowed without any change in progress. sw2 restarts whenever the reported
            ' percentage changes, so slow but steady downloads are not cut off.
            Dim timeLimit As Integer = 180
            sw2.Reset()
            sw2.Start()
            Dim ts As System.TimeSpan = sw2.Elapsed
            Do
                ts = sw2.Elapsed
                ' Once the time limit has passed, the process is killed. The loop then ends when
                ' HasExited becomes true, and the exit code is replaced with -5 below.
                If (ts.TotalSeconds > timeLimit) Then
                    DFUproc.Kill()
                End If
                Try

                    Dim textFile As String
                    If (Not flagUseShortPath) Then
                        textFile = System.IO.File.ReadAllText(fwFilePath.Replace(System.IO.Path.GetExtension(fwFilePath), ".txt"))
                    Else
                        textFile = System.IO.File.ReadAllText(pathShort.ToString().Replace(System.IO.Path.GetExtension(pathShort.ToString()), ".txt"))
                    End If

                    ' CType turns the string vbCrLf into its first character, so the text is split
                    ' on carriage return only. Later pieces keep a leading line feed, which
                    ' Convert.ToInt32 accepts as leading white space.
                    Dim textFileSplitted As String() = textFile.Split(CType(vbCrLf, Char))
                    ' A log with a single line means the console is still looking for the device.
                    ' "NOT Found" is tested before "Found" because the first text also contains
                    ' the second.
                    If textFileSplitted.Length = 1 Then

                        If (textFile.Contains("Wait for device")) Then
                            If (textFile.Contains("NOT Found")) Then
                                Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.DeviceNotFound)
                            ElseIf (textFile.Contains("Found")) Then
                                Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.PrepareDownload)
                            End If
                        End If
                    Else
                        ' Static, so the version is appended to the window title at most once for
                        ' the life of the form, across every retry. The four characters are read
                        ' from a fixed offset of the whole log text, so this assumes the log
                        ' begins with the version prefix.
                        Static presentiAltreInfoDiVersione As Boolean = False

                        If (textFile.Contains("DFUUpdateConsole Ver ") And presentiAltreInfoDiVersione = False) Then
                            presentiAltreInfoDiVersione = True
                            Me.Text &= "[" & textFile.Substring("DFUUpdateConsole Ver ".Length, 4) & "]"
                        End If

                        ' Treated as downloading while "Download" appears and "Finished" does not.
                        If textFile.Contains("Download") And Not textFile.Contains("Finished") Then
                            'Download in progress...
                            Dim currentProgressValue As Integer = 0
                            Static vecchioProgresso As Integer = -1
                            ' Lines that do not parse as integers are skipped. The last numeric
                            ' line wins, so pieces "Download", "12" and "40" give 40. With no
                            ' numeric line the value is 0.
                            For i = 1 To textFileSplitted.Length - 1
                                Try
                                    currentProgressValue = Convert.ToInt32(textFileSplitted(i))
                                Catch ex As Exception
                                End Try
                            Next

                            ' Below 98 % the percentage is shown directly. From 98 % the label
                            ' switches to an animated waiting text.
                            If currentProgressValue < 98 Then
                                Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.DownloadActive) & vbCrLf & currentProgressValue.ToString & "%"
                            Else
                                ' Static p cycles 0 to 4. The text is p+1 dots followed by 6-p
                                ' spaces, so it always has 7 characters. For example, p=0 gives
                                ' "." plus six spaces, and p=4 gives five dots plus two spaces.
                                Static p As Integer = 0
                                Dim dots As String = ""
                                Dim k As Integer
                                For k = 0 To p
                                    dots &= "."
                                Next
                                For k = p To 5
                                    dots &= " "
                                Next
                                p += 1
                                If p = 5 Then p = 0

                                Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t._98PERCENTO) & dots

                            End If

                            ' vecchioProgresso is Static and starts at -1, so the first reading
                            ' always restarts the stall timer. The value also carries over between
                            ' retries.
                            If currentProgressValue <> vecchioProgresso Then
                                sw2.Reset()
                                sw2.Start()
                            End If
                            vecchioProgresso = currentProgressValue
                        End If
                    End If
                Catch ex As Exception
                End Try
                Application.DoEvents()
                Thread.Sleep(100)
            Loop Until DFUproc.HasExited

            ExitCode = DFUproc.ExitCode
            ' ts holds the elapsed time from the last pass of the loop. A run that exceeded the
            ' limit is reported as -5, whatever code the killed process returned.
            If ts.TotalSeconds > timeLimit Then
                ExitCode = -5
            End If
            DFUproc.Close()
            myLog.Write("exitCode " & ExitCode.ToString(), MyLogClass.logType.INFO, True)
            Thread.Sleep(500)

            If ExitCode = 0 Then
                updateOK = True
            ElseIf ExitCode = -2 Then
                flagUseShortPath = True
            ElseIf ExitCode = -8 Then
                Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.TempFileMissing)
                Application.DoEvents()
                Threading.Thread.Sleep(5000)
                ' An exit code of -8 ends the retry loop as if the update were accepted. ExitCode
                ' stays -8, though, so the method still returns False.
                updateOK = True 'in tal caso bisogna accettare questa versione per forza
            Else
                Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.TrasnferError)
                Application.DoEvents()
                Threading.Thread.Sleep(5000)
                Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.PrepareDownload)
                Application.DoEvents()
                Threading.Thread.Sleep(5000)
            End If
        Loop Until updateOK = True Or retryDownload <= 0

        Try
            ' The file passed in is removed whatever the outcome. When the caller is gpTimer_Tick,
            ' that is the renamed copy in tempDir. Delete errors are ignored.
            System.IO.File.Delete(fwFilePath)
        Catch ex As Exception
        End Try
        If ExitCode = 0 Then
            Return True
        Else
            Return False

        End If
    End Function
    ''' <summary>
    ''' Runs once per Start: it stops the timer first. It validates and unpacks fwFilePath into
    ''' tempDir with a baseline date of 1900-01-01, then passes the flash DFU path that checkDfuFile
    ''' returned to downloadDFU. The step marker is set to Exiting whether or not anything was
    ''' downloaded.
    ''' </summary>
    Private Sub gpTimer_Tick() Handles gpTimer.Tick
        Dim retValue As frmDebug.checkDfuFileReturnCode
        Dim newFlashDfuFilePath As String = ""
        Dim newFlashDfuFileDate As Date
        Dim newFlashPsrFilePath As String = ""
        Dim newRomPsrFilePath As String = ""

        gpTimer.Stop()
        Application.DoEvents()
        fwDate = New Date(1900, 1, 1)


        If checkDfuFile(btType, fwFilePath, fwDate, retValue, newFlashDfuFilePath, newFlashDfuFileDate, newFlashPsrFilePath, newRomPsrFilePath) Then
            If downloadDFU(newFlashDfuFilePath) Then
                Label1.Text = "Fine Download "
            End If
        End If
        PassoPasso = PassoPasso_t.Exiting
    End Sub
    ''' <summary>
    ''' Logs the launch and starts the DualMike updater executable only when btType is DualMike. An
    ''' exception while starting it ends the process at once with exit code 0. Otherwise it waits
    ''' 500 ms and exits when andExit is True. The bare End statement that follows stops the
    ''' application on the remaining path too, so this method never returns to its caller.
    ''' </summary>
    Private Sub launchBtUpdaterProAndExit(Optional args As String = "2", Optional andExit As Boolean = True)
        myLog.Write("Launch: " & runPath & "\BTPROUpdater.exe " & args, MyLogClass.logType.INFO, True)
        Try
            If (btType = BtType_t.DualMike) Then
                Process.Start(runPath & "\DualMikeUpdater.exe", args)
            End If
        Catch ex As Exception
            Environment.Exit(0)
        End Try
        Threading.Thread.Sleep(500)
        If andExit = True Then Environment.Exit(0)
        End
    End Sub
    ''' <summary>
    ''' Checks that the package has a listed extension (case-insensitive) and exists. It empties
    ''' tempDir, copies the package in and unpacks archives until the folder holds one flash DFU,
    ''' one flash PSR or one ROM PSR, or a valid set of two or three. Each file found is checked
    ''' against btType, renamed to .flashDfu, .flashPsr or .romPsr, and its path returned. The
    ''' result flags are set in retValue. A DFU also has its name date compared with fwDate.
    ''' </summary>
    Public Function checkDfuFile(btType As BtType_t, filePath As String, fwDate As Date, ByRef retValue As checkDfuFileReturnCode, ByRef newFlashDfuFilePath As String, ByRef newFlashDfuFileDate As Date, ByRef newFlashPsrFilePath As String, ByRef newRomPsrFilePath As String) As Boolean
        newFlashDfuFilePath = ""
        newFlashPsrFilePath = ""
        newRomPsrFilePath = ""

        If (Not (Path.GetExtension(filePath).ToUpperInvariant = ".BTX" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".ZIP" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".ZALDETIAFIRMWARE" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUX1PRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUX2PRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUXIL" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUXIL16" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUNEXTPRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUGO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUX1PROMWE" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUX2PROMWE" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUNEXTPROMWE" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUX1PROTFT" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUX2PROTFT" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUNEXTPROTFT" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUX1PRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUX2PRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUBTX1PROS" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUBTX2PROS" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUNEXTPRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUDUALMIKE" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUBTMESH" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".DFUBTMINI" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRDUALMIKE" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTX1PRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTX2PRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTX1PROS" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTX2PROS" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTNEXTPRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTMINI" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTMESH" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTXIL" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRBTXIL16" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRROMNEXTPRO" Or
            Path.GetExtension(filePath).ToUpperInvariant = ".PSRROMBTX2PROS")) Then
            retValue = checkDfuFileReturnCode.InvalidFileExtension
            Return False
        End If
        If (Not File.Exists(filePath)) Then
            retValue = checkDfuFileReturnCode.FileNotExist
            Return False
        End If

        If Not Directory.Exists(tempDir) Then
            Directory.CreateDirectory(tempDir)
        End If

        ' Every file at the top level of tempDir is deleted before the copy. Leftovers would
        ' change the file count the classification loop relies on.
        Array.ForEach(Directory.GetFiles(tempDir), Sub(x) File.Delete(x))
        File.Copy(filePath, tempDir & "\" & Path.GetFileName(filePath))

        Dim scompattato As Boolean = False
        Dim flashDfuFile As String = ""
        Dim flashPsrFile As String = ""
        Dim romPsrFile As String = ""

        'ho già copiato il file davanti da decomprimere/verificare 

        Dim decompattato As Boolean = True
        Dim tentativi As Integer = 0
        ' At most nine passes. Each pass looks at what is now in tempDir, so an archive is
        ' extracted on one pass and its contents are classified on the next. If nine passes are
        ' used up without a decision, scompattato stays False and the result is InvalidFile.
        Do
            tentativi += 1
            If tentativi < 10 Then
                Dim filePresenti As String() = Directory.GetFiles(tempDir)
                ' Directory.GetFiles is not recursive, so only files at the top level of tempDir
                ' count. Entries extracted into subfolders are not seen.
                Select Case (filePresenti.Length)
                    Case 1 'solo 1 file da verificare 
                        Select Case (Path.GetExtension(filePresenti(0)).ToUpperInvariant)
                            Case ".ZIP",
                                ".BTX",
                                ".ZALDETIAFIRMWARE"
                                ' da scompattare
                                Dim zip As New Ionic.Zip.ZipFile(filePresenti(0))
                                zip.ExtractAll(tempDir)
                                zip.Dispose()
                                ' The archive is deleted after extraction, so the next pass counts
                                ' only the extracted files.
                                File.Delete(filePresenti(0))
                            Case ".DFUX1PRO",
                                 ".DFUX1PROMWE",
                                 ".DFUX1PROTFT",
                                 ".DFUBTX1PROS",
                                 ".DFUX2PRO",
                                 ".DFUX2PROMWE",
                                 ".DFUX2PROTFT",
                                 ".DFUBTX2PROS",
                                 ".DFUNEXTPRO",
                                 ".DFUNEXTPROMWE",
                                 ".DFUNEXTPROTFT",
                                 ".DFUXIL",
                                 ".DFUXIL16",
                                 ".DFUBTMINI",
                                 ".DFUGO",
                                 ".DFUDUALMIKE",
                                 ".DFUBTMESH"
                                flashDfuFile = filePresenti(0)
                                scompattato = True
                                Exit Do
                            Case ".PSRBTX1PRO",
                                 ".PSRBTX1PROS",
                                 ".PSRBTX2PRO",
                                 ".PSRBTX2PROS",
                                 ".PSRBTNEXTPRO",
                                 ".PSRBTXIL",
                                 ".PSRBTXIL16",
                                 ".PSRBTMINI",
                                 ".PSRDUALMIKE",
                                 ".PSRBTMESH"
                                flashPsrFile = filePresenti(0)
                                scompattato = True
                                Exit Do
                            Case ".PSRROMNEXTPRO",
                                 ".PSRROMBTX2PROS"
                                romPsrFile = filePresenti(0)
                                scompattato = True
                                Exit Do
                            Case Else
                                'errore formato file
                                retValue = checkDfuFileReturnCode.InvalidFile
                                Return False
                        End Select
                    ' With two files there must be exactly one flash DFU and one flash PSR. With
                    ' three there must be one of each kind.
                    Case 2, 3 ' massimo 3 file 
                        ' file da verificera

                        Dim estensione(filePresenti.Length - 1) As Integer
                        Dim estensioneStr(filePresenti.Length - 1) As String
                        For i = 0 To filePresenti.Length - 1
                            estensione(i) = CsrModuleType.Flash
                            estensioneStr(i) = Path.GetExtension(filePresenti(i))
                        Next
                        ' Kinds: 1 is flash DFU, 2 is flash PSR, 3 is ROM PSR. An extension not
                        ' listed keeps 0.
                        For i = 0 To filePresenti.Length - 1
                            Select Case (estensioneStr(i).ToUpperInvariant)
                                Case ".DFUX1PRO",
                                     ".DFUX1PROMWE",
                                     ".DFUX1PROTFT",
                                     ".DFUBTX1PROS",
                                     ".DFUX2PRO",
                                     ".DFUX2PROMWE",
                                     ".DFUX2PROTFT",
                                     ".DFUBTX2PROS",
                                     ".DFUNEXTPRO",
                                     ".DFUNEXTPROMWE",
                                     ".DFUNEXTPROTFT",
                                     ".DFUXIL",
                                     ".DFUXIL16",
                                     ".DFUBTMINI",
                                     ".DFUGO",
                                     ".DFUDUALMIKE",
                                     ".DFUBTMESH"
                                    estensione(i) = 1
                                Case ".PSRBTX1PRO",
                                     ".PSRBTX1PROS",
                                     ".PSRBTX2PRO",
                                     ".PSRBTX2PROS",
                                     ".PSRBTNEXTPRO",
                                     ".PSRBTXIL",
                                     ".PSRBTXIL16",
                                     ".PSRBTMINI",
                                     ".PSRDUALMIKE",
                                     ".PSRBTMESH"
                                    estensione(i) = 2
                                Case ".PSRROMNEXTPRO",
                                     ".PSRROMBTX2PROS"
                                    estensione(i) = 3
                            End Select
                        Next

                        ' For each i from 0 to the file count minus 1, kind i+1 must appear
                        ' exactly once. For example, a DFU plus a ROM PSR (2 files) finds no kind
                        ' 2, leaves the loop with scompattato False and returns InvalidFile.
                        For i = 0 To filePresenti.Length - 1
                            Dim c As Integer = 0
                            For k = 0 To filePresenti.Length - 1
                                If estensione(k) = i + 1 Then
                                    c += 1
                                End If
                            Next
                            If c <> 1 Then
                                Exit Do
                            End If
                        Next

                        For i = 0 To filePresenti.Length - 1
                            scompattato = True
                            If estensione(i) = 1 Then flashDfuFile = filePresenti(i)
                            If estensione(i) = 2 Then flashPsrFile = filePresenti(i)
                            If estensione(i) = 3 Then romPsrFile = filePresenti(i)
                        Next
                        Exit Do

                    ' Zero files (for example an empty archive) or more than three files are
                    ' rejected at once.
                    Case Else
                        retValue = checkDfuFileReturnCode.InvalidFile
                        Return False
                End Select
            Else
                Exit Do
            End If
        Loop
        If Not scompattato Then
            retValue = checkDfuFileReturnCode.InvalidFile
            Return False
        End If

        ' Only a .DFUDUALMIKE file is accepted, and only when btType is DualMike or Backdoor.
        ' Every other DFU extension that passed classification gives FwBtTypeError.
        If (flashDfuFile <> "") Then
            Dim validTypeOfFile As Boolean = False

            Select Case (Path.GetExtension(flashDfuFile).ToUpperInvariant)
                Case ".DFUDUALMIKE"
                    If (btType = BtType_t.DualMike Or
                        btType = BtType_t.Backdoor) Then
                        validTypeOfFile = True
                    End If

            End Select
            If (Not validTypeOfFile) Then
                retValue = checkDfuFileReturnCode.FwBtTypeError
                Return False
            End If
        End If
        ' The same rule applies to flash PSR files: only .PSRDUALMIKE, for DualMike or Backdoor.
        ' ROM PSR files are not checked against btType.
        If (flashPsrFile <> "") Then
            Dim validTypeOfFile As Boolean = False
            Select Case (Path.GetExtension(flashPsrFile).ToUpperInvariant)
                Case ".PSRDUALMIKE"
                    If (btType = BtType_t.DualMike Or
                        btType = BtType_t.Backdoor) Then
                        validTypeOfFile = True
                    End If
            End Select
            If (Not validTypeOfFile) Then
                retValue = checkDfuFileReturnCode.FwBtTypeError
                Return False
            End If
        End If
        retValue = checkDfuFileReturnCode.NONE
        If (flashDfuFile <> "") Then
            ' The file is renamed by copying it under the new extension and deleting the original.
            ' The returned path uses the new name.
            File.Copy(flashDfuFile, flashDfuFile.Replace(Path.GetExtension(flashDfuFile), ".flashDfu"))
            File.Delete(flashDfuFile)
            flashDfuFile = flashDfuFile.Replace(Path.GetExtension(flashDfuFile), ".flashDfu")
            Try
                ' The DFU file name must start with eight digits: four for the year, two for the
                ' month and two for the day. A name that is too short, has non-digits there or
                ' gives an invalid date ends in FileNameFormatError.
                Dim BtDateString As String = System.IO.Path.GetFileNameWithoutExtension(flashDfuFile)
                Dim day As Integer = Convert.ToInt16(BtDateString.Substring(6, 2))
                Dim month As Integer = Convert.ToInt16(BtDateString.Substring(4, 2))
                Dim year As Integer = Convert.ToInt16(BtDateString.Substring(0, 4))
                newFlashDfuFileDate = New Date(year, month, day)

                ' The two dates are compared by subtracting the values astro.cal_to_jd returns for
                ' them. A positive difference sets only Flash_Dfu (1). A negative one also sets
                ' FlashDfu_DateOld (1 Or 8 = 9). Zero also sets FlashDfu_DateEqual (1 Or 16 = 17).
                Dim dateJd = astro.cal_to_jd(day, month, year, 0, 0, 0, 0)
                Dim fwDateJd = astro.cal_to_jd(fwDate.Day, fwDate.Month, fwDate.Year, 0, 0, 0, 0)

                Dim res As Integer = dateJd - fwDateJd

                If res > 0 Then
                    retValue = retValue Or checkDfuFileReturnCode.Flash_Dfu
                ElseIf res < 0 Then
                    retValue = retValue Or checkDfuFileReturnCode.Flash_Dfu Or checkDfuFileReturnCode.FlashDfu_DateOld
                ElseIf res = 0 Then
                    retValue = retValue Or checkDfuFileReturnCode.Flash_Dfu Or checkDfuFileReturnCode.FlashDfu_DateEqual
                End If
                newFlashDfuFilePath = flashDfuFile

            Catch ex As Exception
                retValue = checkDfuFileReturnCode.FileNameFormatError
                Return False
            End Try

        End If

        If (flashPsrFile <> "") Then
            'key
            File.Copy(flashPsrFile, flashPsrFile.Replace(Path.GetExtension(flashPsrFile), ".flashPsr"))
            File.Delete(flashPsrFile)
            flashPsrFile = flashPsrFile.Replace(Path.GetExtension(flashPsrFile), ".flashPsr")
            newFlashPsrFilePath = flashPsrFile
            retValue = retValue Or checkDfuFileReturnCode.Flash_Psr
        End If

        If (romPsrFile <> "") Then
            'romPsr
            File.Copy(romPsrFile, romPsrFile.Replace(Path.GetExtension(romPsrFile), ".romPsr"))
            File.Delete(romPsrFile)
            romPsrFile = romPsrFile.Replace(Path.GetExtension(romPsrFile), ".romPsr")
            newRomPsrFilePath = romPsrFile
            retValue = retValue Or checkDfuFileReturnCode.Rom_Psr
        End If

        ' At least one file was classified to get here, and each adds a positive flag, so this
        ' point returns True.
        If (retValue > 0) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Reads the Bluetooth address into the PSKey fields, with up to three attempts 500 ms apart.
    ''' After a failed read, the connection is closed before the next attempt only for the first two
    ''' tries. The final handle is closed once, after the loop, in every case.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim isConnected As Boolean = False
        Dim portName As String = ""
        Dim count As Byte = 0

        Try
            addLog("Connessione..." & vbCrLf, False, MyLogClass.logType.DEBUG)

            Do
                If getUsbCsrUutModule(portName) Then
                    If testEngineUsbConnect(portName, myTestEngineHandle) Then
                        If getReadAddr(myTestEngineHandle, PSKey_lap, PSKey_uap, PSKey_nap) Then
                            isConnected = True
                        ElseIf count < 2 Then
                            ' The next try opens a new connection; the last try's is closed after the loop.
                            testEngineUsbClose(myTestEngineHandle)
                        End If
                    End If
                End If

                If Not isConnected Then
                    addLog("NOT Found.", True, MyLogClass.logType.ERROR)
                End If
                Application.DoEvents()
                delayForMS(500)
                count += 1
            Loop Until (isConnected = True) Or (count >= 3)

            If (isConnected) Then
                addLog("Found. " & portName & " (" & myTestEngineHandle.ToString() & ")", True, MyLogClass.logType.DEBUG)
                ' The address is printed as nap, uap, lap, first in hex and then in decimal.
                addLog("Adress: " & Hex(PSKey_nap) & " - " & Hex(PSKey_uap) & " - " & Hex(PSKey_lap) & "(" & PSKey_nap & " - " & PSKey_uap & " - " & PSKey_lap & ")" & vbCrLf, True, MyLogClass.logType.DEBUG)
            Else
                addLog("ABORT.", True, MyLogClass.logType.ERROR)
            End If

            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try

    End Sub

    ''' <summary>
    ''' Closes whatever handle an earlier button left in myTestEngineHandle, for example the one
    ''' Button1_Click keeps open.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If (testEngineUsbClose(myTestEngineHandle)) Then
            addLog("CLOSE OK.", True, MyLogClass.logType.ERROR)
        Else
            addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
        End If

    End Sub

    ''' <summary>
    ''' Runs only when the stored nap differs from the fixed value. It then sets nap and writes the
    ''' full address back using the stored lap and uap. These start at 0, so Button2_Click must read
    ''' the device first to keep its other parts. The write's result is not checked: isConnected
    ''' only means a connection was opened.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim isConnected As Boolean = False
        Dim portName As String = ""
        Dim count As Byte = 0

        Try
            addLog("Connessione..." & vbCrLf, False, MyLogClass.logType.DEBUG)

            If Not PSKey_nap = &H547A Then
                PSKey_nap = &H547A
                Do
                    If getUsbCsrUutModule(portName) Then
                        If testEngineUsbConnect(portName, myTestEngineHandle) Then
                            putWriteBTAddr(myTestEngineHandle, PSKey_lap, CByte(PSKey_uap), CUShort(PSKey_nap))
                            isConnected = True
                        End If
                    End If
                    If Not isConnected Then addLog("NOT Found.", True, MyLogClass.logType.ERROR)
                    Application.DoEvents()
                    delayForMS(500)
                    count += 1
                Loop Until (isConnected = True) Or (count >= 3)
                If (isConnected) Then
                    addLog("Found. " & portName & " (" & myTestEngineHandle.ToString() & ")", True, MyLogClass.logType.DEBUG)
                    addLog("Adress: " & Hex(PSKey_nap) & " - " & Hex(PSKey_uap) & " - " & Hex(PSKey_lap) & "(" & PSKey_nap & " - " & PSKey_uap & " - " & PSKey_lap & ")" & vbCrLf, True, MyLogClass.logType.DEBUG)
                Else
                    addLog("ABORT.", True, MyLogClass.logType.ERROR)
                End If
                If (testEngineUsbClose(myTestEngineHandle)) Then
                    addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
                Else
                    addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
                End If
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try

    End Sub

    ''' <summary>
    ''' Reads user key 9 into a 33-word buffer, logs the words returned and fills the version
    ''' labels. Word 3 is shown as the firmware version. Word 5 maps to hardware "1.0" when it is 0
    ''' or 2, "2.0" when it is 6, and "N.D." otherwise. A failed read closes the engine, but the
    ''' method still goes on to format the buffer and closes again at the end.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim KeyVal(32) As UInt16
        Dim len As UInt32
        Dim Portname As String = ""
        Dim TextInfo As String
        Dim res As Integer
        Dim I As Integer

        Try
            addLog("Connessione...", False, MyLogClass.logType.DEBUG)

            If getUsbCsrUutModule(Portname) Then
                If testEngineUsbConnect(Portname, myTestEngineHandle) Then
                    res = TestEngine.psReadUsrValue(myTestEngineHandle, 9, KeyVal.Count, len, KeyVal)

                    If res <> 1 Then
                        TestEngine.closeTestEngine(myTestEngineHandle)
                    End If

                    TextInfo = ""
                    For I = 0 To len - 1
                        TextInfo = TextInfo & KeyVal(I).ToString("X4") & " "
                    Next
                    lblVerFW.Text = "Ver FW: " & KeyVal(3)
                    If 2 = KeyVal(5) Or 0 = KeyVal(5) Then
                        lblVerHW.Text = "Ver HW: 1.0"
                    ElseIf 6 = KeyVal(5) Then
                        lblVerHW.Text = "Ver HW: 2.0"
                    Else
                        lblVerHW.Text = "Ver HW: N.D."
                    End If
                    addLog(TextInfo, True)
                End If
            End If
            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try

    End Sub

    ''' <summary>
    ''' Reads user key 2 into 25 words. The model label depends on the high byte of word 7: for
    ''' example, 0x0105 formats as "0105", its first two characters are "01", and the label says
    ''' Wireless.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim KeyVal(24) As UInt16
        Dim len As UInt32
        Dim Portname As String = ""
        Dim TextInfo As String
        Dim res As Integer
        Dim I As Integer

        Try
            addLog("Connessione...", False, MyLogClass.logType.DEBUG)

            If getUsbCsrUutModule(Portname) Then
                If testEngineUsbConnect(Portname, myTestEngineHandle) Then
                    res = TestEngine.psReadUsrValue(myTestEngineHandle, 2, KeyVal.Count, len, KeyVal)

                    If res <> 1 Then
                        TestEngine.closeTestEngine(myTestEngineHandle)
                    End If

                    TextInfo = ""
                    For I = 0 To len - 1
                        TextInfo = TextInfo & KeyVal(I).ToString("X4") & " "
                    Next
                    If Microsoft.VisualBasic.Left(KeyVal(7).ToString("X4"), 2) = "01" Then
                        lblModel.Text = "Model: Wireless"
                    Else
                        lblModel.Text = "Model: NO Wireless"
                    End If
                    addLog(TextInfo, True)
                End If
            End If
            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try

    End Sub

    ''' <summary>
    ''' Same read as Button6_Click. Only on success it sets word 0 to 12 and writes back the same
    ''' number of words it read. The write result is used as a Boolean, so any nonzero value is
    ''' logged as OK.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim KeyVal(24) As UInt16
        Dim len As UInt32
        Dim Portname As String = ""
        Dim TextInfo As String
        Dim res As Integer
        Dim I As Integer

        Try
            addLog("Connessione...", False, MyLogClass.logType.DEBUG)

            If getUsbCsrUutModule(Portname) Then
                If testEngineUsbConnect(Portname, myTestEngineHandle) Then
                    res = TestEngine.psReadUsrValue(myTestEngineHandle, 2, KeyVal.Count, len, KeyVal)

                    If res = 1 Then
                        TextInfo = ""
                        For I = 0 To len - 1
                            TextInfo = TextInfo & KeyVal(I).ToString("X4") & " "
                        Next
                        If Microsoft.VisualBasic.Left(KeyVal(7).ToString("X4"), 2) = "01" Then
                            lblModel.Text = "Model: Wireless"
                        Else
                            lblModel.Text = "Model: NO Wireless"
                        End If
                        addLog(TextInfo, True)
                        KeyVal(0) = 12
                        If (TestEngine.psWriteUsrValue(myTestEngineHandle, 2, len, KeyVal)) Then
                            addLog("WRITE OK.", True, MyLogClass.logType.DEBUG)
                        Else
                            addLog("WRITE NON OK.", True, MyLogClass.logType.ERROR)
                        End If
                    End If
                End If
            End If
            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try


    End Sub

    ''' <summary>
    ''' Opens the device, sends a warm reset over that handle, and closes it whether or not the
    ''' connection or reset worked.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim Portname As String = ""

        addLog("Connessione...", False, MyLogClass.logType.DEBUG)

        If getUsbCsrUutModule(Portname) Then
            If testEngineUsbConnect(Portname, myTestEngineHandle) Then
                If testEngineWarmReset(Portname, myTestEngineHandle) Then
                    addLog("OK Reset", True, MyLogClass.logType.DEBUG)
                Else
                    addLog("Error reset", True, MyLogClass.logType.ERROR)
                End If
            End If
        End If

        If (testEngineUsbClose(myTestEngineHandle)) Then
            addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
        Else
            addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
        End If
    End Sub

    ''' <summary>
    ''' Reads user key 1 into four words. Each word is logged in hex and then as its high and low
    ''' bytes in two-digit decimal. For example, 0x1722 becomes "23" then "34", giving "2334". A
    ''' byte above 99 prints three digits.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim KeyVal(3) As UInt16
        Dim len As UInt32
        Dim Portname As String = ""
        Dim TextInfo As String
        Dim TextRead As String
        Dim I As Integer
        Dim res As Integer

        Try
            addLog("Connessione...", False, MyLogClass.logType.DEBUG)

            If getUsbCsrUutModule(Portname) Then
                If testEngineUsbConnect(Portname, myTestEngineHandle) Then

                    res = TestEngine.psReadUsrValue(myTestEngineHandle, 1, KeyVal.Count, len, KeyVal)

                    If res <> 1 Then
                        TestEngine.closeTestEngine(myTestEngineHandle)
                    End If

                    TextInfo = ""
                    TextRead = ""
                    For I = 0 To len - 1
                        TextInfo = TextInfo & KeyVal(I).ToString("X4") & " "
                        TextRead = TextRead & Convert.ToInt32(Microsoft.VisualBasic.Left(KeyVal(I).ToString("X4"), 2), 16).ToString("D2") & Convert.ToInt32(Microsoft.VisualBasic.Right(KeyVal(I).ToString("X4"), 2), 16).ToString("D2")
                    Next
                    addLog(TextInfo, True)
                    addLog(TextRead, True)
                End If
            End If
            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            Dim Portname As String = ""

            addLog("Connessione...", False, MyLogClass.logType.DEBUG)

            If getUsbCsrUutModule(Portname) Then
                If testEngineUsbConnect(Portname, myTestEngineHandle) Then

                    ' Merges a PSR file with a fixed name from the application folder into the
                    ' device. The library's result is used as a Boolean.
                    If TestEngine.psMergeFromFile(myTestEngineHandle, Application.StartupPath & "\20211705.psrdualmike") Then
                        addLog("MERGE OK.", True, MyLogClass.logType.DEBUG)
                    Else
                        addLog("MERGE NON OK.", True, MyLogClass.logType.ERROR)
                    End If
                End If
            End If
            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try

    End Sub

    ''' <summary>
    ''' The cold reset runs only if myTestEngineHandle is nonzero. The handle is then closed and set
    ''' to zero, and a five-second countdown (5 down to 1) is shown. The thread sleeps between
    ''' updates.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.Rebooting)
        testEngineColdReset()
        testEngineDisconnect()
        Dim timeCount As Integer = 5
        Do
            System.Threading.Thread.Sleep(1000)
            Label1.Text = (Language.getLangStr(currentLanguage, LanguageString_t.Rebooting) & timeCount.ToString) & Language.getLangStr(currentLanguage, LanguageString_t.Sec)
            Application.DoEvents()
            timeCount -= 1
        Loop Until timeCount < 1
    End Sub
    ''' <summary>
    ''' Downloads an encrypted string for the requested product and decrypts it with _3desLib. The
    ''' result is forced to exactly 16 characters by cutting it or padding it on the right with '0';
    ''' for example, a 10-character result gains six '0'. An unknown type leaves the downloaded text
    ''' empty. Any exception, including a network or decrypt failure, gives "".
    ''' </summary>
    Private Function getDualXXXCode(type As String) As String
        Try
            Dim dualmikecode As String
            Dim client As New System.Net.WebClient
            Dim encDataString As String = ""
            Select Case type
                Case "DUALMIKE"
                    encDataString = client.DownloadString("http://webservices.vendor.example:50303/webservices/dualmike/requestusr1code.php")
                Case "DUALHEADSET"
                    encDataString = client.DownloadString("http://webservices.vendor.example:50303/webservices/dualheadset/requestusr7code.php")
            End Select

            Dim dec As _3desLib = New _3desLib

            dualmikecode = dec.Decrypt(encDataString)
            If dualmikecode.Length > 16 Then
                dualmikecode = dualmikecode.Substring(0, 16)
            End If
            If dualmikecode.Length < 16 Then
                dualmikecode = dualmikecode.PadRight(16, "0"c)
            End If
            Return dualmikecode

        Catch ex As Exception
            Return ""
        End Try

    End Function
    Private Function getDualMikeUsr1Code() As String
        Return getDualXXXCode("DUALMIKE")
    End Function
    Private Function getDualHedsetUsr7Code() As String
        Return getDualXXXCode("DUALHEADSET")
    End Function
    ''' <summary>
    ''' Sends the current program version to the update service and returns its raw reply.
    ''' Button17_Click reads "OK" as up to date and anything else as a setup file name. A failure
    ''' returns "".
    ''' </summary>
    Private Function getVersioneSW() As String
        Dim versione As String = "1.13"
        'contattare il server 
        Try
            Dim client As New System.Net.WebClient
            Dim encDataString As String
            encDataString = client.DownloadString(BASE_URL_UPDATER & "dualmikeupdater.php?version=" & versione)
            Return encDataString
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Saves the server file of the same name into tempDir. Any network or file error gives False.
    ''' </summary>
    Private Function DownloadFile(sFile As String) As Boolean
        ' Il nome deve essere prima il file del server e poi la copia  
        Try
            Dim webClient As New System.Net.WebClient

            webClient.DownloadFile(BASE_URL_UPDATER & sFile, tempDir & "\" & sFile)
            Return True

        Catch ex As Exception
            Return False

        End Try
    End Function
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim code As String = ""
        code = getDualMikeUsr1Code()
        If code <> "" Then
            addLog("DualMike cod: " & code, True, MyLogClass.logType.DEBUG)
        Else
            addLog("DualMike cod: NULL" & code, True, MyLogClass.logType.ERROR)
        End If

    End Sub

    ''' <summary>
    ''' Starts an update: other updaterPro processes (not this one) and any update console are
    ''' killed, and the log is reopened in the application folder. After a five-second countdown the
    ''' board gets a cold reset and is disconnected. Unless btType is DetachAndReattach, it makes
    ''' sure a package is chosen and stores the path in settings and Setup.ini. Finally the 500 ms
    ''' timer is started, and gpTimer_Tick does the check and download.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim proc As System.Diagnostics.Process
        Dim logFullPath As String
        For Each proc In System.Diagnostics.Process.GetProcessesByName("updaterPro")
            If proc.Id <> Process.GetCurrentProcess.Id Then
                proc.Kill()
            End If
        Next
        For Each proc In System.Diagnostics.Process.GetProcessesByName("DFUUpdateConsole")
            proc.Kill()
        Next
        Application.DoEvents()

        ' logFullPath is set to empty right before the test, so the log always goes to log.txt in
        ' the application folder.
        logFullPath = ""
        If logFullPath = "" OrElse Not System.IO.File.Exists(logFullPath) Then
            logFullPath = appPath & "\log.txt"
        End If

        myLog = New MyLogClass(logFullPath, True)
        myLog.Write("Update started [" & PROGNAME & " " & VERSIONE & "]", MyLogClass.logType.INFO, True)
        Label1.Text = Language.getLangStr(currentLanguage, LanguageString_t.Rebooting)
        Dim timeCount As Integer = 5
        Do
            System.Threading.Thread.Sleep(1000)
            Label1.Text = (Language.getLangStr(currentLanguage, LanguageString_t.Rebooting) & timeCount.ToString) & Language.getLangStr(currentLanguage, LanguageString_t.Sec)
            Application.DoEvents()
            timeCount -= 1
        Loop Until timeCount < 1
        ' The cold reset only reaches the device if a connection is still open in
        ' myTestEngineHandle. With a zero handle, testEngineColdReset returns False at once.
        testEngineColdReset()
        testEngineDisconnect()

        If btType <> BtType_t.DetachAndReattach Then
            If fwFilePath = "" Then
                Dim fileDialog As New OpenFileDialog
                fileDialog.Filter = "Update files|*.zip;*.btx;*.zaldetiafirmware;*.dfu;*.psr|All Files|*.*"

                If fileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If (File.Exists(fileDialog.FileName)) Then
                        fwFilePath = fileDialog.FileName
                        myLog.Write("selected fwFilePath " & fwFilePath, MyLogClass.logType.INFO, True)
                    End If
                End If
            End If
            ' With no package chosen, the process ends through launchBtUpdaterProAndExit, so the
            ' lines below run only with a path set.
            If fwFilePath = "" Then
                myLog.Write("Parameters fwfile or date", MyLogClass.logType.ERROR, True)
                MessageBox.Show("There is an error in the program parameters.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                launchBtUpdaterProAndExit()
            End If
            My.Settings.LastDualMikeUpdateFile = fwFilePath
            My.Settings.Save()
            SalvaFileINI()
        End If

        Application.DoEvents()
        gpTimer.Interval = 500
        gpTimer.Start()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' A UInteger compared with Nothing is compared with 0, so no reset is sent without a
    ''' connection. Only a return value of 1 from the cold-reset command counts as success.
    ''' </summary>
    Public Function testEngineColdReset() As Boolean
        Dim res As Integer

        If myTestEngineHandle = Nothing Then Return False
        res = TestEngine.bccmdSetColdReset(myTestEngineHandle, USBRetryTimeout)
        If res = 1 Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Setting the handle to zero makes a later testEngineColdReset return False without calling
    ''' the library.
    ''' </summary>
    Public Sub testEngineDisconnect()
        TestEngine.closeTestEngine(myTestEngineHandle)
        myTestEngineHandle = Nothing

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Needs an open myTestEngineHandle. Reads user key 9 and derives posMod from word 3: 100 to
    ''' 107 give 0, 108 or 109 give 1, and anything else 2. The firmware text puts dots between the
    ''' first three digits of word 3, so 108 becomes "1.0.8" and a two-digit 95 becomes "9.5.". The
    ''' hardware text uses the same word 5 mapping as Button5_Click.
    ''' </summary>
    Private Sub ReadDualMikeVersion(ByRef sVerFW As String, ByRef sVerHW As String, ByRef posMod As Byte)
        Dim KeyVal(32) As UInt16
        Dim len As UInt32
        Dim res As Integer

        res = TestEngine.psReadUsrValue(myTestEngineHandle, 9, KeyVal.Count, len, KeyVal)

        If Not res = 1 Then
            TestEngine.closeTestEngine(myTestEngineHandle)
        End If

        If KeyVal(3) >= 100 And KeyVal(3) <= 107 Then
            posMod = 0
        ElseIf KeyVal(3) = 108 Or KeyVal(3) = 109 Then
            posMod = 1
        Else
            posMod = 2
        End If

        sVerFW = "Ver FW: " & Mid(KeyVal(3), 1, 1) & "." & Mid(KeyVal(3), 2, 1) & "." & Mid(KeyVal(3), 3, 1)


        If 2 = KeyVal(5) Or 0 = KeyVal(5) Then
            sVerHW = "Ver HW: 1.0"
        ElseIf 6 = KeyVal(5) Then
            sVerHW = "Ver HW: 2.0"
        Else
            sVerHW = "Ver HW: N.D."
        End If


    End Sub

    ''' <summary>
    ''' posMod from ReadDualMikeVersion chooses where the model code is read. A value of 1 reads the
    ''' high byte of word 7; anything else reads the low byte of word 6. "01" means Wireless, "00"
    ''' Cable, and anything else "???". For example, word 6 = 0x0300 gives "00" and so Cable. The
    ''' raw code is stored in My.Settings.Model without saving.
    ''' </summary>
    Private Function ReadDualMikeModel(PosModel As Byte) As String
        Dim KeyVal(24) As UInt16
        Dim len As UInt32
        Dim res As Integer

        Try
            res = TestEngine.psReadUsrValue(myTestEngineHandle, 2, KeyVal.Count, len, KeyVal)
            If Not res = 1 Then
                TestEngine.closeTestEngine(myTestEngineHandle)
            End If
            ReadDualMikeModel = ""
            Dim strTemp As String
            If PosModel = 1 Then
                strTemp = Microsoft.VisualBasic.Left(KeyVal(7).ToString("X4"), 2)
            Else
                strTemp = Microsoft.VisualBasic.Right(KeyVal(6).ToString("X4"), 2)
            End If

            Select Case strTemp
                Case "01"
                    ReadDualMikeModel = "Model: Wireless"
                Case "00"
                    ReadDualMikeModel = "Model: Cable"
                Case Else
                    ReadDualMikeModel = "???"
            End Select
            My.Settings.Model = strTemp

        Catch ex As Exception
            ReadDualMikeModel = "???"
        End Try

    End Function
    ''' <summary>
    ''' Reads key 264 from store 0, up to 40 words, stopping at the first zero word. Each word holds
    ''' two characters: the low byte comes first in the result. A zero high byte is dropped. For
    ''' example, 0x4241 gives "AB" and 0x0043 gives "C". A real '0' character in the high byte is
    ''' dropped too, because zero bytes are first turned into '0' placeholders. A failed read
    ''' returns "".
    ''' </summary>
    Private Function ReadZaldetiaModel() As String
        Dim modelNumber As String = ""
        Dim strRes As String = ""
        Dim m As String = ""
        Dim I As Byte

        Dim VarValue(39) As UInt16
        Dim ActualLen As UInt16

        If 1 = TestEngine.psRead(myTestEngineHandle, 264, 0, CUShort(VarValue.Length), VarValue, ActualLen) Then
            modelNumber = ""

            For I = 0 To VarValue.Length - 1
                If VarValue(I) = 0 Then Exit For
                modelNumber = modelNumber & VarValue(I).ToString("X4")
            Next

        End If
        m = ""
        For I = 1 To modelNumber.Length Step 2
            If Mid(modelNumber, I, 2) <> "00" Then
                m = m & Chr(Convert.ToByte(Mid(modelNumber, I, 2), 16))
            Else
                m = m & "0"
            End If
        Next

        strRes = ""
        For I = 0 To m.Length - 2 Step 2
            If (m(I) <> "0") Then
                strRes = strRes & m(I + 1) & m(I)
            Else
                strRes = strRes & m(I + 1)
            End If
        Next

        Return strRes
    End Function
    ''' <summary>
    ''' Reads the crystal trim offset into a local variable and shows it, or "Error" when the call
    ''' does not return 1. The connection is closed only when it was opened.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim Portname As String = ""
        Dim ftrim_offset As Double

        If getUsbCsrUutModule(Portname) Then
            If testEngineUsbConnect(Portname, myTestEngineHandle) Then
                If TestEngine.psReadXtalOffset(myTestEngineHandle, ftrim_offset) <> 1 Then
                    MsgBox("Error")
                Else
                    MsgBox(ftrim_offset)
                End If
                testEngineUsbClose(myTestEngineHandle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the device to restore all keys to factory values, using the library's result as a
    ''' Boolean. The connection is then closed.
    ''' </summary>
    Private Sub Button14_Click_1(sender As Object, e As EventArgs) Handles Button14.Click
        Dim Portname As String = ""
        If getUsbCsrUutModule(Portname) Then
            If testEngineUsbConnect(Portname, myTestEngineHandle) Then
                If TestEngine.psFactoryRestoreAll(myTestEngineHandle) Then
                    addLog("Factory Restore OK", True, MyLogClass.logType.DEBUG)
                Else
                    addLog("Factory Restore Error", True, MyLogClass.logType.ERROR)
                End If
                testEngineUsbClose(myTestEngineHandle)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Writes a fixed Bluetooth address made of the three constants below, with up to three
    ''' attempts. As in Button4_Click, isConnected means only that a connection opened; the write's
    ''' own result is not checked.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim isConnected As Boolean = False
        Dim portName As String = ""
        Dim count As Byte = 0

        Try
            addLog("Connessione..." & vbCrLf, False, MyLogClass.logType.DEBUG)

            PSKey_lap = 10000
            PSKey_nap = &H547A
            PSKey_uap = 82
            Do
                If getUsbCsrUutModule(portName) Then
                    If testEngineUsbConnect(portName, myTestEngineHandle) Then
                        putWriteBTAddr(myTestEngineHandle, PSKey_lap, CByte(PSKey_uap), CUShort(PSKey_nap))
                        isConnected = True
                    End If
                End If
                If Not isConnected Then addLog("NOT Found.", True, MyLogClass.logType.ERROR)
                Application.DoEvents()
                delayForMS(500)
                count += 1
            Loop Until (isConnected = True) Or (count >= 3)
            If (isConnected) Then
                addLog("Found. " & portName & " (" & myTestEngineHandle.ToString() & ")", True, MyLogClass.logType.DEBUG)
                addLog("Adress: " & Hex(PSKey_nap) & " - " & Hex(PSKey_uap) & " - " & Hex(PSKey_lap) & "(" & PSKey_nap & " - " & PSKey_uap & " - " & PSKey_lap & ")" & vbCrLf, True, MyLogClass.logType.DEBUG)
            Else
                addLog("ABORT.", True, MyLogClass.logType.ERROR)
            End If
            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If

        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try
    End Sub


    ''' <summary>
    ''' Checks for a newer version. "OK" means already up to date, and an empty reply is reported as
    ''' a connection problem. Otherwise it empties tempDir, starts the old uninstaller if present,
    ''' downloads the named setup and runs it. It then closes the form and ends the application. The
    ''' uninstaller is started without waiting, so it runs alongside the download.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim sFile As String = ""

        sFile = getVersioneSW()
        If sFile <> "" Then
            If sFile = "OK" Then MsgBox("SW già aggiornato") : Exit Sub
        Else
            MsgBox("Problemi di connessione a internet")
            Exit Sub
        End If
        ' Only the file name of the server's answer is used, so the setup is saved and run in tempDir.
        sFile = IO.Path.GetFileName(sFile.Replace("\"c, "/"c))
        SvuotaDir(tempDir)
        If My.Computer.FileSystem.FileExists("C:\Program Files (x86)\DualMileUpdater\unins000.exe") Then UnistallOldVer()
        MsgBox("Scarico il file " & sFile)
        If DownloadFile(sFile) Then
            StartSetup(sFile)
            Me.Close()
            End
        Else
            MsgBox("SW già aggiornato")
        End If


    End Sub
    ''' <summary>
    ''' Deletes only the files directly inside the directory; subfolders and their contents stay.
    ''' There is no exception handling, so a missing directory or a locked file throws to the
    ''' caller.
    ''' </summary>
    Public Sub SvuotaDir(directory As String)
        Dim myDir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(directory)
        Dim FI As System.IO.FileInfo
        For Each FI In myDir.GetFiles()
            FI.Delete()
        Next

    End Sub
    ''' <summary>
    ''' Starts the downloaded setup from tempDir and returns at once without waiting for it to
    ''' finish.
    ''' </summary>
    Public Sub StartSetup(sFile As String)
        Dim procStartInfo = New System.Diagnostics.ProcessStartInfo(tempDir & "\" & sFile)
        Dim proc = New System.Diagnostics.Process()

        procStartInfo.WorkingDirectory = tempDir
        procStartInfo.CreateNoWindow = True
        procStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        proc.StartInfo = procStartInfo
        proc.Start()

    End Sub
    ''' <summary>
    ''' Starts the uninstaller at its fixed path with tempDir as working directory, without waiting
    ''' for it.
    ''' </summary>
    Public Sub UnistallOldVer()
        'C:\Program Files (x86)\DualMileUpdater\unins000.exe
        Dim procStartInfo = New System.Diagnostics.ProcessStartInfo("C:\Program Files (x86)\DualMileUpdater\unins000.exe")
        Dim proc = New System.Diagnostics.Process()

        procStartInfo.WorkingDirectory = tempDir
        procStartInfo.CreateNoWindow = True
        procStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        proc.StartInfo = procStartInfo
        proc.Start()

    End Sub

    ''' <summary>
    ''' Opens the device and writes user key 1 through ScritturaUSR1INI. The Boolean result is not
    ''' logged. The connection is closed afterwards in either case.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim Portname As String = ""

        Try
            addLog("Connessione...", False, MyLogClass.logType.DEBUG)

            If getUsbCsrUutModule(Portname) Then
                If testEngineUsbConnect(Portname, myTestEngineHandle) Then
                    ScritturaUSR1INI()
                End If
            End If
            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try

    End Sub
    ''' <summary>
    ''' Requires an open myTestEngineHandle. The value written is the literal assigned second, not
    ''' the settings value read before it. The 16 characters are cut into four 4-character groups,
    ''' each parsed as a decimal number: a group "0012" becomes 12, not 0x12. A group above 65535
    ''' throws. Only a return value of 1 from the write counts as success.
    ''' </summary>
    Private Function ScritturaUSR1INI() As Boolean

        Dim KeyVal(3) As UInt16
        Dim len As UInt32
        Dim ScritturaKEY As String
        Dim strCiclo As String = ""

        ScritturaKEY = My.Settings.PSKEY_USR1
        ScritturaKEY = "3335000020605182"
        len = 4

        If Not ScritturaKEY = "" Then
            KeyVal(0) = Convert.ToUInt16(Mid(ScritturaKEY, 1, 4))
            KeyVal(1) = Convert.ToUInt16(Mid(ScritturaKEY, 5, 4))
            KeyVal(2) = Convert.ToUInt16(Mid(ScritturaKEY, 9, 4))
            KeyVal(3) = Convert.ToUInt16(Mid(ScritturaKEY, 13, 4))
            If Not TestEngine.psWriteUsrValue(myTestEngineHandle, 1, len, KeyVal) = 1 Then
                Return False
            End If
        Else
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Opens the device and writes user key 2 built from the form settings through WriteUSR2. The
    ''' connection is closed afterwards whatever the result.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Dim Portname As String = ""

        Try
            addLog("Connessione...", False, MyLogClass.logType.DEBUG)

            If getUsbCsrUutModule(Portname) Then
                If testEngineUsbConnect(Portname, myTestEngineHandle) Then
                    WriteUSR2()
                End If
            End If
            If (testEngineUsbClose(myTestEngineHandle)) Then
                addLog("CLOSE OK.", True, MyLogClass.logType.DEBUG)
            Else
                addLog("CLOSE NON OK.", True, MyLogClass.logType.ERROR)
            End If
        Catch ex As Exception
            addLog(ex.Message, True, MyLogClass.logType.ERROR)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the ten words of user key 2 from My.Settings. Each word is the setting strings joined
    ''' together and parsed as hex. For example, Language "1", RogerBeep "0" and RogerBeepVol "3"
    ''' give "103", which is 0x103 = 259. A joined string that is not hex, or longer than four
    ''' digits, throws to the caller. Only a return value of 1 from the write counts as success.
    ''' </summary>
    Private Function WriteUSR2() As Boolean
        Dim KeyVal(9) As UInt16
        Dim len As UInt32
        len = KeyVal.Length

        KeyVal(0) = Convert.ToUInt16(My.Settings.Color_Ring, 16)
        KeyVal(1) = Convert.ToUInt16(My.Settings.Color_PPT_CB, 16)
        KeyVal(2) = Convert.ToUInt16(My.Settings.Language & My.Settings.RogerBeep & My.Settings.RogerBeepVol, 16)
        KeyVal(3) = Convert.ToUInt16(My.Settings.InvertedPTT & My.Settings.LoopBack, 16)
        KeyVal(4) = Convert.ToUInt16(My.Settings.LoopMicGain & My.Settings.LoopVol, 16)
        KeyVal(5) = Convert.ToUInt16(My.Settings.PhoneMicGain & My.Settings.CBTalkMicGain, 16)
        KeyVal(6) = Convert.ToUInt16(My.Settings.LedSatus & My.Settings.Wireless, 16)
        KeyVal(7) = Convert.ToUInt16(My.Settings.Dongle & My.Settings.EQ, 16)
        KeyVal(8) = Convert.ToUInt16(My.Settings.Echo & My.Settings.PTTDualCentralUp & My.Settings.PTTDualCentralDown, 16)
        KeyVal(9) = Convert.ToUInt16(My.Settings.PTTDualCentralUp & My.Settings.PTTDualCentralDown & My.Settings.PTTDualAlternate & My.Settings.HandsFree, 16)

        If Not TestEngine.psWriteUsrValue(myTestEngineHandle, 2, len, KeyVal) = 1 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Carries the title, buttons and icon for the optional dialog in addLog. Passing Nothing there
    ''' means no dialog is shown.
    ''' </summary>
    Private Class messageBoxInfo
        Public title As String
        Public buttons As MessageBoxButtons
        Public icon As MessageBoxIcon

        Public Sub New(_title As String, _buttons As MessageBoxButtons, _icon As MessageBoxIcon)
            title = _title
            buttons = _buttons
            icon = _icon
        End Sub
    End Class

    ''' <summary>
    ''' Board types with fixed numeric values. frmDebug_Load always picks DualMike. checkDfuFile
    ''' accepts DualMike files for DualMike and Backdoor only. DetachAndReattach makes
    ''' Button13_Click skip choosing a package. DualMike also adds --btgo to the console and selects
    ''' the DualMike updater.
    ''' </summary>
    Public Enum BtType_t As Integer
        Unk = 0
        NextPro = 1
        X1Pro = 2
        X2Pro = 3
        NextProMWE = 4
        X1ProMWE = 5
        X2ProMWE = 6
        X1ProS = 7
        X2ProS = 8
        XIL = 9
        XIL16 = 10
        GO = 11
        Mini = 12
        DualMike = 13
        Mesh = 14
        Backdoor = 15
        DetachAndReattach = 16
    End Enum

    ''' <summary>
    ''' The Windows API that turns a long path into its 8.3 short form in the supplied buffer.
    ''' downloadDFU calls it after an exit code of -2 and ignores the length it returns.
    ''' </summary>
    Public Declare Auto Function GetShortPathName Lib "kernel32.dll" Alias "GetShortPathName" (ByVal lpszLongPath As String, ByVal lpszShortPath As System.Text.StringBuilder, ByVal cchBuffer As Integer) As Integer

End Class
