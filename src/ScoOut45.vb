''' <summary>
''' A horizontal slider control that picks one of six gain steps, indexes 0 to 5, labelled +18dB
''' down to -12dB in 6dB steps. The index is kept in Valore. Setting Selezione moves the filled
''' line, the circle and the floating label to index times Passo. A left-button drag or click on the
''' shape container derives the index from the mouse X and places those parts at that X instead.
''' lblValore always holds the current text, while lblInfo is shown only while the slider is being
''' used or the circle is hovered or focused.
''' </summary>
Public Class ScoOut45
    Public Valore As Byte

    ''' <summary>
    ''' Pixel width of one step, so index n sits at n * 16.6 px; index 5 lands at 83 px.
    ''' </summary>
    Private Const Passo As Double = 16.6

#Region "Propriety"
    Public Property Selezione As Byte
        Get
            Return Valore
        End Get
        Set(ByVal value As Byte)
            Valore = value
            ' The Double product is rounded to an integer width, so index 3 gives 49.8, which
            ' becomes 50 px.
            LineaPiena.Width = value * Passo
            Cerchio.Location = New Point(value * Passo, 15)
            Me.lblInfo.Location = New Point(value * Passo, 0)
            ' No case matches values above 5, so the label texts keep their previous values while
            ' the parts still move.
            Select Case value
                Case 0
                    Me.lblInfo.Text = "+18dB"
                    Me.lblValore.Text = "+18dB"
                Case 1
                    Me.lblInfo.Text = "+12dB"
                    Me.lblValore.Text = "+12dB"
                Case 2
                    Me.lblInfo.Text = "+6dB"
                    Me.lblValore.Text = "+6dB"
                Case 3
                    Me.lblInfo.Text = "0dB"
                    Me.lblValore.Text = "0dB"
                Case 4
                    Me.lblInfo.Text = "-6dB"
                    Me.lblValore.Text = "-6dB"
                Case 5
                    Me.lblInfo.Text = "-12dB"
                    Me.lblValore.Text = "-12dB"
            End Select
        End Set
    End Property
#End Region

    Private Sub ScoOut45_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The control starts at index 0 (+18dB) with the handle and bar at the left edge, and the
        ' floating label hidden.
        Valore = 0
        Cerchio.Location = New Point(0, 15)
        Me.lblInfo.Visible = False
        Me.lblValore.Visible = True
        Me.lblValore.Text = "+18dB"
        Me.lblInfo.Text = "+18dB"
        ' lblValore stays at a fixed spot to the right of the track, while lblInfo moves with the
        ' handle.
        Me.lblValore.Location = New Point(115, 9)
        Me.lblValore.MinimumSize = New Point(50, 20)
        Me.lblInfo.Location = New Point(10, 0)
        Me.lblInfo.MinimumSize = New Point(40, 10)
        Me.lblInfo.MaximumSize = New Point(40, 10)
        Me.lblInfo.Size = New Point(40, 10)
        LineaPiena.Width = 0
    End Sub

    Private Sub ShapeContainer1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim pos As Integer, risp As Integer
            Me.lblInfo.Visible = True
            pos = e.X
            ' Limits the handle to the 10 to 100 px span of the track.
            If pos < 10 Then : pos = 10
            ElseIf pos > 100 Then : pos = 100
            End If
            ' Truncates X to a step, for example 60 / 16.6 = 3.61 gives 3 (0dB), and 100 / 16.6 =
            ' 6.02 is capped to 5 (-12dB); the lowest X of 10 gives 0.
            risp = Math.Min(5, Int(pos / Passo))
            ' The handle follows the clamped mouse X instead of snapping to the step position that
            ' Selezione would use.
            Cerchio.Location = New Point(pos, 15)
            Me.lblInfo.Location = New Point(pos, 0)
            ' Writes the field directly, so the Selezione setter and its repositioning are not
            ' run.
            Valore = risp
            LineaPiena.Width = pos
            Select Case Valore
                Case 0
                    Me.lblInfo.Text = "+18dB"
                    Me.lblValore.Text = "+18dB"
                Case 1
                    Me.lblInfo.Text = "+12dB"
                    Me.lblValore.Text = "+12dB"
                Case 2
                    Me.lblInfo.Text = "+6dB"
                    Me.lblValore.Text = "+6dB"
                Case 3
                    Me.lblInfo.Text = "0dB"
                    Me.lblValore.Text = "0dB"
                Case 4
                    Me.lblInfo.Text = "-6dB"
                    Me.lblValore.Text = "-6dB"
                Case 5
                    Me.lblInfo.Text = "-12dB"
                    Me.lblValore.Text = "-12dB"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A single click is handled exactly as a left-button drag, so clicking jumps straight to that
    ''' step.
    ''' </summary>
    Private Sub ShapeContainer1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim pos As Integer, risp As Integer
            Me.lblInfo.Visible = True
            pos = e.X
            If pos < 10 Then : pos = 10
            ElseIf pos > 100 Then : pos = 100
            End If
            risp = Math.Min(5, Int(pos / Passo))
            Cerchio.Location = New Point(pos, 15)
            Me.lblInfo.Location = New Point(pos, 0)
            Valore = risp
            LineaPiena.Width = pos
            Select Case Valore
                Case 0
                    Me.lblInfo.Text = "+18dB"
                    Me.lblValore.Text = "+18dB"
                Case 1
                    Me.lblInfo.Text = "+12dB"
                    Me.lblValore.Text = "+12dB"
                Case 2
                    Me.lblInfo.Text = "+6dB"
                    Me.lblValore.Text = "+6dB"
                Case 3
                    Me.lblInfo.Text = "0dB"
                    Me.lblValore.Text = "0dB"
                Case 4
                    Me.lblInfo.Text = "-6dB"
                    Me.lblValore.Text = "-6dB"
                Case 5
                    Me.lblInfo.Text = "-12dB"
                    Me.lblValore.Text = "-12dB"
            End Select
        End If
    End Sub

    Private Sub Cerchio_MouseLeave(sender As Object, e As EventArgs) Handles Cerchio.MouseLeave
        ' Hides the floating label once the pointer leaves the circle, pairing with the hover
        ' handler below.
        Me.lblInfo.Visible = False
    End Sub

    Private Sub Cerchio_MouseHover(sender As Object, e As EventArgs) Handles Cerchio.MouseHover
        Me.lblInfo.Visible = True
    End Sub

    Private Sub Cerchio_GotFocus(sender As Object, e As EventArgs) Handles Cerchio.GotFocus
        ' Focus shows the floating label and losing focus hides it again, mirroring the hover and
        ' leave handlers.
        Me.lblInfo.Visible = True
    End Sub

    Private Sub Cerchio_LostFocus(sender As Object, e As EventArgs) Handles Cerchio.LostFocus
        Me.lblInfo.Visible = False
    End Sub
End Class
