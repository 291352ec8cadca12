Imports System.Drawing
Public Class DMSlider
    Public Value As Integer
    Public Steps As New List(Of SingleStep)
    ''' <summary>
    ''' The getter throws when Value matches no step. The setter uses the first step with that
    ''' return value and changes nothing when none matches.
    ''' </summary>
    Property Selezione As Integer
        Get
            For Each el In Steps 'cerca il valore on the line tra gli oggetti in steps e se lo trova esce e ritorna il ritorno di esso.
                If el.ValueOnTheLine = Me.Value Then Return el.ValueToReturn
            Next
            Throw New EntryPointNotFoundException 'se non trova il valore da ritornare esce 
        End Get
        Set(value As Integer)
            Dim trovato As Boolean = False
            For Each el In Steps 'cerca il valore da ritornare tra gli oggetti in steps e se lo trova imposta il valore on the line.
                If el.ValueToReturn = value Then
                    Me.Value = el.ValueOnTheLine
                    trovato = True
                    Exit For
                End If

            Next
            If trovato Then
                UpdatePasso()
                Me.lblValore.Text = ValueText
                Me.lblInfo.Text = ValueText
                ' Width takes Value * _Passo rounded to Integer, e.g. 7 * 1.5 = 10.5 becomes 10.
                Me.LineaPiena.Width = Me.Value * _Passo
                Me.Cerchio.Location = New Point(Me.Value * _Passo, Me.Cerchio.Location.Y)
            End If
        End Set
    End Property
    ReadOnly Property ValueOnTheLine As Integer
        Get
            For Each el In Steps 'cerca il valore on the line tra gli oggetti in steps e se lo trova esce e ritorna il valore on the line.
                If el.ValueOnTheLine = Me.Value Then Return el.ValueOnTheLine
            Next
            Throw New EntryPointNotFoundException 'se non trova il valore da ritornare esce 
        End Get
    End Property

    ReadOnly Property ValueToReturn As Integer
        Get
            For Each el In Steps 'cerca il valore on the line tra gli oggetti in steps e se lo trova esce e ritorna il ritorno di esso.
                If el.ValueOnTheLine = Me.Value Then Return el.ValueToReturn
            Next
            Throw New EntryPointNotFoundException 'se non trova il valore da ritornare esce 
        End Get
    End Property
    ReadOnly Property ValueText As String
        Get
            For Each el In Steps 'cerca il valore on the line tra gli oggetti in steps e se lo trova esce e ritorna il testo di esso.
                If el.ValueOnTheLine = Me.Value Then Return el.ValueText
            Next
            Throw New EntryPointNotFoundException 'se non trova il valore da ritornare esce 
        End Get
    End Property
    ReadOnly Property IsSliderMoving As Boolean
        Get
            Return _SliderMoving
        End Get
    End Property

    Public Class SingleStep
        Public ValueOnTheLine As Integer        'valore sulla linea
        Public ValueText As String = ""         'stringa da associare alla linea
        Public ValueToReturn As Integer

        ''' <summary>
        ''' Text defaults to the line value as a string and the return value defaults to the line
        ''' value.
        ''' </summary>
        Public Sub New(ValueOnTheLine As Integer, Optional ValueText As String = Nothing, Optional ValueToReturn As Integer? = Nothing)
            Me.ValueOnTheLine = ValueOnTheLine
            If ValueText Is Nothing Then
                Me.ValueText = ValueOnTheLine.ToString
            Else
                Me.ValueText = ValueText
            End If
            If ValueToReturn Is Nothing Then
                Me.ValueToReturn = ValueOnTheLine
            Else
                Me.ValueToReturn = ValueToReturn
            End If
        End Sub
    End Class



    Public _lblValueVisible As Boolean = True
    Public _lblInfoVisible As Boolean = True
    Public _VLineVisible(2) As Boolean
    ''' <summary>
    ''' Bit 0 is the min line, bit 1 the mid line and bit 2 the max line; 5 shows min and max.
    ''' Higher bits are ignored.
    ''' </summary>
    Property VLineVisible As Integer
        Get
            Dim risultato As Integer = 0
            For i = 0 To 2
                If _VLineVisible(i) Then risultato = risultato Or (1 << i)
            Next
            Return risultato
        End Get
        Set(value As Integer)
            For i = 0 To 2
                _VLineVisible(i) = IIf((value And (1 << i)) <> 0, True, False)
            Next


            Me.LineShapeMin.Visible = _VLineVisible(0)
            Me.LineShapeMid.Visible = _VLineVisible(1)
            Me.LineShapeMax.Visible = _VLineVisible(2)
        End Set
    End Property


    Property LValueRightVisible As Boolean
        Get
            Return _lblValueVisible
        End Get
        Set(value As Boolean)
            _lblValueVisible = value
            lblValore.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Only stored; it takes effect the next time a drag or hover shows the floating label.
    ''' </summary>
    Property LValueTopVisible As Boolean
        Get
            Return _lblInfoVisible
        End Get
        Set(value As Boolean)
            _lblInfoVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the value unchanged when a step has it on the line, otherwise throws.
    ''' </summary>
    Private Function RoundSliderValueToValuesInSteps(value As Integer) 'usato per settare il valore tramite script
        For Each el In Steps ' se il valore è presente in step allora esce e ritorna il vaore
            If el.ValueOnTheLine = value Then Return value
        Next
        Throw New EntryPointNotFoundException
    End Function

    Private _Passo As Double
    Private _SliderMoving As Boolean = False
    Private Sub UpdatePasso()
        ' Pixels per step between the first and last step. With one step this divides by zero and
        ' gives Infinity rather than an exception.
        _Passo = Me.Linea.Width / (Me.Steps.Count - 1)
    End Sub
    Private Sub DMSlider_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The 101 default steps 0 to 100 are added only when no steps were added before Load.
        Me.Value = 0
        If Steps.Count = 0 Then
            For i = 0 To 100
                Steps.Add(New SingleStep(i))
            Next
        End If
        UpdatePasso()
        Me.Cerchio.Location = New Point(0, Me.Cerchio.Location.Y)
        Me.lblValore.Text = ValueText
        Me.lblInfo.Text = "0"
        lblInfo.Visible = False
        LineaPiena.Width = 0

    End Sub

    Private Sub ShapeContainer1_MouseMove(sender As Object, e As MouseEventArgs) Handles ShapeContainer1.MouseClick, ShapeContainer1.MouseMove
        If e.Button = MouseButtons.Left Then
            _SliderMoving = True
            UpdatePasso()
            lblInfo.Visible = _lblInfoVisible
            Dim posizione As Integer    'x tra to 160
            Dim elemento As Integer     'from 0 to 100
            posizione = e.X
            ' Beyond a 10-pixel margin the floating label hides and the moving flag clears, but
            ' the marker still moves to the clamped end.
            If posizione < -10 Or posizione > Me.Linea.Width + 10 Then
                lblInfo.Visible = False
                _SliderMoving = False
            End If
            If posizione < 0 Then posizione = 0
            If posizione > Me.Linea.Width Then posizione = Me.Linea.Width
            If posizione < _Passo / 2 Then
                elemento = 0
            ElseIf posizione > Me.Linea.Width - _Passo / 2 Then
                elemento = Me.Steps.Count - 1
            Else
                ' Maps the pixel to the nearest step index; with width 150 and 101 steps the step
                ' width is 1.5, so pixel 10 gives Int(1 + 9.25 / 1.5) = 7.
                elemento = Int(1 + (posizione - _Passo / 2) / _Passo)
            End If
            ' The marker follows the clamped pixel, not the snapped step, so while dragging it can
            ' sit between steps.
            Me.Cerchio.Location = New Point(posizione, Me.Cerchio.Location.Y)
            ' Value becomes the step index, so the lookups below only match when each step's
            ' ValueOnTheLine equals its position in Steps.
            Me.Value = elemento
            LineaPiena.Width = posizione
            ' ValueText throws when no step matches Value; here the old texts are kept and the drag
            ' goes on.
            Try
                Me.lblValore.Text = ValueText
            Catch ex As Exception
            End Try
            If _lblInfoVisible Then
                Me.lblInfo.Location = New Point(posizione, lblInfo.Location.Y)
                Try
                    lblInfo.Text = Me.ValueText
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub Cerchio_MouseLeave(sender As Object, e As EventArgs) Handles Cerchio.MouseLeave
        Me.lblInfo.Visible = False
        _SliderMoving = False
    End Sub


    Private Sub Cerchio_MouseHover(sender As Object, e As EventArgs) Handles Cerchio.MouseHover
        lblInfo.Visible = _lblInfoVisible
    End Sub

    Private Sub Cerchio_GotFocus(sender As Object, e As EventArgs) Handles Cerchio.GotFocus
        lblInfo.Visible = _lblInfoVisible
    End Sub

    Private Sub Cerchio_LostFocus(sender As Object, e As EventArgs) Handles Cerchio.LostFocus
        lblInfo.Visible = False
        _SliderMoving = False
    End Sub
End Class
