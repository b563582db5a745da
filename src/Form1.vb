' Shows a live copy of the screen area around the mouse cursor and reports a width value: the
' standard deviation of pixel brightness inside a square or circular window at the centre, times
' 2·sqrt(2 ln 2). Load registers a global hotkey from the choices on Form2, takes device contexts
' for the desktop and PictureBox1, and starts Timer1. Each tick copies the screen into the picture
' box, then calcfwhm reads pixels back from the picture box and drawbox outlines the window. The
' hotkey message toggles Blocked, which freezes the capture position at xold/yold, and closing
' releases both contexts and the hotkey.
Imports System.Runtime.InteropServices

Partial Friend Class Form1
    Private Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    Private Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Short
    Private Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Short) As Short
    Const MOD_ALT As Integer = &H1
    Const MOD_CONTROL As Integer = &H2
    Const MOD_SHIFT As Integer = &H4
    Const MOD_WIN As Integer = &H8
    ''' <summary>
    ''' Desktop window handle and its device context, taken once in Form1_Load and released in
    ''' Form1_FormClosed; every tick reads the screen through dhdc.
    ''' </summary>
    Dim dhwnd As Integer
    Dim dhdc As Integer
    ''' <summary>
    ''' Device context of PictureBox1: StretchBlt writes into it and calcfwhm reads pixels back from
    ''' it.
    ''' </summary>
    Dim adhdc As Integer
    ''' <summary>
    ''' Window half-size and its square, refreshed on each calcfwhm call; fen2 is the squared radius
    ''' for the circular test.
    ''' </summary>
    Dim fen1 As Integer
    Dim fen2 As Integer
    Dim moy2 As Double
    Dim msqrt2 As Double
    Dim w As Integer
    Dim h As Integer
    Dim Majctrlalt As Integer = 0
    ''' <summary>
    ''' Freeze flag, kept at 0 or -1 only. Timer1_Tick tests it with the bitwise Not, which treats
    ''' -1 as true. A value such as 1 would give Not 1 = -2, which is still true, so the capture
    ''' would not freeze.
    ''' </summary>
    Dim Blocked As Integer
    ''' <summary>
    ''' Last top-left corner of the captured area, reused while Blocked is set; both start at 1 in
    ''' Form1_Load.
    ''' </summary>
    Dim xold, yold As Integer
    Dim mouse As PointAPI
    Dim CLR_INVALID As crcolor
    ''' <summary>
    ''' Atom from GlobalAddAtom, used as the hotkey ID; 0 means nothing is registered, which
    ''' UnregisterGlobalHotKey relies on.
    ''' </summary>
    Dim hotkeyID As Short
    Public Sub RegisterGlobalHotKey(ByVal hotkey As System.Windows.Forms.Keys, _
    ByVal modifiers As Integer)
        ' A failure from the atom or from the registration is thrown only to reach the Catch,
        ' which undoes whatever part succeeded. The caller sees no error and the hotkey stays
        ' inactive.
        Try
            ' Current thread id as eight hex digits plus the form name, so the same form on the
            ' same thread always asks for the same atom name.
            Dim atomName As String = _
            Threading.Thread.CurrentThread.ManagedThreadId.ToString("X8") & Me.Name
            hotkeyID = GlobalAddAtom(atomName)
            If hotkeyID = 0 Then
                Throw New Exception("Unable to generate unique hotkey ID. Error code: " & Marshal.GetLastWin32Error.ToString)
            End If
            If RegisterHotKey(Me.Handle, hotkeyID, modifiers, hotkey) = 0 Then
                Throw New Exception("Unable to register hotkey. Error code: " & Marshal.GetLastWin32Error.ToString)
            End If
        Catch ex As Exception
            UnregisterGlobalHotKey()
        End Try
    End Sub 'RegisterGlobalHotKey
    Public Sub UnregisterGlobalHotKey()
        ' The guard and the reset to 0 make repeated calls, or a call after a failed registration,
        ' do nothing.
        If hotkeyID <> 0 Then
            UnregisterHotKey(Me.Handle, hotkeyID)
            GlobalDeleteAtom(hotkeyID)
            hotkeyID = 0
        End If
    End Sub 'UnregisterGlobalHotKey
    Sub sethotkey()
        ' Rebuilt from zero on each call; for example, Alt and Maj checked give 1 Or 4 = 5. The
        ' key comes from Form2.HKey's text through getkeycode.
        Majctrlalt = 0
        If Form2.Alt.Checked Then
            Majctrlalt = Majctrlalt Or MOD_ALT
        End If
        If Form2.Ctrl.Checked Then
            Majctrlalt = Majctrlalt Or MOD_CONTROL
        End If
        If Form2.Maj.Checked Then
            Majctrlalt = Majctrlalt Or MOD_SHIFT
        End If
        RegisterGlobalHotKey( _
        getkeycode(Form2.HKey.Text), Majctrlalt)
    End Sub
    Sub removehotkey()
        Try
            UnregisterGlobalHotKey()
        Catch
        End Try

    End Sub

    'UPGRADE_WARNING: L'événement Form1.Load peut se déclencher lorsque le formulaire est initialisé. Cliquez ICI pour en savoir plus.
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Another process with this name is running, so this one closes before taking any hotkey
        ' or device context.
        If PrevInstance() Then
            Me.Close()
            Application.Exit()
        Else
            My.Settings.Reload()
            Me.BackColor = Color.LightGray
            sethotkey
            xold = 1
            yold = 1
            CLR_INVALID.r = 255
            CLR_INVALID.g = 255
            CLR_INVALID.b = 255
            CLR_INVALID.x = 255

            ' 2*sqrt(2*ln 2) ≈ 2.3548, the Gaussian FWHM-to-sigma ratio, so a spread of 28.87
            ' shows as about 67.98.
            msqrt2 = Math.Sqrt(2 * Math.Log(2)) * 2
            moy2 = 0
            Form2.Visible = False
            Timer1.Enabled = True
            Timer1.Interval = 300
            Blocked = 0
            w = PictureBox1.Size.Width
            h = PictureBox1.Size.Height
            'calculate max size
            Fenetre.Maximum = Math.Max(w, h) / 2 - 1
            dhwnd = GetDesktopWindow()
            dhdc = GetDC(dhwnd)
            adhdc = GetDC(PictureBox1.Handle.ToInt32)
        End If
    End Sub
    Public Function PrevInstance() As Boolean
        ' GetProcessesByName includes the current process, so an upper bound above 0 means at
        ' least two matches.
        If UBound(System.Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' &H312 is WM_HOTKEY; any hotkey for this window toggles the freeze. The back colour shows
        ' the state: light grey when live, rosy brown when frozen.
        If m.Msg = &H312 Then
            If Me.Blocked Then
                Me.Blocked = 0
                Me.BackColor = Color.LightGray
            Else
                Me.Blocked = -1
                Me.BackColor = Color.RosyBrown
            End If
        End If
    End Sub
    'UPGRADE_WARNING: L'événement Form1.Closed peut se déclencher lorsque le formulaire est fermé. Cliquez ICI pour en savoir plus.
    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Each release sits in its own Try, so a failure on one still lets the other and the
        ' hotkey removal run.
        Try
            ReleaseDC(dhwnd, dhdc)
        Catch
        End Try
        Try
            ReleaseDC(PictureBox1.Handle.ToInt32, adhdc)
        Catch
        End Try
        removehotkey()
    End Sub
    'UPGRADE_WARNING: L'événement Timer1.Tick peut se déclencher lorsque le formulaire est initialisé. Cliquez ICI pour en savoir plus.
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim xs, ys As Integer
        Dim xd, yd As Integer
        Dim fwhmValue As Double
        Dim fwhmText As String
        ' The timer is stopped during the work and restarted at the end, so the next tick comes
        ' 300 ms after this one finishes.
        Timer1.Enabled = False
        Call GetCursorPos(mouse)
        Mousepos.Text = "X: " & mouse.x & ", Y: " & mouse.y & ", f: " & Fenetre.Value
        xs = w
        ys = h
        xd = xold
        yd = yold
        If Not Blocked Then
            ' Centres the w by h capture on the cursor, clamped to at least 1. For example, cursor
            ' (50,40) with a 200 by 150 box gives -50 and -35, both raised to 1, so near the
            ' top-left corner the cursor is no longer centred.
            xd = mouse.x - xs \ 2
            yd = mouse.y - ys \ 2
            If xd < 1 Then xd = 1
            If yd < 1 Then yd = 1
            xold = xd
            yold = yd
        End If
        ' Source and destination sizes are equal, so the copy is 1:1 rather than a zoom.
        Call StretchBlt(adhdc, 0, 0, w, h, dhdc, xd, yd, xs, ys, SRCCOPY)
        ' Must follow StretchBlt, because calcfwhm reads the pixels just copied, at the picture
        ' box centre rather than at xd, yd.
        fwhmValue = calcfwhm(xd, yd, Fenetre.Value)
        fwhmText = fwhmValue.ToString("0.00")
        ' ensure length not larger than 6
        If Len(fwhmText) > 6 Then fwhmText = "---"
        ' write centered format 
        Fwhm.Text = Space(6 - Len(fwhmText)) & fwhmText
        jevoussaluemarie()
        Timer1.Enabled = True
    End Sub
    Private Function calcfwhm(ByVal xd As Short, ByVal yd As Short, ByVal fen As Short) As Double
        Dim fwhmValue As Double
        Dim color1 As crcolor
        Dim bw As Double
        Dim maxb As Double
        Dim minb As Double
        Dim m2 As Double
        Dim xs, n As Integer
        Dim moy As Double
        Dim m As Double
        m2 = 0
        moy = 0
        n = 0
        maxb = 1
        minb = 20000
        fen1 = fen
        fen2 = fen ^ 2
        ' The loops cover 2*fen1 columns and 2*fen1 rows around the picture centre. With circular
        ' checked, pixels whose squared distance exceeds fen2 are skipped.
        For x As Integer = w / 2 - fen1 To w / 2 + fen1 - 1
            xs = (x - w / 2) ^ 2
            For y As Integer = h / 2 - fen1 To h / 2 + fen1 - 1
                If circular.Checked And xs + (y - h / 2) ^ 2 > fen2 Then Continue For
                ' Get the orig pixel color at 
                color1 = GetPixel(adhdc, x, y)
                ' is it valid ?
                If color1.x <> CLR_INVALID.x Then
                    ' The weights 0.3, 0.6 and 0.1 sum to 1, so bw stays within the channel range
                    ' of 0 to 255.
                    bw = color1.r * 0.3 + color1.g * 0.6 + color1.b * 0.1
                    If bw < minb Then minb = bw
                    If bw > maxb Then maxb = bw
                    n += 1
                    moy += bw
                    m2 += bw ^ 2
                End If
            Next y
        Next x
        ' With no counted pixel, or only one, the Double divisions here and below become 0/0 and
        ' give NaN rather than an exception.
        moy2 = moy / n
        ' Spread from the sum and the sum of squares, so one pass over the pixels is enough. Abs
        ' keeps rounding from making the root negative. Example: 4 pixels 0,0,0,100 give moy=100,
        ' m2=10000, 10000-100*100/4=7500, /3 = 2500, sqrt 50.
        m = Math.Sqrt(Math.Abs(m2 - moy * moy / n) / (n - 1))
        fwhmValue = m * msqrt2
        ' The outline is drawn after the pixels are read, so the red pen stays out of this tick's
        ' statistics.
        drawbox(fen1)
        Return fwhmValue
    End Function
    Private Sub drawbox(ByVal fen1 As Short)
        ' A new Graphics is made on each call and disposed at the end; the outline lasts only
        ' until the next StretchBlt paints over it.
        Dim g As Graphics = PictureBox1.CreateGraphics()
        If circular.Checked Then
            g.DrawEllipse(Pens.Red, CSng(w / 2 - fen1), CSng(h / 2 - fen1), 2 * fen1, 2 * fen1)
        Else
            g.DrawRectangle(Pens.Red, CSng(w / 2 - fen1), CSng(h / 2 - fen1), 2 * fen1, 2 * fen1)
        End If
        g.Dispose()

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Form2.Visible = True
    End Sub

    Private Function getkeycode(ByVal x As String) As Keys
        ' Exact, case-sensitive match on the text. Anything not listed, including empty or
        ' lower-case text, falls back to Keys.A. Only one test can match, so 'F1' never becomes F.
        Dim d As Keys = Keys.A
        If x = "A" Then d = Keys.A
        If x = "B" Then d = Keys.B
        If x = "C" Then d = Keys.C
        If x = "D" Then d = Keys.D
        If x = "E" Then d = Keys.E
        If x = "F" Then d = Keys.F
        If x = "G" Then d = Keys.G
        If x = "H" Then d = Keys.H
        If x = "I" Then d = Keys.I
        If x = "J" Then d = Keys.J
        If x = "K" Then d = Keys.K
        If x = "L" Then d = Keys.L
        If x = "M" Then d = Keys.M
        If x = "N" Then d = Keys.N
        If x = "O" Then d = Keys.O
        If x = "P" Then d = Keys.P
        If x = "Q" Then d = Keys.Q
        If x = "R" Then d = Keys.R
        If x = "S" Then d = Keys.S
        If x = "T" Then d = Keys.T
        If x = "U" Then d = Keys.U
        If x = "V" Then d = Keys.V
        If x = "W" Then d = Keys.W
        If x = "X" Then d = Keys.X
        If x = "Y" Then d = Keys.Y
        If x = "Z" Then d = Keys.Z
        If x = "1" Then d = Keys.D1
        If x = "2" Then d = Keys.D2
        If x = "3" Then d = Keys.D3
        If x = "4" Then d = Keys.D4
        If x = "5" Then d = Keys.D5
        If x = "6" Then d = Keys.D6
        If x = "7" Then d = Keys.D7
        If x = "8" Then d = Keys.D8
        If x = "9" Then d = Keys.D9
        If x = "0" Then d = Keys.D0
        If x = "F1" Then d = Keys.F1
        If x = "F2" Then d = Keys.F2
        If x = "F3" Then d = Keys.F3
        If x = "F4" Then d = Keys.F4
        If x = "F5" Then d = Keys.F5
        If x = "F6" Then d = Keys.F6
        If x = "F7" Then d = Keys.F7
        If x = "F8" Then d = Keys.F8
        If x = "F9" Then d = Keys.F9
        If x = "F10" Then d = Keys.F10
        If x = "F11" Then d = Keys.F11
        If x = "F12" Then d = Keys.F12
        Return d

    End Function

End Class
