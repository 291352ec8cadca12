''' <summary>
''' Shows a modal, localized message dialog and reports the user's yes/no choice through the shared
''' Risp flag. The caller passes a message type to LoadMsg, which fills the labels from getLangStr
''' using the current Lingua and shows or hides the controls. LoadMsg then opens the form with
''' ShowDialog. Load clears Risp, so only a click on lblSI leaves it True when the dialog closes.
''' </summary>
Public Class frmMsg
    Private Sub frmMsg_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load runs when ShowDialog opens the form, so a Yes from an earlier dialog cannot carry
        ' over into this one.
        Risp = False
    End Sub

    Private Sub lblSI_Click(sender As Object, e As EventArgs) Handles lblSI.Click
        ' Callers read Risp after LoadMsg returns, because ShowDialog blocks until this Close.
        Risp = True
        Me.Close()
    End Sub

    Private Sub lblNo_Click(sender As Object, e As EventArgs) Handles lblNo.Click
        Risp = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' A tipo of 0 builds a yes/no prompt with three message lines, while 1, 2 and 3 each show one
    ''' message with only OK; any other value matches no case, so texts and visibility stay as last
    ''' set.
    ''' </summary>
    Public Sub LoadMsg(tipo As Byte)
        Select Case tipo
            Case 0 ' caricmento FW
                lblmsg.Text = getLangStr(Lingua, 48)
                lblmsg2.Text = getLangStr(Lingua, 56)
                lblmsg3.Text = getLangStr(Lingua, 57) 'attenzione, non è più possibile...
                lblSI.Text = getLangStr(Lingua, 49)
                lblNo.Text = getLangStr(Lingua, 50)

                lblOK.Visible = False
                btnOK.Visible = False

                lblmsg2.Visible = True
                lblmsg3.Visible = True
                lblSI.Visible = True
                btnSI.Visible = True
                lblNo.Visible = True
                btnNO.Visible = True
            Case 1 ' timeout errore
                lblmsg.Text = getLangStr(Lingua, 52)
                lblOK.Text = getLangStr(Lingua, 51)
                lblOK.Visible = True
                btnOK.Visible = True

                lblmsg2.Visible = False
                lblmsg3.Visible = False
                lblSI.Visible = False
                btnSI.Visible = False
                lblNo.Visible = False
                btnNO.Visible = False
            Case 2 ' errore dispositivo incompatibile
                lblmsg.Text = getLangStr(Lingua, 54)
                lblOK.Text = getLangStr(Lingua, 51)
                lblOK.Visible = True
                btnOK.Visible = True

                lblmsg2.Visible = False
                lblmsg3.Visible = False
                lblSI.Visible = False
                btnSI.Visible = False
                lblNo.Visible = False
                btnNO.Visible = False
            Case 3 ' errore Fw incompatibile
                lblmsg.Text = getLangStr(Lingua, 55)
                lblOK.Text = getLangStr(Lingua, 51)
                lblOK.Visible = True
                btnOK.Visible = True

                lblmsg2.Visible = False
                lblmsg3.Visible = False
                lblSI.Visible = False
                btnSI.Visible = False
                lblNo.Visible = False
                btnNO.Visible = False
        End Select

        ' This call blocks until a click handler closes the form.
        ShowDialog()
    End Sub

    Private Sub lblOK_Click(sender As Object, e As EventArgs) Handles lblOK.Click
        ' Risp is left unchanged here, so it keeps the False set at Load.
        Me.Close()
    End Sub
End Class
