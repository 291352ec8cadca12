Imports System.IO

''' <summary>
''' The log file: each line starts with the time and the type of what it records.
''' </summary>
Public Class MyLogClass
    Public Enum logType
        INFO
        INFO_BOLD
        [ERROR]
        ERROR_BOLD
        WARNING
        WARNING_BOLD
        DEBUG
        DEBUG_BOLD
        SUCCESS
        SUCCESS_BOLD
    End Enum

    Private ReadOnly filePath As String

    ''' <summary>
    ''' Opens the file at filePath, creating it; append False empties it.
    ''' </summary>
    Public Sub New(filePath As String, append As Boolean)
        Me.filePath = filePath
        If append Then File.AppendAllText(filePath, "") Else File.WriteAllText(filePath, "")
    End Sub

    ''' <summary>
    ''' Appends text; when newLine says the previous write ended its line, the text starts a line
    ''' of its own with the time and type.
    ''' </summary>
    Public Sub Write(text As String, type As logType, newLine As Boolean)
        If newLine Then
            Dim fine As String = File.ReadAllText(filePath)
            text = If(fine = "" OrElse fine.EndsWith(vbLf), "", vbCrLf) & Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & type.ToString() & ": " & text
        End If
        File.AppendAllText(filePath, text)
    End Sub
End Class
