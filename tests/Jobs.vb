''' <summary>One test for each job of Fwhm.</summary>
Public Class Jobs
    Private Shared ReadOnly At As New Point(300, 200)

    <Fact>
    Public Sub StartOpensTheWindowAndASecondStartClosesItself()
        Dim first As Process = Program.Start()
        Try
            Assert.True(Program.WindowShown())
            Dim second As Process = Program.Start()
            Assert.True(second.WaitForExit(30000))
            Assert.False(first.HasExited)
        Finally
            first.Kill()
            first.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub LiveMeasureShowsThePointerAndTheFigureOfItsPixels()
        Using p As New Program()
            p.Show(Program.Picture(240, Function(x, y) 128), At)
            p.MoveTo(420, 320)
            Assert.Equal("X: 420, Y: 320, f: 20", p.Ui(Function() p.Form1.Mousepos.Text))
            Assert.Equal("0.00", p.Shown)
            ' Black and white pixels in turn, as many of each: a standard deviation of 127.5 and a bit more
            ' for n - 1, times 2.355.
            p.Show(Program.Picture(240, Function(x, y) If((x + y) Mod 2 = 0, 0, 255)), At)
            p.MoveTo(421, 321)
            Assert.InRange(CDbl(p.Shown), 300.24, 300.5)
            Dim picture As Bitmap = Program.Picture(240)
            p.Show(picture, At)
            p.MoveTo(421, 322)
            Assert.Equal(p.Expected(picture, At, p.Origin(421, 322)), p.Shown)
            ' Near the screen's top left corner the capture origin is clamped to 1,1.
            p.Ui(Sub() p.Form1.Location = New Point(800, 500))
            p.Show(picture, Point.Empty)
            p.MoveTo(10, 10)
            Assert.Equal(p.Expected(picture, Point.Empty, New Point(1, 1)), p.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub MeasuringWindowSizeAndShapeChooseThePixels()
        Using p As New Program()
            Dim picture As Bitmap = Program.Picture(240)
            p.Show(picture, At)
            p.MoveTo(420, 320)
            Dim shown As New List(Of String)
            For Each round As Boolean In {False, True}
                p.Ui(Sub() p.Form1.circular.Checked = round)
                Program.Tick()
                shown.Add(p.Shown)
                Assert.Equal(p.Expected(picture, At, p.Origin(420, 320)), p.Shown)
            Next
            ' The largest window samples past the box's client area: those pixels are not counted.
            p.Ui(Sub() p.Form1.Fenetre.Value = p.Form1.Fenetre.Maximum)
            Program.Tick()
            shown.Add(p.Shown)
            Assert.Equal(p.Expected(picture, At, p.Origin(420, 320)), p.Shown)
            Assert.Equal(3, shown.Distinct().Count())
        End Using
    End Sub

    <Fact>
    Public Sub HotkeyFreezesAndResumesTheTracking()
        Using p As New Program()
            Dim picture As Bitmap = Program.Picture(240)
            p.Show(picture, At)
            p.MoveTo(420, 320)
            Program.Xdotool("key shift+ctrl+F6")
            Assert.Equal(Color.RosyBrown.ToArgb(), p.Back)
            p.MoveTo(450, 350)
            Assert.Equal(p.Expected(picture, At, p.Origin(420, 320)), p.Shown)
            Program.Xdotool("key shift+ctrl+F6")
            Assert.Equal(Color.LightGray.ToArgb(), p.Back)
            Assert.Equal(p.Expected(picture, At, p.Origin(450, 350)), p.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub AboutWindowChoosesTheHotkey()
        Using p As New Program()
            Assert.True(p.ChooseHotkey("F12", True, False, True))
            Program.Xdotool("key shift+ctrl+F6")
            Assert.Equal(Color.LightGray.ToArgb(), p.Back)
            Program.Xdotool("key shift+alt+F12")
            Assert.Equal(Color.RosyBrown.ToArgb(), p.Back)
            ' A key text that getkeycode does not know falls back to A.
            Assert.True(p.ChooseHotkey("", True, False, True))
            Program.Xdotool("key shift+alt+a")
            Assert.Equal(Color.LightGray.ToArgb(), p.Back)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreKept()
        Using p As New Program()
            p.Ui(Sub()
                     p.Form1.Fenetre.Value = 33
                     p.Form1.circular.Checked = True
                 End Sub)
            ' The key is left as it is: a setting at its default value is kept too.
            Assert.True(p.ChooseHotkey(Nothing, True, False, True))
            Dim afresh As New Global.Fwhm.My.MySettings()
            Assert.Equal(New Object() {33, True, "F6", True, False, True},
                         New Object() {afresh.size, afresh.Circular, afresh.Hkey, afresh.ALt, afresh.Ctrl, afresh.Maj})
        End Using
    End Sub

    <Fact>
    Public Sub ClosingReleasesTheHotkeyAndEndsTheProgram()
        Dim p As New Program()
        Dim corner As Size = p.Ui(Function() p.Form1.ClientSize - New Size(3, 3))
        Assert.True(p.Close())
        ' Another program can take the combination now: Fwhm started as the README starts it.
        Dim other As Process = Program.Start()
        Try
            Assert.True(Program.WindowShown())
            Program.Tick()
            Program.Xdotool("key shift+ctrl+F6")
            ' Its window is at the place that the settings give by default, 4, 23.
            Assert.Equal(Color.RosyBrown.ToArgb(), Program.ScreenColor(New Point(4, 23) + corner).ToArgb())
        Finally
            other.Kill()
            other.WaitForExit()
        End Try
    End Sub
End Class
