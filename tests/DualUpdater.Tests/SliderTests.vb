Imports System.Reflection
Imports DualUpdater

''' <summary>
''' The eight slider controls and frmMsg.LoadMsg, hosted on a form as examples/SliderHost hosts
''' them (the program itself has no caller of them).
''' </summary>
Public Class SliderTests
    Inherits OwnFolderTest

    Private Shared Function Hosted(c As Control) As Form
        Dim f As New Form
        f.Controls.Add(c)
        f.Show()
        Return f
    End Function

    Private Shared Function Member(c As Object, name As String) As Object
        Return c.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(c)
    End Function

    ''' <summary>Selezione, the label texts (by label name), the knob's x and the filled bar's width.</summary>
    Private Shared Function State(c As Object) As String
        Dim labels = CType(c, Control).Controls.OfType(Of Label)().OrderBy(Function(l) l.Name).Select(Function(l) l.Text)
        Return String.Join(" ", {CStr(c.Selezione)}.Concat(labels).Concat({CStr(Member(c, "Cerchio").Location.X), CStr(Member(c, "LineaPiena").Width)}))
    End Function

    ' Each ShapeContainer1 mouse handler (DMSlider has one for both events), with x far right then far left.
    <Theory>
    <InlineData(GetType(CBGain), "1 0 0 10 10", "15 14 14 100 100")>
    <InlineData(GetType(Coda), "1 0 0 10 10", "16 15 15 100 100")>
    <InlineData(GetType(EchoGain), "1 0 0 10 10", "10 9 9 100 100")>
    <InlineData(GetType(Rumore), "1 100% 100% 10 10", "5 0% 0% 100 100")>
    <InlineData(GetType(ScoOut45), "0 +18dB +18dB 10 10", "5 -12dB -12dB 100 100")>
    <InlineData(GetType(RBVolume), "1 Low Low 10 0", "3 High High 100 100")>
    <InlineData(GetType(SlideEQ), "8 -16dB 10 8", "7 +14dB 150 150")>
    <InlineData(GetType(DMSlider), "0 0 0 0 0", "100 100 100 150 150")>
    Public Sub DragAndClickBeyondTheTrackStopAtItsEnds(t As Type, leftEnd As String, rightEnd As String)
        Dim c As Control = Activator.CreateInstance(t)
        Using f = Hosted(c)
            For Each h In t.GetMethods(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(m) m.Name.StartsWith("ShapeContainer1_Mouse"))
                h.Invoke(c, {c, New MouseEventArgs(MouseButtons.Left, 1, 500, 20, 0)})
                Assert.Equal(rightEnd, State(c))
                h.Invoke(c, {c, New MouseEventArgs(MouseButtons.Left, 1, -50, 20, 0)})
                Assert.Equal(leftEnd, State(c))
            Next
        End Using
    End Sub

    ' Job 5: Selezione set from code moves the knob and the bar to x, reads back and shows what a
    ' click at x shows.
    <Theory>
    <InlineData(GetType(CBGain), 8, 53)>
    <InlineData(GetType(Coda), 8, 50)>
    <InlineData(GetType(EchoGain), 5, 50)>
    <InlineData(GetType(RBVolume), 2, 55)>
    <InlineData(GetType(Rumore), 3, 51)>
    <InlineData(GetType(ScoOut45), 3, 50)>
    <InlineData(GetType(SlideEQ), 3, 106)>
    <InlineData(GetType(DMSlider), 50, 75)>
    Public Sub SelezioneSetFromCodeMovesKnobAndBarAndReadsBack(t As Type, value As Integer, x As Integer)
        Dim c As Object = Activator.CreateInstance(t)
        Using f = Hosted(c)
            c.Selezione = value
            Assert.Equal({value, x, x}, {CInt(c.Selezione), CInt(Member(c, "Cerchio").Location.X), CInt(Member(c, "LineaPiena").Width)})
            Dim shown = State(c)
            Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
            Dim click = If(t.GetMethod("ShapeContainer1_MouseClick", flags), t.GetMethod("ShapeContainer1_MouseMove", flags))
            click.Invoke(c, {c, New MouseEventArgs(MouseButtons.Left, 1, x, 20, 0)})
            Assert.Equal(shown, State(c))
        End Using
    End Sub

    <Fact>
    Public Sub SlideEQStartsWithItsKnobOnZeroDb()
        Using f = Hosted(New SlideEQ)
            Assert.Equal("0 0dB 80 75", State(f.Controls(0)))
        End Using
    End Sub

    ' Steps a host adds before Load are the only steps; a drag onto one whose line value is not its
    ' index keeps the texts.
    <Fact>
    Public Sub DMSliderDragsOverTheStepsAddedBeforeLoad()
        Dim c As New DMSlider
        c.Steps.AddRange({New DMSlider.SingleStep(0, "Off"), New DMSlider.SingleStep(1, "On"), New DMSlider.SingleStep(5, "Max")})
        Using f = Hosted(c)
            For Each x In {75, 500}
                GetType(DMSlider).GetMethod("ShapeContainer1_MouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {c, New MouseEventArgs(MouseButtons.Left, 1, x, 20, 0)})
                Assert.Equal({"On", "On"}, c.Controls.OfType(Of Label)().Select(Function(l) l.Text))
            Next
            Assert.Equal({3, 2}, {c.Steps.Count, c.Value})
        End Using
    End Sub

    ' Job 6: LoadMsg shows modally the type's texts in the current language; SI gives Risp True,
    ' NO and OK False.
    <Theory>
    <InlineData(0, "lblSI_Click", True, New Integer() {48, 56, 57, 49, 50})>
    <InlineData(0, "lblNo_Click", False, New Integer() {48, 56, 57, 49, 50})>
    <InlineData(1, "lblOK_Click", False, New Integer() {52, 51})>
    <InlineData(2, "lblOK_Click", False, New Integer() {54, 51})>
    <InlineData(3, "lblOK_Click", False, New Integer() {55, 51})>
    Public Sub LoadMsgShowsItsTextsAndSetsRisp(tipo As Integer, button As String, answer As Boolean, texts As Integer())
        Lingua = Language.Language_t.DE
        Risp = Not answer
        Dim shown As String = Nothing
        Using msg As New frmMsg, tick As New Timer With {.Interval = 100}
            AddHandler tick.Tick, Sub()
                                      tick.Stop()
                                      shown = String.Join("|", {msg.lblmsg, msg.lblmsg2, msg.lblmsg3, msg.lblSI, msg.lblNo, msg.lblOK}.Where(Function(l) l.Visible).Select(Function(l) l.Text))
                                      MainWindowTests.Click(msg, button)
                                  End Sub
            tick.Start()
            msg.LoadMsg(tipo)
        End Using
        Assert.Equal(String.Join("|", texts.Select(Function(n) getLangStr(Lingua, n))), shown)
        Assert.Equal(answer, Risp)
    End Sub
End Class
