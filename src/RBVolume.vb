''' <summary>
''' A three-step volume selector that shows Low, Mid or High as a knob on a track with a filled bar
''' behind it. Valore holds the step, from 1 to 3. Every path that changes it (the Selezione setter,
''' loading, dragging and clicking) also moves the knob to x 10, 55 or 100, sets the bar width to 0,
''' 55 or 100 and updates the labels. The caption above the knob is shown only while the pointer is
''' over the knob or a left-button drag is in progress.
''' </summary>
Public Class RBVolume
    ''' <summary>
    ''' Current step: 1 Low, 2 Mid, 3 High. Writing it directly changes only the number, not the
    ''' knob, bar or labels.
    ''' </summary>
    Public Valore As Byte

    ''' <summary>
    ''' Lo stato da settare o leggere
    ''' 1 - Low
    ''' 2 - Mid
    ''' 3 - High
    ''' </summary>
    ''' <returns>1 - Low volume, 2 - Mid volume, 3 - High volume</returns>
    Public Property Selezione As Byte
        Get
            Return Valore
        End Get
        Set(ByVal Value As Byte)
            ' Any value other than 1, 2 or 3 matches no case, so the previous state is kept.
            Select Case Value
                Case 1
                    Valore = 1
                    Cerchio.Location = New Point(10, 18)
                    lblInfoVol.Location = New Point(10, 0)
                    LineaPiena.Width = 0
                    lblInfoVol.Text = "Low"
                    lblVol.Text = "Low"
                Case 2
                    Valore = 2
                    Cerchio.Location = New Point(55, 18)
                    lblInfoVol.Location = New Point(55, 0)
                    LineaPiena.Width = 55
                    lblInfoVol.Text = "Mid"
                    lblVol.Text = "Mid"
                Case 3
                    Valore = 3
                    Cerchio.Location = New Point(100, 18)
                    lblInfoVol.Location = New Point(100, 0)
                    LineaPiena.Width = 100
                    lblInfoVol.Text = "High"
                    lblVol.Text = "High"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Starts at Low and puts the always-visible text label at x 115, just past the track.
    ''' </summary>
    Private Sub RBVolume_Load(sender As Object, e As EventArgs) Handles Me.Load
        Valore = 1
        Cerchio.Location = New Point(10, 18)
        lblInfoVol.Visible = False
        lblVol.Visible = True
        lblVol.Text = "Low"
        lblVol.Location = New Point(115, 10)
        lblVol.MinimumSize = New Point(50, 10)
        lblInfoVol.Location = New Point(10, 0)
        LineaPiena.Width = 0
    End Sub

    Private Sub Cerchio_MouseLeave(sender As Object, e As EventArgs) Handles Cerchio.MouseLeave
        lblInfoVol.Visible = False
    End Sub

    Private Sub Cerchio_MouseEnter(sender As Object, e As EventArgs) Handles Cerchio.MouseEnter
        lblInfoVol.Visible = True
    End Sub

    ''' <summary>
    ''' Only a left-button drag moves the knob. Below 35 gives Low, 35 to 60 gives Mid, and above 60
    ''' gives High. An x of exactly 35 or 60 passes no test and leaves the step unchanged.
    ''' </summary>
    Private Sub ShapeContainer1_MouseMove(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseMove
        If e.Button = MouseButtons.Left Then
            lblInfoVol.Visible = True
            If e.X > 35 And e.X < 60 Then
                Cerchio.Location = New Point(55, 18)
                lblInfoVol.Location = New Point(55, 0)
                Valore = 2
                LineaPiena.Width = 55
                lblInfoVol.Text = "Mid"
                lblVol.Text = "Mid"
            End If
            If e.X > 60 Then
                Cerchio.Location = New Point(100, 18)
                lblInfoVol.Location = New Point(100, 0)
                Valore = 3
                LineaPiena.Width = 100
                lblInfoVol.Text = "High"
                lblVol.Text = "High"
            End If
            If e.X < 35 Then
                Cerchio.Location = New Point(10, 18)
                lblInfoVol.Location = New Point(10, 0)
                Valore = 1
                LineaPiena.Width = 0
                lblInfoVol.Text = "Low"
                lblVol.Text = "Low"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clicking uses a wider Mid band than dragging: a click at x 70 gives Mid, while dragging to
    ''' 70 gives High. The Else branch gives High at 85 or more and Low below 35. Clicking does not
    ''' move the caption.
    ''' </summary>
    Private Sub ShapeContainer1_MouseClick(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseClick
        Debug.Print("Mouse click X:" & e.X & " Y:" & e.Y)
        If e.Location.X > 35 And e.Location.X < 85 Then
            Cerchio.Location = New Point(55, 18)
            Valore = 2
            LineaPiena.Width = 55
            lblInfoVol.Text = "Mid"
            lblVol.Text = "Mid"
        Else
            If e.Location.X > 60 Then
                Cerchio.Location = New Point(100, 18)
                Valore = 3
                LineaPiena.Width = 100
                lblInfoVol.Text = "High"
                lblVol.Text = "High"
            End If
            If e.Location.X < 35 Then
                Cerchio.Location = New Point(10, 18)
                Valore = 1
                LineaPiena.Width = 0

                lblInfoVol.Text = "Low"
                lblVol.Text = "Low"
            End If
        End If
    End Sub


End Class
