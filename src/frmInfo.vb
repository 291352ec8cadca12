''' <summary>
''' Small information dialog: loading fills the version label with the translated word for version
''' plus VERSIONE, and clicking the OK label closes it.
''' </summary>
Public Class frmInfo

    Private Sub lblOK_Click(sender As Object, e As EventArgs) Handles lblOK.Click
        ' Close raises the Closing event handled below before the form is dismissed.
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Overwrites the designer's "Versione: 1.0" placeholder; only the word is translated.
        lblVersione.Text = getLangStr(Lingua, LanguageString_t.versione) & ": " & VERSIONE
    End Sub

    Private Sub frmInfo_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
