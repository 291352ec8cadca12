''' <summary>
''' A horizontal slider control that holds a one-byte level, shown to the user as that level minus
''' one. Each level maps to a horizontal pixel offset of level times 6.6 (Passo). Left-button
''' dragging or clicking on ShapeContainer1 turns the pointer's x position into a level, then moves
''' the knob (Cerchio), the filled bar (LineaPiena) and both labels to match. Setting Selezione
''' moves the same parts from a given level. Hovering over or focusing the knob shows the floating
''' label lblInfo, and leaving the knob or losing focus hides it.
''' </summary>
Public Class CBGain
    Public Valore As Byte
    Private Const Passo As Double = 6.6

    Public Property Selezione() As Byte
        Get
            Return Valore
        End Get
        Set(ByVal value As Byte)
            Valore = value
            lblInfo.Text = value - 1
            lblValore.Text = value - 1
            ' The setter maps level to pixels, so level 15 gives 15 × 6.6 = 99 pixels.
            LineaPiena.Width = value * Passo
            Cerchio.Location = New Point(value * Passo, 15)
            lblInfo.Location = New Point(value * Passo, 0)
        End Set
    End Property


    Private Sub CBGain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Level 1 is the level that displays as "0", which keeps it in step with the label texts
        ' set below.
        Valore = 1
        Cerchio.Location = New Point(0, 15)
        lblInfo.Visible = False
        lblValore.Visible = True

        lblValore.Text = "0"
        lblInfo.Text = "0"
        lblValore.Location = New Point(115, 9)
        lblValore.MinimumSize = New Point(20, 20)
        lblInfo.Location = New Point(10, 0)
        lblInfo.MinimumSize = New Point(20, 10)
        lblInfo.MaximumSize = New Point(20, 10)
        lblInfo.Size = New Point(20, 10)
        LineaPiena.Width = 0
    End Sub

    Private Sub ShapeContainer1_MouseMove(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lblInfo.Visible = True
            Dim x As Integer
            Dim v As Integer
            x = e.X
            ' The clamp keeps levels in the range 1 to 15. For example, x = 100 gives Int(15.15) =
            ' 15, shown as 14, and x = 10 gives Int(1.51) = 1, shown as 0.
            If x < 10 Then x = 10
            If x > 100 Then x = 100
            v = Int(x / Passo)
            Cerchio.Location = New Point(x, 15)
            lblInfo.Location = New Point(x, 0)
            Valore = v
            ' The bar width follows the raw pixel x, not level × Passo, so it can differ from what
            ' the setter would draw for the same level.
            LineaPiena.Width = x
            lblInfo.Text = v - 1
            lblValore.Text = v - 1
        End If
    End Sub

    ''' <summary>
    ''' This repeats the MouseMove logic, so a single click without dragging also sets the level.
    ''' </summary>
    Private Sub ShapeContainer1_MouseClick(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lblInfo.Visible = True
            Dim x As Integer
            Dim v As Integer
            x = e.X
            If x < 10 Then x = 10
            If x > 100 Then x = 100
            v = Int(x / Passo)
            Cerchio.Location = New Point(x, 15)
            lblInfo.Location = New Point(x, 0)
            Valore = v
            LineaPiena.Width = x
            lblInfo.Text = v - 1
            lblValore.Text = v - 1
        End If
    End Sub

    Private Sub Cerchio_MouseLeave(sender As Object, e As EventArgs) Handles Cerchio.MouseLeave
        lblInfo.Visible = False
    End Sub

    Private Sub Cerchio_MouseHover(sender As Object, e As EventArgs) Handles Cerchio.MouseHover
        lblInfo.Visible = True
    End Sub

    Private Sub Cerchio_GotFocus(sender As Object, e As EventArgs) Handles Cerchio.GotFocus
        lblInfo.Visible = True
    End Sub

    Private Sub Cerchio_LostFocus(sender As Object, e As EventArgs) Handles Cerchio.LostFocus
        lblInfo.Visible = False
    End Sub
End Class
