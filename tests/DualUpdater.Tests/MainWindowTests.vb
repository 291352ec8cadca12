Imports System.Reflection
Imports DualUpdater

' The forms, My.Settings and appPath are shared by the whole process, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs run through the program's own forms: the main window, LANGUAGE, INFO and EXIT.
''' </summary>
Public Class MainWindowTests
    Inherits OwnFolderTest

    Friend Shared Sub Click(target As Object, handler As String)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {target, EventArgs.Empty})
    End Sub

    Private Shared Function StoredLanguage() As String
        Return File.ReadAllLines(appPath & "\Setup.ini").Single(Function(l) l.StartsWith("LinguaSW="))
    End Function

    ' The first start: appPath has no Setup.ini until Load copies the shipped one there.
    <Fact>
    Public Sub MainWindowShowsItsLabelsInTheStoredLanguage()
        Global.DualUpdater.My.Settings.LinguaSW = "0"
        Assert.False(File.Exists(appPath & "\Setup.ini"))
        Using main As New frm_DualMike
            main.Show()
            Assert.Equal({"DEVICE", "LANGUAGE", "INFO", "EXIT"}, {main.lblDevice.Text, main.lblLingua.Text, main.lblInfo.Text, main.lblExit.Text})
            Assert.True(Directory.Exists(tempDir))
            Assert.Equal("LinguaSW=0", StoredLanguage())
        End Using
    End Sub

    <Fact>
    Public Sub LanguageChoiceIsStoredAndRetextsTheMainWindow()
        Global.DualUpdater.My.Settings.LinguaSW = "0"
        Dim main = Global.DualUpdater.My.MyProject.Forms.frm_DualMike
        main.Show()
        Using lingue As New frmLingue
            lingue.Show()
            Assert.True(lingue.optInglese.Checked)
            lingue.optItaliano.Checked = True
            Click(lingue, "lblOK_Click")
            Assert.True(lingue.IsDisposed)
        End Using
        Global.DualUpdater.My.Settings.Reload()
        Assert.Equal("1", Global.DualUpdater.My.Settings.LinguaSW)
        Assert.Equal("LinguaSW=1", StoredLanguage())
        Assert.Equal({"DISPOSITIVO", "LINGUA", "INFO", "EXIT"}, {main.lblDevice.Text, main.lblLingua.Text, main.lblInfo.Text, main.lblExit.Text})
    End Sub

    <Fact>
    Public Sub InfoShowsTheVersionAndClosesOnOK()
        Lingua = Language.Language_t.IT
        Dim info As New frmInfo
        info.Show()
        Assert.Equal("Versione: 1.35", info.lblVersione.Text)
        Click(info, "lblOK_Click")
        Assert.True(info.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Dim main As New frm_DualMike
        main.Show()
        Click(main, "lblExit_Click")
        Assert.True(main.IsDisposed)
    End Sub
End Class
