''' <summary>
''' Lets the user choose the software language from nine option buttons, each tied to an index from
''' 0 to 8. On load, the button matching the stored LinguaSW index is checked. On OK, the chosen
''' index is written to the application settings and to the Generale section of Setup.ini. The
''' dialog then closes and asks frm_DualMike to reload its interface text.
''' </summary>
Public Class frmLingue
    Private Sub lblOK_Click(sender As Object, e As EventArgs) Handles lblOK.Click
        Try

            ExitProgram = False
            SalvaLingua()
            Me.Close()
            ' Runs after SalvaLingua, so the main form reloads using the newly saved index.
            frm_DualMike.CaricaIntefacciaLingua()
        Catch ex As Exception
            MsgBox("lblOK_Click" & ex.Message)
        End Try
    End Sub

    Private Sub frmLingue_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim linguaSW As String = My.Settings.LinguaSW
            Select Case linguaSW
                Case 0
                    optInglese.Checked = True
                Case 1
                    optItaliano.Checked = True
                Case 2
                    optTedesco.Checked = True
                Case 3
                    optSpagnolo.Checked = True
                Case 4
                    optFrancese.Checked = True
                Case 5
                    optPortoghese.Checked = True
                Case 6
                    optRusso.Checked = True
                Case 7
                    optRumeno.Checked = True
                Case 8
                    optTurco.Checked = True
                ' Any index outside 0 to 8 falls back to English; for example, a stored 9 checks
                ' optInglese.
                Case Else : optInglese.Checked = True
            End Select
        Catch ex As Exception
            MsgBox("frmLingue" & ex.Message)
        End Try
    End Sub

    Private Sub SalvaLingua()
        Try
            ' Each check is independent: if no button is checked, LinguaSW keeps its old value,
            ' and if several are checked, the last one wins.
            If optInglese.Checked Then My.Settings.LinguaSW = 0
            If optItaliano.Checked Then My.Settings.LinguaSW = 1
            If optTedesco.Checked Then My.Settings.LinguaSW = 2
            If optSpagnolo.Checked Then My.Settings.LinguaSW = 3
            If optFrancese.Checked Then My.Settings.LinguaSW = 4
            If optPortoghese.Checked Then My.Settings.LinguaSW = 5
            If optRusso.Checked Then My.Settings.LinguaSW = 6
            If optRumeno.Checked Then My.Settings.LinguaSW = 7
            If optTurco.Checked Then My.Settings.LinguaSW = 8
            My.Settings.Save()
            ' The settings are saved before Setup.ini is touched, so a failure reading or writing
            ' the INI leaves the settings already updated.
            Dim myIniFile As New FileIni(appPath & "\Setup.ini")
            myIniFile.Carica()
            myIniFile.GetSezioneByNome("Generale").GetParametroByNome("LinguaSW").Valore = My.Settings.LinguaSW
            myIniFile.Salva()
        Catch ex As Exception
            MsgBox("SalvaLingua" & ex.Message)
        End Try
    End Sub


End Class
