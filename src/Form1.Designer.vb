<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
    End Sub
    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Fwhm = New System.Windows.Forms.Label
        Me.Mousepos = New System.Windows.Forms.Label
        Me.Fenetre = New System.Windows.Forms.HScrollBar
        Me.circular = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureBox1.Location = New System.Drawing.Point(5, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        ToolTip1.SetToolTip(Me.PictureBox1, "Double-click the window to get ""About""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Standard HotKey is ""Shift"" + ""Ctrl"" + ""F6""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is not NOT true FWHM but at least" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "an indicator for Star" & _
                " sharpness.")
        '
        'Timer1
        '
        Me.Timer1.Interval = My.MySettings.Default.Timer1int
        '
        'Fwhm
        '
        Me.Fwhm.AutoSize = True
        Me.Fwhm.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fwhm.ForeColor = System.Drawing.Color.OrangeRed
        Me.Fwhm.Location = New System.Drawing.Point(-2, 136)
        Me.Fwhm.Name = "Fwhm"
        Me.Fwhm.Size = New System.Drawing.Size(67, 39)
        Me.Fwhm.TabIndex = 7
        Me.Fwhm.Text = "0.0"
        '
        'Mousepos
        '
        Me.Mousepos.AutoSize = True
        Me.Mousepos.Location = New System.Drawing.Point(2, 119)
        Me.Mousepos.Name = "Mousepos"
        Me.Mousepos.Size = New System.Drawing.Size(78, 13)
        Me.Mousepos.TabIndex = 8
        Me.Mousepos.Text = "Mouse position"
        '
        'Fenetre
        '
        Me.Fenetre.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "size", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Fenetre.Location = New System.Drawing.Point(2, 0)
        Me.Fenetre.Maximum = 50
        Me.Fenetre.Minimum = 10
        Me.Fenetre.Name = "Fenetre"
        Me.Fenetre.Size = New System.Drawing.Size(88, 13)
        Me.Fenetre.TabIndex = 9
        Me.Fenetre.Value = My.MySettings.Default.size
        '
        'circular
        '
        Me.circular.AutoSize = True
        Me.circular.Checked = My.MySettings.Default.Circular
        Me.circular.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Circular", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.circular.Location = New System.Drawing.Point(93, 0)
        Me.circular.Name = "circular"
        Me.circular.Size = New System.Drawing.Size(81, 17)
        Me.circular.TabIndex = 10
        Me.circular.Text = "CheckBox1"
        Me.circular.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(111, 184)
        Me.Controls.Add(Me.circular)
        Me.Controls.Add(Me.Fenetre)
        Me.Controls.Add(Me.Mousepos)
        Me.Controls.Add(Me.Fwhm)
        Me.Controls.Add(Me.PictureBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "last_location", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.last_location
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Fwhm"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Fwhm As System.Windows.Forms.Label
    Friend WithEvents Mousepos As System.Windows.Forms.Label
    Friend WithEvents Fenetre As System.Windows.Forms.HScrollBar
    Friend WithEvents circular As System.Windows.Forms.CheckBox
#End Region
End Class
