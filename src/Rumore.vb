' A five-step slider control in which Valore holds the step and each step shows a percentage that
' falls as the step rises, from 100% at step 1 to 0% at step 5. Code sets the step through
' Selezione, which places Cerchio, lblInfo and LineaPiena at the step times Passo. A left click or
' drag on ShapeContainer1 instead places them at the clamped pointer x and derives the step from
' it. lblInfo appears on drag, click, hover or focus, and is hidden only by Cerchio's leave and
' lost-focus events.
Imports Microsoft.VisualBasic.PowerPacks

Public Class Rumore

    ''' <summary>
    ''' Current step, normally 1 to 5. Writing this public field directly skips the label and
    ''' position updates that Selezione performs.
    ''' </summary>
    Public Valore As Byte
    ''' <summary>
    ''' Pixels per step. Step 5 lands at 85, inside the 10 to 100 range that the mouse handlers
    ''' allow.
    ''' </summary>
    Private Const Passo As Double = 17

    Public Property Selezione As Byte
        Get
            Return Valore
        End Get
        Set(ByVal value As Byte)
            Valore = value
            ' Positions follow the step; for example, step 3 puts the dot and label at x 51 and
            ' gives the line a width of 51.
            LineaPiena.Width = CInt(value * Passo)
            Cerchio.Location = New Point(CInt(value * Passo), 15)
            lblInfo.Location = New Point(CInt(value * Passo), 0)

            ' Values outside 1 to 5 still move the shapes but leave the text of both labels
            ' unchanged.
            Select Case value
                Case 1
                    lblInfo.Text = "100%"
                    lblValore.Text = "100%"
                    ' Step 1 overrides the positions set above so that it matches the start state
                    ' from Rumore_Load, with an empty line.
                    Cerchio.Location = New Point(0, 15)
                    lblInfo.Location = New Point(10, 0)
                    LineaPiena.Width = 0
                Case 2
                    lblInfo.Text = "75%"
                    lblValore.Text = "75%"
                Case 3
                    lblInfo.Text = "50%"
                    lblValore.Text = "50%"
                Case 4
                    lblInfo.Text = "25%"
                    lblValore.Text = "25%"
                Case 5
                    lblInfo.Text = "0%"
                    lblValore.Text = "0%"
            End Select
        End Set
    End Property

    Private Sub Rumore_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Assigns the field directly, so Selezione does not run; the lines below lay out step 1 by
        ' hand.
        Valore = 1
        Cerchio.Location = New Point(0, 15)
        ' lblInfo stays hidden until the user drags or clicks on the bar, or hovers over or
        ' focuses Cerchio.
        lblInfo.Visible = False
        lblValore.Visible = True
        lblValore.Text = "100%"
        lblInfo.Text = "100%"
        lblValore.Location = New Point(115, 9)
        lblValore.MinimumSize = New Point(50, 20)
        lblInfo.Location = New Point(10, 0)
        lblInfo.MinimumSize = New Point(40, 10)
        lblInfo.MaximumSize = New Point(40, 10)
        lblInfo.Size = New Point(40, 10)
        LineaPiena.Width = 0
    End Sub

    ''' <summary>
    ''' During a left-button drag the dot and line follow the pointer pixel by pixel, while the step
    ''' and text snap to whole multiples of Passo.
    ''' </summary>
    Private Sub ShapeContainer1_MouseMove(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lblInfo.Visible = True
            Dim Val As Integer, x As Integer
            x = e.X
            ' The clamp keeps the dot on the bar. Values of x from 10 to 16 count as step 1.
            If x < 10 Then x = 10
            If x > 100 Then x = 100
            ' For example, x 50 gives 50/17, about 2.94, which Int truncates to 2 and shows as
            ' 75%. x 100 gives 5.88, which is step 5 and 0%. Any x below 34 yields step 1.
            Val = Math.Max(1, Int(x / Passo))
            Cerchio.Location = New Point(x, 15)
            lblInfo.Location = New Point(x, 0)
            ' Val is always between 1 and 5 here, so it fits the Byte field.
            Valore = Val
            LineaPiena.Width = x

            Select Case Valore
                Case 1
                    lblInfo.Text = "100%"
                    lblValore.Text = "100%"
                Case 2
                    lblInfo.Text = "75%"
                    lblValore.Text = "75%"
                Case 3
                    lblInfo.Text = "50%"
                    lblValore.Text = "50%"
                Case 4
                    lblInfo.Text = "25%"
                    lblValore.Text = "25%"
                Case 5
                    lblInfo.Text = "0%"
                    lblValore.Text = "0%"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same placement and step logic as the drag handler, applied to a single left click.
    ''' </summary>
    Private Sub ShapeContainer1_MouseClick(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lblInfo.Visible = True
            Dim Val As Integer, x As Integer
            x = e.X
            If x < 10 Then x = 10
            If x > 100 Then x = 100
            Val = Math.Max(1, Int(x / Passo))
            Cerchio.Location = New Point(x, 15)
            lblInfo.Location = New Point(x, 0)
            Valore = Val
            LineaPiena.Width = x

            Select Case Valore
                Case 1
                    lblInfo.Text = "100%"
                    lblValore.Text = "100%"
                Case 2
                    lblInfo.Text = "75%"
                    lblValore.Text = "75%"
                Case 3
                    lblInfo.Text = "50%"
                    lblValore.Text = "50%"
                Case 4
                    lblInfo.Text = "25%"
                    lblValore.Text = "25%"
                Case 5
                    lblInfo.Text = "0%"
                    lblValore.Text = "0%"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Only these Cerchio events hide the label, so a label shown by a drag stays visible until the
    ''' pointer leaves Cerchio or Cerchio loses focus.
    ''' </summary>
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
