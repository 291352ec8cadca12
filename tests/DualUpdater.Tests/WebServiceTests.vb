Imports System.Net
Imports System.Text.RegularExpressions
Imports DualUpdater

''' <summary>
''' The web-service jobs through frmDebug's own code against the vendor-server stand-in (built
''' beside the tests), reached as the http proxy the way the program reaches it with http_proxy.
''' </summary>
Public Class WebServiceTests
    Inherits OwnFolderTest

    ''' <summary>
    ''' Captured when the test is built and put back in Dispose, because Server replaces the
    ''' process-wide default proxy and later tests would otherwise inherit it.
    ''' </summary>
    Private ReadOnly savedProxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub New()
        ' xUnit builds a new instance for each test, so this seeding runs again before every test.
        SeedAsTheMainWindowDoes()
    End Sub

    Public Overrides Sub Dispose()
        WebRequest.DefaultWebProxy = savedProxy
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Calls a non-public instance method of frmDebug by its exact name, so a renamed method shows
    ''' up here as a failed lookup rather than a compile error.
    ''' </summary>
    Private Shared Function Run(frm As frmDebug, name As String, ParamArray args As Object()) As Object
        Return GetType(frmDebug).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, args)
    End Function

    ' Makes a free loopback port the proxy and starts the stand-in there, unless args is Nothing.
    Private Shared Function Server(ParamArray args As String()) As Process
        ' Binding to port 0 makes the system pick a free loopback port; the listener is stopped at
        ' once so the server process can bind that port itself.
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        ' With no process started, the proxy points at a port nobody listens on, so web calls
        ' fail.
        If args Is Nothing Then Return Nothing
        ' Redirecting output requires UseShellExecute False; the command line is the port followed
        ' by the extra arguments joined by spaces.
        Dim p = Process.Start(New ProcessStartInfo(Path.Combine(Here, "VendorServer.exe"), port & " " & String.Join(" ", args)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the process writes its first line, so the test doesn't go on before then.
        p.StandardOutput.ReadLine()
        Return p
    End Function

    <Fact>
    Public Sub SetKeyLogsEachFreshCodeTheServerIssuedAndNullInRedWithoutIt()
        Using frm As New frmDebug
            Dim p = Server()
            Try
                frm.Show()
                MainWindowTests.Click(frm, "Button12_Click")
                MainWindowTests.Click(frm, "Button12_Click")
            Finally
                p.Kill()
            End Try
            ' This third click comes after the kill, so it gets no code and is expected to log
            ' NULL.
            MainWindowTests.Click(frm, "Button12_Click")
            ' ReadToEnd only returns because the process has ended.
            Dim issued = p.StandardOutput.ReadToEnd()
            Dim codes = Regex.Matches(frm.txtLog.Text, "DualMike cod: (\d{16})\b").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray()
            Assert.Equal(2, codes.Length)
            Assert.NotEqual(codes(0), codes(1))
            Assert.All(codes, Sub(c) Assert.Contains("code " & c, issued))
            ' 18 is the length of "DualMike cod: NULL" (8+1+4+1+4).
            frm.txtLog.Select(frm.txtLog.Text.IndexOf("DualMike cod: NULL"), 18)
            Assert.Equal(Color.Red.ToArgb(), frm.txtLog.SelectionColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSWDownloadsTheNewerSetupIntoTempDirAndStartsIt()
        Using frm As New frmDebug
            ' Offering 1.40 is what makes getVersioneSW return the setup's file name.
            Dim p = Server("--offer", "1.40")
            Try
                Assert.Equal("DualMikeSetup.exe", Run(frm, "getVersioneSW"))
                Assert.True(Run(frm, "DownloadFile", "DualMikeSetup.exe"))
            Finally
                p.Kill()
            End Try
            Assert.Equal(File.ReadAllBytes(Path.Combine(Here, "DualMikeSetup.exe")), File.ReadAllBytes(tempDir & "\DualMikeSetup.exe"))
            frm.StartSetup("DualMikeSetup.exe")
            ' Polls for at most 100 times 100 ms, about ten seconds, for the marker file the setup
            ' writes.
            For i = 1 To 100
                If File.Exists(tempDir & "\setup-ran.txt") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(File.Exists(tempDir & "\setup-ran.txt"))
        End Using
    End Sub

    <Theory>
    <InlineData("1.13", "OK")>
    <InlineData(Nothing, "")>
    Public Sub UpdateSWGetsOKWhenNotOlderAndNothingWithoutTheServer(offer As String, expected As String)
        Using frm As New frmDebug
            ' A Nothing offer passes a Nothing array, so no process is started and the call has no
            ' server to reach.
            Dim p = Server(If(offer Is Nothing, Nothing, {"--offer", offer}))
            Try
                Assert.Equal(expected, Run(frm, "getVersioneSW"))
            Finally
                ' The null check is needed because the no-server case has no process to kill.
                p?.Kill()
            End Try
        End Using
    End Sub
End Class
