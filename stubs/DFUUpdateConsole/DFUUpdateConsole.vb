' Stands in for CSR's DFUUpdateConsole.exe: started by frmDebug.downloadDFU as
' "DFUUpdateConsole.exe --dwFile F --logFile F.txt [--btgo]". It reads F in chunks and writes
' to the log file, as it goes, the lines downloadDFU follows. The device is a stand-in: the
' chunks are sent nowhere.
Imports System.IO

Module DFUUpdateConsole
    Dim logFile As String = ""

    Function Main(args As String()) As Integer
        Dim dwFile As String = ""
        For i = 0 To args.Length - 2
            If args(i) = "--dwFile" Then dwFile = args(i + 1)
            If args(i) = "--logFile" Then logFile = args(i + 1)
        Next
        If logFile <> "" Then File.Delete(logFile)
        Log("DFUUpdateConsole Ver " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString(2))
        If dwFile = "" OrElse Not File.Exists(dwFile) OrElse New FileInfo(dwFile).Length = 0 Then
            Log("File not found or empty: " & dwFile)
            Return 1
        End If
        Log("Wait for device...")
        Log("Found")
        Log("Download")
        Using fs = File.OpenRead(dwFile)
            Dim buf(1023) As Byte, sent As Long = 0, percent As Integer = -1
            Do While sent < fs.Length
                sent += fs.Read(buf, 0, buf.Length)
                Threading.Thread.Sleep(20)
                If CInt(sent * 100 \ fs.Length) <> percent Then
                    percent = CInt(sent * 100 \ fs.Length)
                    Log(percent.ToString())
                End If
            Loop
        End Using
        Log("Finished")
        Return 0
    End Function

    Sub Log(line As String)
        If logFile <> "" Then File.AppendAllText(logFile, line & vbCrLf)
    End Sub
End Module
