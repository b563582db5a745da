<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Fwhm started as its Main starts it, on a thread of its own, with its forms reached on that
''' thread; and what a user does to it through the X server.
''' </summary>
Public Class Program
    Implements IDisposable

    Public Shared ReadOnly Gray As New Random(1)
    Private ReadOnly thread As New Threading.Thread(Sub() Global.Fwhm.My.MyApplication.Main(New String() {}))
    Private ReadOnly pictures As New List(Of Form)
    Friend Form1 As Global.Fwhm.Form1

    ''' <summary>Fwhm as the README starts it, in a process of its own.</summary>
    Public Shared Function Start() As Process
        Dim folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/bin/Release/net48/")
        Return Process.Start(New ProcessStartInfo(folder & "Fwhm", folder & "Fwhm.exe") With {.UseShellExecute = False})
    End Function

    ''' <summary>True when a window named Fwhm is on the screen.</summary>
    Public Shared Function WindowShown() As Boolean
        Dim search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name ^Fwhm$") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Return search.WaitForExit(30000) AndAlso search.ExitCode = 0
    End Function

    Public Shared Function ScreenColor(ByVal at As Point) As Color
        Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
            g.CopyFromScreen(at, Point.Empty, New Size(1, 1))
            Return b.GetPixel(0, 0)
        End Using
    End Function

    ''' <summary>Lets the timer take a sample of what is on the screen now.</summary>
    Public Shared Sub Tick()
        Threading.Thread.Sleep(1500)
    End Sub

    Public Shared Sub Xdotool(ByVal args As String)
        Process.Start("xdotool", args).WaitForExit()
        Tick()
    End Sub

    ''' <summary>A picture of the test's own: gray levels drawn at random, or the shade of each pixel.</summary>
    Public Shared Function Picture(ByVal size As Integer, Optional ByVal shade As Func(Of Integer, Integer, Integer) = Nothing) As Bitmap
        Dim b As New Bitmap(size, size)
        For x As Integer = 0 To size - 1
            For y As Integer = 0 To size - 1
                Dim g As Integer = If(shade Is Nothing, Gray.Next(256), shade(x, y))
                b.SetPixel(x, y, Color.FromArgb(g, g, g))
            Next
        Next
        Return b
    End Function

    ''' <summary>Starts Fwhm as at its first start, with no settings kept.</summary>
    Public Sub New()
        For Each kept As String In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories)
            If kept.Contains("Fwhm.Tests_") Then IO.File.Delete(kept)
        Next
        Global.Fwhm.My.MySettings.Default.Reload()
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Dim deadline As Date = Date.Now.AddSeconds(30)
        Do Until Form1 IsNot Nothing AndAlso Form1.IsHandleCreated AndAlso Ui(Function() Form1.Mousepos.Text.StartsWith("X:"))
            If Date.Now > deadline Then Throw New TimeoutException("Fwhm's window did not open")
            Threading.Thread.Sleep(100)
            Form1 = Application.OpenForms("Form1")
        Loop
    End Sub

    Friend Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return Form1.Invoke(f)
    End Function

    Friend Sub Ui(ByVal a As Action)
        Form1.Invoke(a)
    End Sub

    ''' <summary>Puts the picture on the screen with its top left corner at a point.</summary>
    Public Sub Show(ByVal picture As Bitmap, ByVal at As Point)
        Ui(Sub()
               Dim f As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual,
                   .Location = at, .ClientSize = picture.Size, .BackgroundImage = picture, .ShowInTaskbar = False}
               f.Show()
               pictures.Add(f)
           End Sub)
    End Sub

    Public Sub MoveTo(ByVal x As Integer, ByVal y As Integer)
        Ui(Sub() Cursor.Position = New Point(x, y))
        Tick()
    End Sub

    ''' <summary>The capture origin that Form1 takes for a pointer position.</summary>
    Public Function Origin(ByVal x As Integer, ByVal y As Integer) As Point
        Return New Point(x - Ui(Function() Form1.PictureBox1.Width) \ 2, y - Ui(Function() Form1.PictureBox1.Height) \ 2)
    End Function

    ''' <summary>
    ''' calcfwhm's figure worked out from the picture: the measuring window centred on the box,
    ''' whose client pixel (x, y) shows the screen at the capture origin plus (x, y).
    ''' </summary>
    Public Function Expected(ByVal picture As Bitmap, ByVal at As Point, ByVal origin As Point) As String
        Dim w As Integer = Ui(Function() Form1.PictureBox1.Width)
        Dim h As Integer = Ui(Function() Form1.PictureBox1.Height)
        Dim client As Size = Ui(Function() Form1.PictureBox1.ClientSize)
        Dim fen As Integer = Ui(Function() Form1.Fenetre.Value)
        Dim round As Boolean = Ui(Function() Form1.circular.Checked)
        Dim n, sum, squares As Double
        For x As Integer = w / 2 - fen To w / 2 + fen - 1
            For y As Integer = h / 2 - fen To h / 2 + fen - 1
                If round And CInt((x - w / 2) ^ 2) + (y - h / 2) ^ 2 > fen ^ 2 Then Continue For
                If x < 0 Or y < 0 Or x >= client.Width Or y >= client.Height Then Continue For
                Dim c As Color = picture.GetPixel(origin.X + x - at.X, origin.Y + y - at.Y)
                Dim bw As Double = c.R * 0.3 + c.G * 0.6 + c.B * 0.1
                n += 1
                sum += bw
                squares += bw ^ 2
            Next
        Next
        Return (Math.Sqrt(Math.Abs(squares - sum * sum / n) / (n - 1)) * (Math.Sqrt(2 * Math.Log(2)) * 2)).ToString("0.00")
    End Function

    Public ReadOnly Property Shown As String
        Get
            Return Ui(Function() Form1.Fwhm.Text).Trim()
        End Get
    End Property

    Public ReadOnly Property Back As Integer
        Get
            Return Ui(Function() Form1.BackColor.ToArgb())
        End Get
    End Property

    ''' <summary>
    ''' Opens the About window with a click on the picture, types the key in its emptied box
    ''' (Nothing leaves the box as it is), ticks the modifiers and presses "Hide me!"; False when
    ''' the click did not show the window.
    ''' </summary>
    Public Function ChooseHotkey(ByVal key As String, ByVal alt As Boolean, ByVal ctrl As Boolean, ByVal shift As Boolean) As Boolean
        Dim box As Point = Ui(Function() Form1.PictureBox1.PointToScreen(New Point(20, 20)))
        Xdotool("mousemove " & box.X & " " & box.Y & " click 1")
        If Not Ui(Function() Global.Fwhm.My.MyProject.Forms.Form2.Visible) Then Return False
        If key IsNot Nothing Then
            box = Ui(Function()
                         Global.Fwhm.My.MyProject.Forms.Form2.HKey.Clear()
                         Return Global.Fwhm.My.MyProject.Forms.Form2.HKey.PointToScreen(New Point(5, 5))
                     End Function)
            Xdotool("mousemove " & box.X & " " & box.Y & " click 1")
            If key <> "" Then Xdotool("type " & key)
        End If
        Ui(Sub()
               Dim about As Global.Fwhm.Form2 = Global.Fwhm.My.MyProject.Forms.Form2
               about.Alt.Checked = alt
               about.Ctrl.Checked = ctrl
               about.Maj.Checked = shift
               about.Button1.PerformClick()
           End Sub)
        Return True
    End Function

    ''' <summary>Closes the main window as a user does; True when the program has ended.</summary>
    Public Function Close() As Boolean
        Ui(Sub() pictures.ForEach(Sub(f) f.Close()))
        Ui(Sub() Form1.Close())
        Return thread.Join(10000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If thread.IsAlive Then Close()
    End Sub
End Class
