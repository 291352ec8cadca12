Imports System.Reflection
Imports Ionic.Zip
Imports DualUpdater
Imports Code = DualUpdater.frmDebug.checkDfuFileReturnCode

''' <summary>
''' DownLoad FW DFU through the DFUUpdateConsole stand-in, and checkDfuFile's return codes,
''' with appPath and tempDir in a folder of their own.
''' </summary>
Public Class DownloadTests
    Inherits OwnFolderTest

    ''' <summary>
    ''' Each test gets a fresh form, built only after SeedAsTheMainWindowDoes has put tempDir and
    ''' the shipped Setup.ini under this test's own appPath.
    ''' </summary>
    Private ReadOnly frm As frmDebug

    Public Sub New()
        SeedAsTheMainWindowDoes()
        frm = New frmDebug()
    End Sub

    ''' <summary>Writes dir\name: a .zip holding the named entries, or else a file of its own.</summary>
    Private Function Make(name As String, ParamArray entries As String()) As String
        ' With no entries it writes 10000 zero bytes, since VB array bounds are inclusive. With
        ' entries it writes a zip where each named entry holds 100 zero bytes, so Make("fw.zip",
        ' "a", "b") gives two entries.
        Dim p = Path.Combine(dir, name)
        If entries.Length = 0 Then
            File.WriteAllBytes(p, New Byte(9999) {})
        Else
            Using zip As New ZipFile()
                For Each e In entries
                    zip.AddEntry(e, New Byte(99) {})
                Next
                zip.Save(p)
            End Using
        End If
        Return p
    End Function

    ''' <summary>
    ''' Always checks as a DualMike and drops the ROM path and the returned date. A missing fwDate
    ''' is Date's default, 1/1/0001, and dfu and psr pass back the files the check leaves.
    ''' </summary>
    Private Function Check(file As String, Optional fwDate As Date = Nothing, Optional ByRef dfu As String = "", Optional ByRef psr As String = "") As Code
        Dim ret As Code, rom As String = "", d As Date
        frm.checkDfuFile(frmDebug.BtType_t.DualMike, file, fwDate, ret, dfu, d, psr, rom)
        Return ret
    End Function

    <Fact>
    Public Sub DownloadReachesFineDownloadThroughTheConsole()
        frm.Show()
        ' fwFilePath is private, so reflection sets it to make Button13 act on this file.
        GetType(frmDebug).GetField("fwFilePath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, Make("20210517.dfudualmike"))
        frm.Button13.PerformClick()
        Dim sw = Stopwatch.StartNew()
        ' Pumps the message loop until Label1 reads "Fine Download ", trailing space included, or
        ' 30 seconds pass; the Assert below then reports a timeout.
        Do While frm.Label1.Text <> "Fine Download " And sw.ElapsedMilliseconds < 30000
            Application.DoEvents()
        Loop
        Assert.Equal("Fine Download ", frm.Label1.Text)
        Dim log = File.ReadAllText(appPath & "\log.txt")
        ' The console must be launched on a .flashDfu copy in tempDir, not on the chosen
        ' .dfudualmike.
        Assert.Contains("Launch: " & runPath & "\CSR\DFUUpdateConsole.exe --dwFile """ & Path.Combine(tempDir, "20210517.flashDfu") & """ --logFile", log)
        Assert.Contains("exitCode 0", log)
        Assert.Contains("LastDualMikeUpdateFile=" & Path.Combine(dir, "20210517.dfudualmike"), File.ReadAllLines(appPath & "\Setup.ini"))
    End Sub

    <Fact>
    Public Sub BadInputGivesItsOwnCode()
        ' One input per code: a wrong extension, a path never written, a zip with no usable entry,
        ' another device's extension, and a name without the eight-digit form.
        Assert.Equal(Code.InvalidFileExtension, Check(Make("notes.txt")))
        Assert.Equal(Code.FileNotExist, Check(Path.Combine(dir, "20210517.dfudualmike")))
        Assert.Equal(Code.InvalidFile, Check(Make("fw.zip", "readme.abc")))
        Assert.Equal(Code.FwBtTypeError, Check(Make("20210517.dfux1pro")))
        Assert.Equal(Code.FileNameFormatError, Check(Make("firmware.dfudualmike")))
    End Sub

    <Fact>
    Public Sub ZipGivesFlashDfuAndFlashPsrRenamed()
        Dim dfu As String = "", psr As String = ""
        ' The result is flags joined with Or; with fwDate in 1900 neither date flag is set.
        Assert.Equal(Code.Flash_Dfu Or Code.Flash_Psr, Check(Make("fw.zip", "20210517.dfudualmike", "20210517.psrdualmike"), #1/1/1900#, dfu, psr))
        Assert.True(File.Exists(dfu) And dfu.EndsWith("20210517.flashDfu"))
        Assert.True(File.Exists(psr) And psr.EndsWith("20210517.flashPsr"))
    End Sub

    <Theory>
    <InlineData("2021-05-18", Code.Flash_Dfu Or Code.FlashDfu_DateOld)>
    <InlineData("2021-05-17", Code.Flash_Dfu Or Code.FlashDfu_DateEqual)>
    Public Sub FileDateIsComparedWithFwDate(fwDate As String, expected As Code)
        ' The file's date is 2021-05-17. A firmware date one day later adds FlashDfu_DateOld, and
        ' the same day adds FlashDfu_DateEqual.
        Assert.Equal(expected, Check(Make("20210517.dfudualmike"), Date.Parse(fwDate)))
    End Sub
End Class
