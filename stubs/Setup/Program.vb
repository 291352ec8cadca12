' Stand-in for the vendor's setup program (DualMikeSetup.exe) that frmDebug's Update SW downloads
' into tempDir and runs: it installs nothing, it writes a line to setup-ran.txt beside itself to
' show it ran. Started by a path written with backslashes (MONO_IOMAP), it still finds its own folder.
Imports System.IO

Module Program
    Sub Main(args As String())
        File.AppendAllText(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar)), "setup-ran.txt"),
                           "Setup ran at " & DateTime.Now.ToString("s") & " from " & Environment.CurrentDirectory & Environment.NewLine)
    End Sub
End Module
