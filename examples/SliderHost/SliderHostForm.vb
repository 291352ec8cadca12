''' <summary>
''' The host's part for the eight slider controls and frmMsg.LoadMsg, which the program itself never
''' uses: each slider with its name, a button per LoadMsg type that shows Risp afterwards, and Set /
''' Read buttons for Selezione. An optional argument 0..8 picks the language (Language_t).
''' </summary>
Public Class SliderHostForm
    Inherits Form

    Private ReadOnly cb As New CBGain, co As New Coda, eg As New EchoGain, rb As New RBVolume,
        ru As New Rumore, so As New ScoOut45, eq As New SlideEQ, dm As New DMSlider
    Private ReadOnly lblRead As New Label With {.AutoSize = True, .Location = New Point(10, 420)}
    Private ReadOnly lblRisp As New Label With {.AutoSize = True, .Location = New Point(10, 490)}

    Public Shared Sub Main(args As String())
        If args.Length > 0 Then Lingua = CInt(args(0))
        Application.Run(New SliderHostForm)
    End Sub

    Public Sub New()
        Text = "SliderHost"
        ClientSize = New Size(560, 520)
        Dim y As Integer = 5
        For Each c As Control In New Control() {cb, co, eg, rb, ru, so, eq, dm}
            Controls.Add(New Label With {.Text = c.GetType().Name, .AutoSize = True, .Location = New Point(10, y + 15)})
            c.Location = New Point(100, y)
            Controls.Add(c)
            y += 50
        Next
        AddButton("Set", 10, 450, AddressOf SetAll)
        AddButton("Read", 100, 450, Sub() lblRead.Text = ReadAll())
        For t As Byte = 0 To 3
            Dim tipo As Byte = t
            AddButton("LoadMsg " & t, 190 + 90 * t, 450, Sub()
                                                             Using f As New frmMsg
                                                                 f.LoadMsg(tipo)
                                                             End Using
                                                             lblRisp.Text = "LoadMsg(" & tipo & "): Risp = " & Risp
                                                         End Sub)
        Next
        Controls.AddRange(New Control() {lblRead, lblRisp})
        ' DMSlider's mouse handler takes the step's index as ValueOnTheLine, so the host's own steps,
        ' added before Load in place of the 101 default ones, are numbered 0, 1, 2...
        For i As Integer = 0 To 10
            dm.Steps.Add(New DMSlider.SingleStep(i, i * 10 & "%", i * 10))
        Next
    End Sub

    Private Sub AddButton(text As String, x As Integer, y As Integer, click As Action)
        Dim b As New Button With {.Text = text, .Location = New Point(x, y), .Width = 85}
        AddHandler b.Click, Sub() click()
        Controls.Add(b)
    End Sub

    Private Sub SetAll()
        cb.Selezione = 8 : co.Selezione = 8 : eg.Selezione = 5 : rb.Selezione = 2
        ru.Selezione = 3 : so.Selezione = 3 : eq.Selezione = 3 : dm.Selezione = 50
        lblRead.Text = ReadAll()
    End Sub

    Private Function ReadAll() As String
        Return "CBGain " & cb.Selezione & ", Coda " & co.Selezione & ", EchoGain " & eg.Selezione &
            ", RBVolume " & rb.Selezione & ", Rumore " & ru.Selezione & ", ScoOut45 " & so.Selezione &
            ", SlideEQ " & eq.Selezione & ", DMSlider " & dm.Selezione
    End Function
End Class
