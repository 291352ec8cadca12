''' <summary>
''' The main window: opens the device screen, the language choice and the info box, and closes the
''' program.
''' </summary>
Public Class frm_DualMike
    Private Sub frm_DualMike_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Creating tempDir creates appPath too; frmDebug needs both.
        IO.Directory.CreateDirectory(tempDir)
        If Not IO.File.Exists(appPath & "\Setup.ini") Then IO.File.Copy(runPath & "\Setup.ini", appPath & "\Setup.ini")
        CaricaIntefacciaLingua()
    End Sub

    Public Sub CaricaIntefacciaLingua()
        Lingua = setLingua()
        lblDevice.Text = getLangStr(Lingua, 27)
        lblLingua.Text = getLangStr(Lingua, 29)
        lblInfo.Text = getLangStr(Lingua, 30)
        lblExit.Text = getLangStr(Lingua, 31)
    End Sub

    Private Sub lblDevice_Click(sender As Object, e As EventArgs) Handles lblDevice.Click
        frmDebug.ShowDialog()
    End Sub

    Private Sub lblLingua_Click(sender As Object, e As EventArgs) Handles lblLingua.Click
        frmLingue.ShowDialog()
    End Sub

    Private Sub lblInfo_Click(sender As Object, e As EventArgs) Handles lblInfo.Click
        frmInfo.ShowDialog()
    End Sub

    Private Sub lblExit_Click(sender As Object, e As EventArgs) Handles lblExit.Click
        Me.Close()
    End Sub
End Class
