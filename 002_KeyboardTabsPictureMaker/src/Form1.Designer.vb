<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.HN7 = New System.Windows.Forms.Label()
        Me.HN5 = New System.Windows.Forms.Label()
        Me.HN3 = New System.Windows.Forms.Label()
        Me.HN2 = New System.Windows.Forms.Label()
        Me.HN1 = New System.Windows.Forms.Label()
        Me.HN4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.HN6 = New System.Windows.Forms.Label()
        Me.HN10 = New System.Windows.Forms.Label()
        Me.N6 = New System.Windows.Forms.Label()
        Me.N5 = New System.Windows.Forms.Label()
        Me.N14 = New System.Windows.Forms.Label()
        Me.N4 = New System.Windows.Forms.Label()
        Me.HN9 = New System.Windows.Forms.Label()
        Me.N7 = New System.Windows.Forms.Label()
        Me.N3 = New System.Windows.Forms.Label()
        Me.N13 = New System.Windows.Forms.Label()
        Me.N2 = New System.Windows.Forms.Label()
        Me.HN8 = New System.Windows.Forms.Label()
        Me.N8 = New System.Windows.Forms.Label()
        Me.N12 = New System.Windows.Forms.Label()
        Me.N9 = New System.Windows.Forms.Label()
        Me.N11 = New System.Windows.Forms.Label()
        Me.N10 = New System.Windows.Forms.Label()
        Me.N1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpslaanLabel = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.HN7)
        Me.Panel1.Controls.Add(Me.HN5)
        Me.Panel1.Controls.Add(Me.HN3)
        Me.Panel1.Controls.Add(Me.HN2)
        Me.Panel1.Controls.Add(Me.HN1)
        Me.Panel1.Controls.Add(Me.HN4)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.HN6)
        Me.Panel1.Controls.Add(Me.HN10)
        Me.Panel1.Controls.Add(Me.N6)
        Me.Panel1.Controls.Add(Me.N5)
        Me.Panel1.Controls.Add(Me.N14)
        Me.Panel1.Controls.Add(Me.N4)
        Me.Panel1.Controls.Add(Me.HN9)
        Me.Panel1.Controls.Add(Me.N7)
        Me.Panel1.Controls.Add(Me.N3)
        Me.Panel1.Controls.Add(Me.N13)
        Me.Panel1.Controls.Add(Me.N2)
        Me.Panel1.Controls.Add(Me.HN8)
        Me.Panel1.Controls.Add(Me.N8)
        Me.Panel1.Controls.Add(Me.N12)
        Me.Panel1.Controls.Add(Me.N9)
        Me.Panel1.Controls.Add(Me.N11)
        Me.Panel1.Controls.Add(Me.N10)
        Me.Panel1.Controls.Add(Me.N1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(379, 167)
        Me.Panel1.TabIndex = 0
        '
        'HN7
        '
        Me.HN7.BackColor = System.Drawing.Color.Black
        Me.HN7.Location = New System.Drawing.Point(204, 53)
        Me.HN7.Name = "HN7"
        Me.HN7.Size = New System.Drawing.Size(18, 75)
        Me.HN7.TabIndex = 87
        '
        'HN5
        '
        Me.HN5.BackColor = System.Drawing.Color.Black
        Me.HN5.Location = New System.Drawing.Point(135, 53)
        Me.HN5.Name = "HN5"
        Me.HN5.Size = New System.Drawing.Size(18, 75)
        Me.HN5.TabIndex = 85
        '
        'HN3
        '
        Me.HN3.BackColor = System.Drawing.Color.Black
        Me.HN3.Location = New System.Drawing.Point(87, 53)
        Me.HN3.Name = "HN3"
        Me.HN3.Size = New System.Drawing.Size(18, 75)
        Me.HN3.TabIndex = 83
        '
        'HN2
        '
        Me.HN2.BackColor = System.Drawing.Color.Black
        Me.HN2.Location = New System.Drawing.Point(43, 53)
        Me.HN2.Name = "HN2"
        Me.HN2.Size = New System.Drawing.Size(18, 75)
        Me.HN2.TabIndex = 82
        '
        'HN1
        '
        Me.HN1.BackColor = System.Drawing.Color.Black
        Me.HN1.Location = New System.Drawing.Point(19, 53)
        Me.HN1.Name = "HN1"
        Me.HN1.Size = New System.Drawing.Size(18, 75)
        Me.HN1.TabIndex = 81
        '
        'HN4
        '
        Me.HN4.BackColor = System.Drawing.Color.Black
        Me.HN4.Location = New System.Drawing.Point(111, 53)
        Me.HN4.Name = "HN4"
        Me.HN4.Size = New System.Drawing.Size(18, 75)
        Me.HN4.TabIndex = 84
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(282, 48)
        Me.TextBox1.TabIndex = 66
        Me.TextBox1.Text = "Akkoord naam"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.WordWrap = False
        '
        'HN6
        '
        Me.HN6.BackColor = System.Drawing.Color.Black
        Me.HN6.Location = New System.Drawing.Point(180, 53)
        Me.HN6.Name = "HN6"
        Me.HN6.Size = New System.Drawing.Size(18, 75)
        Me.HN6.TabIndex = 86
        '
        'HN10
        '
        Me.HN10.BackColor = System.Drawing.Color.Black
        Me.HN10.Location = New System.Drawing.Point(301, 53)
        Me.HN10.Name = "HN10"
        Me.HN10.Size = New System.Drawing.Size(18, 75)
        Me.HN10.TabIndex = 90
        '
        'N6
        '
        Me.N6.BackColor = System.Drawing.Color.Gray
        Me.N6.Location = New System.Drawing.Point(124, 53)
        Me.N6.Name = "N6"
        Me.N6.Size = New System.Drawing.Size(18, 108)
        Me.N6.TabIndex = 72
        '
        'N5
        '
        Me.N5.BackColor = System.Drawing.Color.Gray
        Me.N5.Location = New System.Drawing.Point(100, 53)
        Me.N5.Name = "N5"
        Me.N5.Size = New System.Drawing.Size(18, 108)
        Me.N5.TabIndex = 71
        '
        'N14
        '
        Me.N14.BackColor = System.Drawing.Color.Gray
        Me.N14.Location = New System.Drawing.Point(314, 53)
        Me.N14.Name = "N14"
        Me.N14.Size = New System.Drawing.Size(18, 108)
        Me.N14.TabIndex = 80
        '
        'N4
        '
        Me.N4.BackColor = System.Drawing.Color.Gray
        Me.N4.Location = New System.Drawing.Point(76, 53)
        Me.N4.Name = "N4"
        Me.N4.Size = New System.Drawing.Size(18, 108)
        Me.N4.TabIndex = 70
        '
        'HN9
        '
        Me.HN9.BackColor = System.Drawing.Color.Black
        Me.HN9.Location = New System.Drawing.Point(277, 53)
        Me.HN9.Name = "HN9"
        Me.HN9.Size = New System.Drawing.Size(18, 75)
        Me.HN9.TabIndex = 89
        '
        'N7
        '
        Me.N7.BackColor = System.Drawing.Color.Gray
        Me.N7.Location = New System.Drawing.Point(148, 53)
        Me.N7.Name = "N7"
        Me.N7.Size = New System.Drawing.Size(18, 108)
        Me.N7.TabIndex = 73
        '
        'N3
        '
        Me.N3.BackColor = System.Drawing.Color.Gray
        Me.N3.Location = New System.Drawing.Point(52, 53)
        Me.N3.Name = "N3"
        Me.N3.Size = New System.Drawing.Size(18, 108)
        Me.N3.TabIndex = 69
        '
        'N13
        '
        Me.N13.BackColor = System.Drawing.Color.Gray
        Me.N13.Location = New System.Drawing.Point(290, 53)
        Me.N13.Name = "N13"
        Me.N13.Size = New System.Drawing.Size(18, 108)
        Me.N13.TabIndex = 79
        '
        'N2
        '
        Me.N2.BackColor = System.Drawing.Color.Gray
        Me.N2.Location = New System.Drawing.Point(25, 53)
        Me.N2.Name = "N2"
        Me.N2.Size = New System.Drawing.Size(18, 108)
        Me.N2.TabIndex = 68
        '
        'HN8
        '
        Me.HN8.BackColor = System.Drawing.Color.Black
        Me.HN8.Location = New System.Drawing.Point(253, 53)
        Me.HN8.Name = "HN8"
        Me.HN8.Size = New System.Drawing.Size(18, 75)
        Me.HN8.TabIndex = 88
        '
        'N8
        '
        Me.N8.BackColor = System.Drawing.Color.Gray
        Me.N8.Location = New System.Drawing.Point(170, 53)
        Me.N8.Name = "N8"
        Me.N8.Size = New System.Drawing.Size(18, 108)
        Me.N8.TabIndex = 74
        '
        'N12
        '
        Me.N12.BackColor = System.Drawing.Color.Gray
        Me.N12.Location = New System.Drawing.Point(266, 53)
        Me.N12.Name = "N12"
        Me.N12.Size = New System.Drawing.Size(18, 108)
        Me.N12.TabIndex = 78
        '
        'N9
        '
        Me.N9.BackColor = System.Drawing.Color.Gray
        Me.N9.Location = New System.Drawing.Point(194, 53)
        Me.N9.Name = "N9"
        Me.N9.Size = New System.Drawing.Size(18, 108)
        Me.N9.TabIndex = 75
        '
        'N11
        '
        Me.N11.BackColor = System.Drawing.Color.Gray
        Me.N11.Location = New System.Drawing.Point(241, 53)
        Me.N11.Name = "N11"
        Me.N11.Size = New System.Drawing.Size(19, 108)
        Me.N11.TabIndex = 77
        '
        'N10
        '
        Me.N10.BackColor = System.Drawing.Color.Gray
        Me.N10.Location = New System.Drawing.Point(218, 53)
        Me.N10.Name = "N10"
        Me.N10.Size = New System.Drawing.Size(18, 108)
        Me.N10.TabIndex = 76
        '
        'N1
        '
        Me.N1.BackColor = System.Drawing.Color.Gray
        Me.N1.Location = New System.Drawing.Point(4, 51)
        Me.N1.Name = "N1"
        Me.N1.Size = New System.Drawing.Size(18, 108)
        Me.N1.TabIndex = 91
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.BackColor = System.Drawing.Color.LightCyan
        Me.Button1.FlatAppearance.BorderSize = 2
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(399, 63)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(145, 38)
        Me.Button1.TabIndex = 62
        Me.Button1.Text = "Opslaan"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(395, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 24)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Label2"
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.Color = System.Drawing.Color.Aqua
        '
        'OpslaanLabel
        '
        Me.OpslaanLabel.AutoSize = True
        Me.OpslaanLabel.BackColor = System.Drawing.Color.LightGreen
        Me.OpslaanLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpslaanLabel.Location = New System.Drawing.Point(395, 120)
        Me.OpslaanLabel.Name = "OpslaanLabel"
        Me.OpslaanLabel.Size = New System.Drawing.Size(185, 24)
        Me.OpslaanLabel.TabIndex = 69
        Me.OpslaanLabel.Text = "Akkoord opgeslagen"
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(607, 170)
        Me.Controls.Add(Me.OpslaanLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "LyricsTextScroller - Keyboard Tabs"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents HN4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents HN6 As System.Windows.Forms.Label
    Friend WithEvents HN10 As System.Windows.Forms.Label
    Friend WithEvents N6 As System.Windows.Forms.Label
    Friend WithEvents N5 As System.Windows.Forms.Label
    Friend WithEvents HN5 As System.Windows.Forms.Label
    Friend WithEvents N14 As System.Windows.Forms.Label
    Friend WithEvents N4 As System.Windows.Forms.Label
    Friend WithEvents HN9 As System.Windows.Forms.Label
    Friend WithEvents N7 As System.Windows.Forms.Label
    Friend WithEvents N3 As System.Windows.Forms.Label
    Friend WithEvents HN2 As System.Windows.Forms.Label
    Friend WithEvents N13 As System.Windows.Forms.Label
    Friend WithEvents N2 As System.Windows.Forms.Label
    Friend WithEvents HN8 As System.Windows.Forms.Label
    Friend WithEvents N8 As System.Windows.Forms.Label
    Friend WithEvents HN1 As System.Windows.Forms.Label
    Friend WithEvents N12 As System.Windows.Forms.Label
    Friend WithEvents HN3 As System.Windows.Forms.Label
    Friend WithEvents N9 As System.Windows.Forms.Label
    Friend WithEvents HN7 As System.Windows.Forms.Label
    Friend WithEvents N11 As System.Windows.Forms.Label
    Friend WithEvents N10 As System.Windows.Forms.Label
    Friend WithEvents N1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OpslaanLabel As System.Windows.Forms.Label

End Class
