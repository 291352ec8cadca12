Imports DualUpdater

''' <summary>
''' The base of every test class: each test gets appPath and tempDir in a folder of its own under the
''' system's temp folder (emptied first, not created), and runPath at the test output folder, which
''' holds the program's Setup.ini and CSR\. Afterwards, even when an assert failed, it closes every
''' form left open (the main window's default instance too) and puts back appPath, tempDir, runPath,
''' Lingua and My.Settings.LinguaSW, so no test reads or writes the user's folder or another's state.
''' </summary>
Public MustInherit Class OwnFolderTest
    Implements IDisposable

    ''' <summary>The test output folder, where the program and its files were built (the test host runs a shadow copy).</summary>
    Protected Shared ReadOnly Here As String = Path.GetDirectoryName(New Uri(GetType(frmDebug).Assembly.CodeBase).LocalPath)
    Protected ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "DualUpdater.Tests", Me.GetType().Name)
    Private ReadOnly savedAppPath As String = appPath
    Private ReadOnly savedTempDir As String = tempDir
    Private ReadOnly savedRunPath As String = runPath
    Private ReadOnly savedLingua As Language.Language_t = Lingua
    Private ReadOnly savedLinguaSW As String = Global.DualUpdater.My.Settings.LinguaSW

    Protected Sub New()
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        runPath = Here
        appPath = dir & "\app"
        tempDir = appPath & "\temp"
    End Sub

    ''' <summary>What the main window's first start leaves for frmDebug: tempDir and the shipped Setup.ini.</summary>
    Protected Sub SeedAsTheMainWindowDoes()
        Directory.CreateDirectory(tempDir)
        File.Copy(runPath & "\Setup.ini", appPath & "\Setup.ini")
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Close()
        Next
        appPath = savedAppPath
        tempDir = savedTempDir
        runPath = savedRunPath
        Lingua = savedLingua
        Global.DualUpdater.My.Settings.LinguaSW = savedLinguaSW
    End Sub
End Class
