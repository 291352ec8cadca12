''' <summary>
''' A horizontal equalizer slider for a gain from -16dB to +14dB in 2dB steps, kept in Valore as a
''' code byte: 0 to 7 mean 0dB up to +14dB and 8 to 15 mean -16dB up to -2dB. The Selezione setter
''' turns a code into positions for the knob shape Cerchio, the filled line LineaPiena and the label
''' lblInfo. The mouse handlers go the other way, turning a pixel x into a step index and then into
''' a code. Both paths share Valore and the 8.5-pixel step Passo, and every spot the setter places
''' reads back under the mouse mapping as the same code. No event is raised when Valore changes, so
''' callers must read Selezione or Valore to learn the choice.
''' </summary>
Public Class SlideEQ
    ''' <summary>
    ''' Gain code shared by the setter and the mouse handlers; it is public, so writing it directly
    ''' skips Selezione and leaves the knob and label where they were.
    ''' </summary>
    Public Valore As Byte
    ''' <summary>
    ''' Pixels per 2dB step, used both to lay out codes in the setter and to turn a mouse x into a
    ''' step index.
    ''' </summary>
    Private Const Passo As Double = 8.5
    ''' <summary>
    ''' Fixed vertical position of the knob; only its x ever changes.
    ''' </summary>
    Private Const PosY_Cerchio As Integer = 20
    Private Sub SlideEQ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts at code 0 (0dB) with the knob at x 80 and the label hidden until the user hovers,
        ' focuses or drags.
        Valore = 0
        lblInfo.Visible = False
        lblInfo.Text = "0dB"
        LineaPiena.Width = 75
        Cerchio.Location = New Point(80, PosY_Cerchio)
        lblInfo.Location = New Point(80, 0)

        ' Minimum, maximum and size are all 40 by 10, so the label keeps one width whatever text
        ' it shows.
        lblInfo.MinimumSize = New Point(40, 10)
        lblInfo.MaximumSize = New Point(40, 10)
        lblInfo.Size = New Point(40, 10)
    End Sub

    ''' <summary>
    ''' Setting a code redraws the slider without showing the label; reading returns Valore as it
    ''' stands, including changes made by the mouse.
    ''' </summary>
    Public Property Selezione() As Byte
        Get
            Return Valore
        End Get
        Set(ByVal value As Byte)
            ' Stored before the Select, so a code above 15 is kept but matches no case and leaves
            ' the knob, line and label unmoved.
            Valore = value
            Select Case value
                Case 0 'da 0dB
                    lblInfo.Text = "0dB"
                    ' Width 68 here differs from the 75 used on load, while the knob still sits at
                    ' x 80.
                    LineaPiena.Width = 68
                    Cerchio.Location = New Point(80, PosY_Cerchio)
                    lblInfo.Location = New Point(80, 0)

                Case 1 'da 2dB
                    lblInfo.Text = "+2dB"
                    ' Positive steps count from x 80, and CInt rounds halves to even: code 1 gives
                    ' 80 + 8.5 = 88.5, which becomes 88, and code 3 gives 105.5, which becomes
                    ' 106.
                    LineaPiena.Width = CInt(80 + value * Passo)
                    Cerchio.Location = New Point(CInt(80 + value * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(80 + value * Passo), 0)

                Case 2 'da 4dB
                    lblInfo.Text = "+4dB"
                    LineaPiena.Width = CInt(80 + value * Passo)
                    Cerchio.Location = New Point(CInt(80 + value * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(80 + value * Passo), 0)

                Case 3 'da 6dB
                    lblInfo.Text = "+6dB"
                    LineaPiena.Width = CInt(80 + value * Passo)
                    Cerchio.Location = New Point(CInt(80 + value * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(80 + value * Passo), 0)

                Case 4 'da 8dB
                    lblInfo.Text = "+8dB"
                    LineaPiena.Width = CInt(80 + value * Passo)
                    Cerchio.Location = New Point(CInt(80 + value * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(80 + value * Passo), 0)

                Case 5 'da 10dB
                    lblInfo.Text = "+10dB"
                    LineaPiena.Width = CInt(80 + value * Passo)
                    Cerchio.Location = New Point(CInt(80 + value * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(80 + value * Passo), 0)

                Case 6 'da 12dB
                    lblInfo.Text = "+12dB"
                    LineaPiena.Width = CInt(80 + value * Passo)
                    Cerchio.Location = New Point(CInt(80 + value * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(80 + value * Passo), 0)

                Case 7 'da 14dB
                    lblInfo.Text = "+14dB"
                    ' The top step is pinned at x 150, the same right limit the mouse handlers
                    ' clamp to.
                    LineaPiena.Width = 150
                    Cerchio.Location = New Point(150, PosY_Cerchio)
                    lblInfo.Location = New Point(150, 0)

                Case 8
                    lblInfo.Text = "-16dB"
                    ' Negative codes count from x 10, so code 8 (-16dB) is the left end of the
                    ' slider.
                    LineaPiena.Width = 10
                    Cerchio.Location = New Point(10, PosY_Cerchio)
                    lblInfo.Location = New Point(10, 0)

                Case 9
                    lblInfo.Text = "-14dB"
                    ' Code 9 gives 10 + 1 * 8.5 = 18.5, rounded to 18; code 15 gives 69.5, rounded
                    ' to 70, just left of the 0dB spot at 80.
                    LineaPiena.Width = CInt(10 + (value - 8) * Passo)
                    Cerchio.Location = New Point(CInt(10 + (value - 8) * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(10 + (value - 8) * Passo), 0)

                Case 10
                    lblInfo.Text = "-12dB"
                    LineaPiena.Width = CInt(10 + (value - 8) * Passo)
                    Cerchio.Location = New Point(CInt(10 + (value - 8) * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(10 + (value - 8) * Passo), 0)

                Case 11
                    lblInfo.Text = "-10dB"
                    LineaPiena.Width = CInt(10 + (value - 8) * Passo)
                    Cerchio.Location = New Point(CInt(10 + (value - 8) * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(10 + (value - 8) * Passo), 0)

                Case 12
                    lblInfo.Text = "-8dB"
                    LineaPiena.Width = CInt(10 + (value - 8) * Passo)
                    Cerchio.Location = New Point(CInt(10 + (value - 8) * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(10 + (value - 8) * Passo), 0)

                Case 13
                    lblInfo.Text = "-6dB"
                    LineaPiena.Width = CInt(10 + (value - 8) * Passo)
                    Cerchio.Location = New Point(CInt(10 + (value - 8) * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(10 + (value - 8) * Passo), 0)

                Case 14
                    lblInfo.Text = "-4dB"
                    LineaPiena.Width = CInt(10 + (value - 8) * Passo)
                    Cerchio.Location = New Point(CInt(10 + (value - 8) * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(10 + (value - 8) * Passo), 0)

                Case 15
                    lblInfo.Text = "-2dB"
                    LineaPiena.Width = CInt(10 + (value - 8) * Passo)
                    Cerchio.Location = New Point(CInt(10 + (value - 8) * Passo), PosY_Cerchio)
                    lblInfo.Location = New Point(CInt(10 + (value - 8) * Passo), 0)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Dragging with the left button held moves the knob with the pointer and updates Valore on
    ''' every move; other buttons or plain hovering change nothing.
    ''' </summary>
    Private Sub ShapeContainer1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lblInfo.Visible = True
            Dim Posizione As Integer
            Dim x As Integer
            x = e.X
            ' A pointer left of the container is moved to x 8, which still falls in step 1
            ' (-16dB).
            If x < 0 Then
                x = (10 - 2)
            End If
            ' The right edge at 150 is the +14dB position.
            If x > 150 Then
                x = 150
            End If
            ' Truncates x into a step index held between 1 and 16, so one of the cases below
            ' always runs. For example, x 100 gives 100 / 8.5 = 11.76, which Int makes 11, so the
            ' label reads +4dB and Valore becomes 2; x 8 gives 0, raised to 1.
            Posizione = Math.Min(16, Math.Max(1, Int(x / Passo)))
            ' Knob, label and line follow the raw x, so between snaps the knob can rest anywhere
            ' inside a step rather than on the setter's spots.
            Cerchio.Location = New Point(x, PosY_Cerchio)
            lblInfo.Location = New Point(x, 0)
            LineaPiena.Width = x
            ' Writes the raw x and the step index to the debug output on each move.
            Debug.Print(x & " " & Posizione)
            ' Step p maps to code p + 7 for p 1 to 8 (negative gains) and to p - 9 for p 9 to 16
            ' (0dB and up), the same codes the setter reads.
            Select Case Posizione
                Case 1
                    lblInfo.Text = "-16dB"
                    Valore = 8
                    ' The two ends and 0dB snap only the knob to the setter's spot; the line width
                    ' and label keep the raw x.
                    Cerchio.Location = New Point(10, PosY_Cerchio)
                    Exit Select
                Case 2
                    lblInfo.Text = "-14dB"
                    Valore = 9
                    Exit Select
                Case 3
                    lblInfo.Text = "-12dB"
                    Valore = 10
                    Exit Select
                Case 4
                    lblInfo.Text = "-10dB"
                    Valore = 11
                    Exit Select
                Case 5
                    lblInfo.Text = "-8dB"
                    Valore = 12
                    Exit Select
                Case 6
                    lblInfo.Text = "-6dB"
                    Valore = 13
                    Exit Select
                Case 7
                    lblInfo.Text = "-4dB"
                    Valore = 14
                    Exit Select
                Case 8
                    lblInfo.Text = "-2dB"
                    Valore = 15
                    Exit Select
                Case 9
                    lblInfo.Text = "0dB"
                    Valore = 0
                    Cerchio.Location = New Point(80, PosY_Cerchio)
                    Exit Select
                Case 10
                    lblInfo.Text = "+2dB"
                    Valore = 1
                    Exit Select
                Case 11
                    lblInfo.Text = "+4dB"
                    Valore = 2
                    Exit Select
                Case 12
                    lblInfo.Text = "+6dB"
                    Valore = 3
                    Exit Select
                Case 13
                    lblInfo.Text = "+8dB"
                    Valore = 4
                    Exit Select
                Case 14
                    lblInfo.Text = "+10dB"
                    Valore = 5
                    Exit Select
                Case 15
                    lblInfo.Text = "+12dB"
                    Valore = 6
                    Exit Select
                Case 16
                    lblInfo.Text = "+14dB"
                    Valore = 7
                    Cerchio.Location = New Point(150, PosY_Cerchio)
                    Exit Select
            End Select
        End If
    End Sub
    ''' <summary>
    ''' A single left click runs the same mapping as dragging, so a click jumps straight to a step;
    ''' this body and the MouseMove body must be changed together to keep the two mappings equal.
    ''' </summary>
    Private Sub ShapeContainer1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lblInfo.Visible = True
            Dim Posizione As Integer
            Dim x As Integer
            x = e.X
            If x < 0 Then
                x = (10 - 2)
            End If
            If x > 150 Then
                x = 150
            End If
            Posizione = Math.Min(16, Math.Max(1, Int(x / Passo)))
            Cerchio.Location = New Point(x, PosY_Cerchio)
            lblInfo.Location = New Point(x, 0)
            Debug.Print(x & " " & Posizione)
            LineaPiena.Width = x
            Select Case Posizione
                Case 1
                    lblInfo.Text = "-16dB"
                    Valore = 8
                    Cerchio.Location = New Point(10, PosY_Cerchio)
                    Exit Select
                Case 2
                    lblInfo.Text = "-14dB"
                    Valore = 9
                    Exit Select
                Case 3
                    lblInfo.Text = "-12dB"
                    Valore = 10
                    Exit Select
                Case 4
                    lblInfo.Text = "-10dB"
                    Valore = 11
                    Exit Select
                Case 5
                    lblInfo.Text = "-8dB"
                    Valore = 12
                    Exit Select
                Case 6
                    lblInfo.Text = "-6dB"
                    Valore = 13
                    Exit Select
                Case 7
                    lblInfo.Text = "-4dB"
                    Valore = 14
                    Exit Select
                Case 8
                    lblInfo.Text = "-2dB"
                    Valore = 15
                    Exit Select
                Case 9
                    lblInfo.Text = "0dB"
                    Valore = 0
                    Cerchio.Location = New Point(80, PosY_Cerchio)
                    Exit Select
                Case 10
                    lblInfo.Text = "+2dB"
                    Valore = 1
                    Exit Select
                Case 11
                    lblInfo.Text = "+4dB"
                    Valore = 2
                    Exit Select
                Case 12
                    lblInfo.Text = "+6dB"
                    Valore = 3
                    Exit Select
                Case 13
                    lblInfo.Text = "+8dB"
                    Valore = 4
                    Exit Select
                Case 14
                    lblInfo.Text = "+10dB"
                    Valore = 5
                    Exit Select
                Case 15
                    lblInfo.Text = "+12dB"
                    Valore = 6
                    Exit Select
                Case 16
                    lblInfo.Text = "+14dB"
                    Valore = 7
                    Cerchio.Location = New Point(150, PosY_Cerchio)
                    Exit Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Hides the value label when the pointer leaves the knob, even if a drag or click showed it.
    ''' </summary>
    Private Sub Cerchio_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerchio.MouseLeave
        lblInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Hovering the knob shows the label with whatever text the last setter call or mouse step left
    ''' in it.
    ''' </summary>
    Private Sub Cerchio_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerchio.MouseHover
        lblInfo.Visible = True
    End Sub

    ''' <summary>
    ''' Gaining focus shows the label the same way hovering does.
    ''' </summary>
    Private Sub Cerchio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerchio.GotFocus
        lblInfo.Visible = True
    End Sub

    ''' <summary>
    ''' Losing focus hides the label the same way leaving the knob does.
    ''' </summary>
    Private Sub Cerchio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerchio.LostFocus
        lblInfo.Visible = False
    End Sub
End Class
