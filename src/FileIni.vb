Imports System.IO

''' <summary>
''' An INI file held in memory: Carica reads its [section] and key=value lines, Salva writes them
''' back in the same order.
''' </summary>
Public Class FileIni
    Private ReadOnly percorso As String
    Private ReadOnly sezioni As New List(Of Sezione)

    Public Sub New(percorso As String)
        Me.percorso = percorso
    End Sub

    Public Sub Carica()
        sezioni.Clear()
        Dim corrente As Sezione = Nothing
        For Each riga As String In File.ReadAllLines(percorso)
            Dim testo As String = riga.Trim()
            If testo.StartsWith("[") AndAlso testo.EndsWith("]") Then
                corrente = New Sezione(testo.Substring(1, testo.Length - 2).Trim())
                sezioni.Add(corrente)
            ElseIf corrente IsNot Nothing AndAlso testo.Contains("=") Then
                Dim uguale As Integer = testo.IndexOf("="c)
                corrente.Parametri.Add(New Parametro(testo.Substring(0, uguale).Trim(), testo.Substring(uguale + 1).Trim()))
            End If
        Next
    End Sub

    Public Sub Salva()
        Dim righe As New List(Of String)
        For Each s As Sezione In sezioni
            righe.Add("[" & s.Nome & "]")
            For Each p As Parametro In s.Parametri
                righe.Add(p.Nome & "=" & p.Valore)
            Next
        Next
        File.WriteAllLines(percorso, righe)
    End Sub

    ''' <summary>
    ''' Returns Nothing when the file has no section of that name.
    ''' </summary>
    Public Function GetSezioneByNome(nome As String) As Sezione
        Return sezioni.Find(Function(s) String.Equals(s.Nome, nome, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Class Sezione
        Public ReadOnly Nome As String
        Public ReadOnly Parametri As New List(Of Parametro)

        Public Sub New(nome As String)
            Me.Nome = nome
        End Sub

        ''' <summary>
        ''' Returns Nothing when the section has no key of that name.
        ''' </summary>
        Public Function GetParametroByNome(nome As String) As Parametro
            Return Parametri.Find(Function(p) String.Equals(p.Nome, nome, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class Parametro
        Public ReadOnly Nome As String
        Public Valore As String

        Public Sub New(nome As String, valore As String)
            Me.Nome = nome
            Me.Valore = valore
        End Sub
    End Class
End Class
