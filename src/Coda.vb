''' <summary>
''' A horizontal slider control in which a left-button drag or click on ShapeContainer1 clamps X to
''' 10..100, turns it into a step Valore, moves Cerchio and LineaPiena to X, and writes the step
''' minus one into both labels. Selezione sets the same state from code, placing the shapes at value
''' times Passo. lblInfo floats above the circle and is shown while dragging, hovering or focused,
''' then hidden on leave or lost focus.
''' </summary>
Public Class Coda
    Public Valore As Byte
    ''' <summary>
    ''' Pixels per step, so 16 steps reach the 100-pixel right limit.
    ''' </summary>
    Const Passo As Double = 6.25

    Property Selezione As Byte
        Get
            Return Valore
        End Get
        Set(value As Byte)
            Valore = value
            lblInfo.Text = value - 1
            lblValore.Text = value - 1
            ' No clamping here: Selezione = 8 places the circle at 50, the same spot a drag to X =
            ' 50 gives.
            LineaPiena.Width = value * Passo
            Cerchio.Location = New Point(value * Passo, 15)
            lblInfo.Location = New Point(value * Passo, 0)
        End Set
    End Property

    Private Sub Coda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts at step 1, which the labels show as "0".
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
            Dim X As Integer = e.X
            Dim V As Integer
            lblInfo.Visible = True
            ' The left limit keeps V at 1 or more, so the shown number never goes below 0.
            If X < 10 Then X = 10
            If X > 100 Then X = 100
            ' X is clamped to 10..100, so V runs 1..16; for example, X = 50 gives 50 / 6.25 = 8.
            V = Int(X / Passo)
            Cerchio.Location = New Point(X, 15)
            lblInfo.Location = New Point(X, 0)
            ' V is at most 16, so it fits the Byte field.
            Valore = V
            LineaPiena.Width = X

            ' The shown number is V - 1, so it runs 0..15 while Valore keeps V.
            lblInfo.Text = V - 1
            lblValore.Text = V - 1
        End If
    End Sub

    ''' <summary>
    ''' Repeats the drag logic so a single click also sets the value.
    ''' </summary>
    Private Sub ShapeContainer1_MouseClick(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim X As Integer = e.X
            Dim V As Integer
            lblInfo.Visible = True
            If X < 10 Then X = 10
            If X > 100 Then X = 100
            V = Int(X / Passo)
            Cerchio.Location = New Point(X, 15)
            lblInfo.Location = New Point(X, 0)
            Valore = V
            LineaPiena.Width = X

            lblInfo.Text = V - 1
            lblValore.Text = V - 1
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
