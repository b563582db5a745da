<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Maj = New System.Windows.Forms.CheckBox
        Me.Ctrl = New System.Windows.Forms.CheckBox
        Me.Alt = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.HKey = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "FWHM (c) 2008-2010 JP LANLARIX"
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(376, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "FWHM 1.4 gives you an approximation of the fwhm (full width at half maximum)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(323, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = " which is a measurement of the light curve of the star under pointer."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(298, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "As pixel values under the pointer are not a true measurement, "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(303, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "that remain an approximation which differs from other programs."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(36, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(346, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "I hope that it can help for focusing or other purpose in various situations."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 169)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(285, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "You should get this as freeware, so use it at your own risks."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(138, 203)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 25)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Hide me!"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(28, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(219, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "HotKey (To suspend/restore mouse tracking)"
        '
        'Maj
        '
        Me.Maj.AutoSize = True
        Me.Maj.Checked = My.MySettings.Default.Maj
        Me.Maj.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Maj.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Maj", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Maj.Location = New System.Drawing.Point(150, 271)
        Me.Maj.Name = "Maj"
        Me.Maj.Size = New System.Drawing.Size(43, 17)
        Me.Maj.TabIndex = 9
        Me.Maj.Text = "Maj"
        Me.Maj.UseVisualStyleBackColor = True
        '
        'Ctrl
        '
        Me.Ctrl.AutoSize = True
        Me.Ctrl.Checked = My.MySettings.Default.Ctrl
        Me.Ctrl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ctrl.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "Ctrl", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Ctrl.Location = New System.Drawing.Point(213, 271)
        Me.Ctrl.Name = "Ctrl"
        Me.Ctrl.Size = New System.Drawing.Size(41, 17)
        Me.Ctrl.TabIndex = 10
        Me.Ctrl.Text = "Ctrl"
        Me.Ctrl.UseVisualStyleBackColor = True
        '
        'Alt
        '
        Me.Alt.AutoSize = True
        Me.Alt.Checked = My.MySettings.Default.ALt
        Me.Alt.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "ALt", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Alt.Location = New System.Drawing.Point(276, 271)
        Me.Alt.Name = "Alt"
        Me.Alt.Size = New System.Drawing.Size(38, 17)
        Me.Alt.TabIndex = 11
        Me.Alt.Text = "Alt"
        Me.Alt.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Key"
        '
        'HKey
        '
        Me.HKey.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Hkey", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.HKey.Location = New System.Drawing.Point(93, 272)
        Me.HKey.MaxLength = 3
        Me.HKey.Name = "HKey"
        Me.HKey.Size = New System.Drawing.Size(21, 20)
        Me.HKey.TabIndex = 14
        Me.HKey.Text = My.MySettings.Default.Hkey
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(27, 302)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(102, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "( A-Z ; 0-9 ; F1-F12 )"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(248, 24)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(171, 13)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "mailto:author@mail.example"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(431, 341)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.HKey)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Alt)
        Me.Controls.Add(Me.Ctrl)
        Me.Controls.Add(Me.Maj)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "last_location2", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Location = My.MySettings.Default.last_location2
        Me.Name = "Form2"
        Me.Text = "FWHM   (c) 2008-2010 JP LANLARIX"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Maj As System.Windows.Forms.CheckBox
    Friend WithEvents Ctrl As System.Windows.Forms.CheckBox
    Friend WithEvents Alt As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents HKey As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
