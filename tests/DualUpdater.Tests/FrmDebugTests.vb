Imports System.Text.RegularExpressions
Imports System.Management
Imports DualUpdater

''' <summary>
''' The device jobs through frmDebug's own buttons, on the CSR8670 stand-in; each test starts
''' from the device's factory store (Factory Restore, then close) with appPath in a folder of its own.
''' Read FTRIM is not tried here: its answer is a modal message box.
''' </summary>
Public Class FrmDebugTests
    Inherits OwnFolderTest

    Private ReadOnly frm As frmDebug

    Public Sub New()
        Directory.CreateDirectory(appPath)
        ' VersioneFW= becomes VersioneFW=1.1.2, which the first test reads back through
        ' My.Settings.
        File.WriteAllText(appPath & "\Setup.ini", File.ReadAllText(runPath & "\Setup.ini").Replace("VersioneFW=", "VersioneFW=1.1.2"))
        frm = New frmDebug()
        frm.Show()
        Press(frm.Button14)
        Press(frm.Button3)
    End Sub

    ''' <summary>Clicks b and gives what the job added to the log box.</summary>
    Private Function Press(b As Button) As String
        ' Returns only the text appended after the click. This needs PerformClick to finish the
        ' job before returning and the log box to only grow.
        Dim before As Integer = frm.txtLog.TextLength
        b.PerformClick()
        Return frm.txtLog.Text.Substring(before)
    End Function

    <Fact>
    Public Sub OpensConnectsResetsClosesAndLogsEachLineWithTimeAndType()
        Assert.Equal("1.1.2", Global.DualUpdater.My.Settings.VersioneFW)
        ' The constructor already closed the device, so a second close reports failure.
        Assert.Contains("CLOSE NON OK.", Press(frm.Button3))
        Assert.Contains("Found. \\.\csr0 (", Press(frm.Button1))
        Assert.Contains("CLOSE OK.", Press(frm.Button3))
        Assert.Contains("OK Reset", Press(frm.Button8))
        ' The constructor's two jobs are logged first, which puts the connect line at index 3 of
        ' the seven.
        Dim lines = File.ReadAllLines(appPath & "\log.txt")
        Assert.Equal(7, lines.Length)
        ' Each line starts with a yyyy-MM-dd HH:mm:ss stamp and the level DEBUG or ERROR.
        Assert.All(lines, Sub(l) Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d (DEBUG|ERROR): ", l))
        Assert.Matches("DEBUG: Connessione\.\.\.Found\. \\\\\.\\csr0 \(\d+\)$", lines(3))
    End Sub

    <Fact>
    Public Sub ReadsAndWritesTheBtAddress()
        ' Each part is shown in hex, then in decimal: 5B is 91 and 3F81C4 is 4161988.
        Assert.Contains("Adress: 2 - 5B - 3F81C4(2 - 91 - 4161988)", Press(frm.Button2))
        Press(frm.Button4)
        ' Button4 changes only the first part (547A, 21626); Button16 then changes the other two.
        Assert.Contains("Adress: 547A - 5B - 3F81C4(21626 - 91 - 4161988)", Press(frm.Button2))
        Press(frm.Button16)
        Assert.Contains("Adress: 547A - 52 - 2710(21626 - 82 - 10000)", Press(frm.Button2))
    End Sub

    <Fact>
    Public Sub ReadsKeys9And2AndChangesTheRingColour()
        Assert.Contains("0001 0000 0000 0070 0000 0002 ", Press(frm.Button5))
        Assert.Equal({"Ver FW: 112", "Ver HW: 1.0"}, {frm.lblVerFW.Text, frm.lblVerHW.Text})
        Assert.Contains("0000 003C 0002 0000 090E 0A09 0101 0100 0010 1001 ", Press(frm.Button6))
        Assert.Equal("Model: Wireless", frm.lblModel.Text)
        ' The ring job logs key 2 as it was before writing; only the next read shows the first
        ' word turned to 000C.
        Dim ring = Press(frm.Button7)
        Assert.Contains("0000 003C 0002 0000 090E 0A09 0101 0100 0010 1001 ", ring)
        Assert.Contains("WRITE OK.", ring)
        Assert.Contains("000C 003C 0002 0000 090E 0A09 0101 0100 0010 1001 ", Press(frm.Button6))
    End Sub

    <Fact>
    Public Sub WritesSecKeys1And2SeenByReadSetKeyAndReadKey2()
        Assert.Contains("0C05 0206 0308 123C ", Press(frm.Button9))
        Press(frm.Button18)
        Dim usr1 = Press(frm.Button9)
        Assert.Contains("0D07 0000 080C 143E ", usr1)
        Assert.Contains("1307000008122062", usr1)
        ' Button19 shows through key 2: its seventh and eighth words go from 0101 0100 to 0100
        ' 0000.
        Press(frm.Button19)
        Assert.Contains("0000 003C 0002 0000 090E 0A09 0100 0000 0010 1001 ", Press(frm.Button6))
    End Sub

    <Fact>
    Public Sub MergesAPsrFileUntilFactoryRestoreAndRefusesABadOrMissingOne()
        ' The merge reads this file from StartupPath; the Finally removes it even when an assert
        ' fails.
        Dim psr = Application.StartupPath & "\20211705.psrdualmike"
        Try
            ' USR9 fills Read key 9's array of 33 words.
            File.WriteAllText(psr, "// test keys" & vbCrLf & "&028b = 0d07 0000 080c 143e  // USR1" & vbCrLf &
                              "&0293 = " & String.Join(" ", Enumerable.Range(1, 33).Select(Function(i) i.ToString("x4"))) & vbCrLf)
            Assert.Contains("MERGE OK.", Press(frm.Button10))
            Assert.Contains("0D07 0000 080C 143E ", Press(frm.Button9))
            ' Stripping CR makes the check hold for either line break. 0020 0021 are the last two
            ' of the 33 words, so key 9 was read in full.
            Assert.Contains("0020 0021 " & vbLf & "CLOSE OK.", Press(frm.Button5).Replace(vbCr, ""))
            ' Factory Restore undoes the merged USR1 value.
            Assert.Contains("Factory Restore OK", Press(frm.Button14))
            Assert.Contains("0C05 0206 0308 123C ", Press(frm.Button9))
            ' A word that is not hex, and then no file at all, both fail the merge and leave the
            ' factory value.
            File.WriteAllText(psr, "&028b = 0d07 zz")
            Assert.Contains("MERGE NON OK.", Press(frm.Button10))
            File.Delete(psr)
            Assert.Contains("MERGE NON OK.", Press(frm.Button10))
            Assert.Contains("0C05 0206 0308 123C ", Press(frm.Button9))
        Finally
            File.Delete(psr)
        End Try
    End Sub

    <Fact>
    Public Sub DfuProveColdResetsDisconnectsAndCountsDown()
        Press(frm.Button1)
        Press(frm.Button11)
        Assert.Equal(Language.getLangStr(Language.Language_t.EN, 14) & "1" & Language.getLangStr(Language.Language_t.EN, 15), frm.Label1.Text)
        ' After the cold reset the device is disconnected, so closing it fails.
        Assert.Contains("CLOSE NON OK.", Press(frm.Button3))
    End Sub

    <Fact>
    Public Sub PublicCallsAnswerFromTheDevice()
        Dim spi As New Dictionary(Of String, String)
        Dim h As UInteger
        Dim data(7) As UShort
        Dim alen As Short
        ' Here the call returns False and leaves the dictionary empty.
        Assert.False(frmDebug.getUsbSpiModules(spi))
        Assert.Empty(spi)
        Assert.True(frm.testFlashConnect("\\.\csr0", h))
        ' Only csr0 answers; csr9 returns False.
        Assert.False(frm.testFlashConnect("\\.\csr9", h))
        Assert.True(frm.testE2Connect("\\.\csr0", h))
        Assert.True(frm.testEngineUsbConnect("\\.\csr0", h))
        Assert.True(frm.getReadKey(h, 1, 0, 8, data, alen))
        ' alen comes back as 4, so only four of the eight slots are compared. They hold the
        ' factory address with its parts in reverse order: 3F and 81C4 make 3F81C4, then 5B, then
        ' 2.
        Assert.Equal(New UShort() {&H3F, &H81C4, &H5B, &H2}, data.Take(alen))
        Assert.True(frm.testEngineUsbClose(h))
    End Sub

    <Fact>
    Public Sub QueryWmiCountsTheDevicesWithTheIdPrefix()
        Dim objs As List(Of ManagementObject) = Nothing
        ' The pattern doubles the backslash, while the DeviceID read back holds a single one; the
        ' return is the number of objects found.
        Assert.Equal(1, frmDebug.queryWMI(objs, "USB\\VID_0A12&PID_0001"))
        Assert.StartsWith("USB\VID_0A12&PID_0001\", objs(0)("DeviceID").ToString())
        Assert.Equal(0, frmDebug.queryWMI(objs, "USB\\VID_0A12&PID_0002"))
        ' No match gives 0 and an empty list, not Nothing.
        Assert.Empty(objs)
    End Sub
End Class
