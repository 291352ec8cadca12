''' <summary>
''' A horizontal slider control in which dragging or clicking with the left mouse button moves a
''' circle along a track, grows a filled line to follow it and turns the pointer's horizontal
''' position into a stored step value. The labels show that value minus one. Setting Selezione
''' updates the same state from code, while the mouse handlers write Valore directly. A small info
''' label appears while the circle is hovered or focused.
''' </summary>
Public Class EchoGain
    Public Valore As Byte
    Const Passo As Double = 10

    Public Property Selezione As Byte
        Get
            Return Valore
        End Get
        Set(ByVal value As Byte)
            Valore = value
            ' Labels show the value minus one and positions scale by Passo; for example, Selezione
            ' = 5 shows "4" and puts the circle at x = 50.
            Me.lblInfo.Text = value - 1
            Me.lblValore.Text = value - 1
            Me.LineaPiena.Width = value * Passo
            Me.Cerchio.Location = New Point(value * Passo, 15)
            Me.lblInfo.Location = New Point(value * Passo, 0)
        End Set
    End Property

    Private Sub EchoGain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A stored value of 1 matches the "0" text set below.
        Me.Valore = 1
        Me.Cerchio.Location = New Point(0, 15)

        Me.lblInfo.Visible = False
        Me.lblValore.Visible = True

        Me.lblValore.Text = "0"
        Me.lblInfo.Text = "0"
        Me.lblValore.Location = New Point(115, 9)
        Me.lblValore.MinimumSize = New Point(20, 20)

        Me.lblInfo.Location = New Point(10, 0)
        Me.lblInfo.MinimumSize = New Point(20, 10)
        Me.lblInfo.MaximumSize = New Point(20, 10)

        Me.lblInfo.Size = New Point(20, 10)

        Me.LineaPiena.Width = 0
    End Sub


    Private Sub ShapeContainer1_MouseMove(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.lblInfo.Visible = True
            Dim X As Integer = e.X
            Dim V As Integer
            ' Clamping X to 10..100 keeps V = Int(X / 10) within 1..10, so the labels read 0..9.
            If X < 10 Then X = 10
            If X > 100 Then X = 100

            ' Int floors the quotient: e.X = 57 gives V = 5 and the label "4", while the circle
            ' stays at 57 rather than snapping to 50.
            V = Int(X / Passo)

            Me.Cerchio.Location = New Point(X, 15)
            Me.lblInfo.Location = New Point(X, 0)
            Me.Valore = V
            Me.LineaPiena.Width = X

            Me.lblInfo.Text = V - 1
            Me.lblValore.Text = V - 1
        End If
    End Sub

    ''' <summary>
    ''' A single click goes through the same clamping and mapping as a drag.
    ''' </summary>
    Private Sub ShapeContainer1_MouseClick(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.lblInfo.Visible = True
            Dim X As Integer = e.X
            Dim V As Integer
            If X < 10 Then X = 10
            If X > 100 Then X = 100

            V = Int(X / Passo)

            Me.Cerchio.Location = New Point(X, 15)
            Me.lblInfo.Location = New Point(X, 0)
            Me.Valore = V
            Me.LineaPiena.Width = X

            Me.lblInfo.Text = V - 1
            Me.lblValore.Text = V - 1
        End If
    End Sub

    Private Sub Cerchio_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerchio.MouseLeave
        ' The info label stays visible only while the circle is hovered or focused.
        Me.lblInfo.Visible = False
    End Sub

    Private Sub Cerchio_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerchio.MouseHover
        Me.lblInfo.Visible = True
    End Sub

    Private Sub Cerchio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerchio.GotFocus
        Me.lblInfo.Visible = True
    End Sub

    Private Sub Cerchio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerchio.LostFocus
        Me.lblInfo.Visible = False
    End Sub

End Class
