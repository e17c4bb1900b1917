<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_x1 = New System.Windows.Forms.Label()
        Me.lbl_y1 = New System.Windows.Forms.Label()
        Me.lbl_y2 = New System.Windows.Forms.Label()
        Me.lbl_x2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_Dist = New System.Windows.Forms.Label()
        Me.txtMess = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Ufak = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmd4what = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ChkMessAktiv = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_x1
        '
        Me.lbl_x1.AutoSize = True
        Me.lbl_x1.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_x1.Location = New System.Drawing.Point(103, 72)
        Me.lbl_x1.Name = "lbl_x1"
        Me.lbl_x1.Size = New System.Drawing.Size(13, 13)
        Me.lbl_x1.TabIndex = 1
        Me.lbl_x1.Text = "2"
        '
        'lbl_y1
        '
        Me.lbl_y1.AutoSize = True
        Me.lbl_y1.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_y1.Location = New System.Drawing.Point(158, 72)
        Me.lbl_y1.Name = "lbl_y1"
        Me.lbl_y1.Size = New System.Drawing.Size(13, 13)
        Me.lbl_y1.TabIndex = 2
        Me.lbl_y1.Text = "2"
        '
        'lbl_y2
        '
        Me.lbl_y2.AutoSize = True
        Me.lbl_y2.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_y2.Location = New System.Drawing.Point(158, 98)
        Me.lbl_y2.Name = "lbl_y2"
        Me.lbl_y2.Size = New System.Drawing.Size(13, 13)
        Me.lbl_y2.TabIndex = 4
        Me.lbl_y2.Text = "1"
        '
        'lbl_x2
        '
        Me.lbl_x2.AutoSize = True
        Me.lbl_x2.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_x2.Location = New System.Drawing.Point(103, 98)
        Me.lbl_x2.Name = "lbl_x2"
        Me.lbl_x2.Size = New System.Drawing.Size(13, 13)
        Me.lbl_x2.TabIndex = 3
        Me.lbl_x2.Text = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Enabled = False
        Me.Label2.Location = New System.Drawing.Point(53, 314)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Distance:"
        '
        'lbl_Dist
        '
        Me.lbl_Dist.AutoSize = True
        Me.lbl_Dist.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Dist.Location = New System.Drawing.Point(133, 309)
        Me.lbl_Dist.Name = "lbl_Dist"
        Me.lbl_Dist.Size = New System.Drawing.Size(21, 24)
        Me.lbl_Dist.TabIndex = 6
        Me.lbl_Dist.Text = "1"
        '
        'txtMess
        '
        Me.txtMess.Location = New System.Drawing.Point(111, 160)
        Me.txtMess.Name = "txtMess"
        Me.txtMess.Size = New System.Drawing.Size(86, 20)
        Me.txtMess.TabIndex = 7
        Me.txtMess.Text = "100"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "gemessener Wert"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(203, 150)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(69, 39)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "ok"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Ufak
        '
        Me.Ufak.AutoSize = True
        Me.Ufak.Enabled = False
        Me.Ufak.Location = New System.Drawing.Point(138, 196)
        Me.Ufak.Name = "Ufak"
        Me.Ufak.Size = New System.Drawing.Size(13, 13)
        Me.Ufak.TabIndex = 11
        Me.Ufak.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Location = New System.Drawing.Point(29, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Umrechnungsfaktor:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(13, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "M.Beispiel 19.09.2014"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(13, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Koordinaten:"
        '
        'cmd4what
        '
        Me.cmd4what.Location = New System.Drawing.Point(278, 12)
        Me.cmd4what.Name = "cmd4what"
        Me.cmd4what.Size = New System.Drawing.Size(69, 40)
        Me.cmd4what.TabIndex = 16
        Me.cmd4what.Text = "4what?"
        Me.cmd4what.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Enabled = False
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 229)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(356, 37)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 19
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(103, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "x"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(158, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "y"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 358)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(368, 22)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel1.Text = "Status"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.Color.Yellow
        Me.cmdReset.Location = New System.Drawing.Point(278, 150)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(69, 40)
        Me.cmdReset.TabIndex = 23
        Me.cmdReset.Text = "clean + reset"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(254, 281)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(83, 62)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(213, 121)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(134, 17)
        Me.CheckBox1.TabIndex = 27
        Me.CheckBox1.Text = "Linien + Punkte zeigen"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ChkMessAktiv
        '
        Me.ChkMessAktiv.AutoSize = True
        Me.ChkMessAktiv.Checked = True
        Me.ChkMessAktiv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMessAktiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMessAktiv.Location = New System.Drawing.Point(213, 94)
        Me.ChkMessAktiv.Name = "ChkMessAktiv"
        Me.ChkMessAktiv.Size = New System.Drawing.Size(129, 17)
        Me.ChkMessAktiv.TabIndex = 28
        Me.ChkMessAktiv.Text = "Messen aktivieren"
        Me.ChkMessAktiv.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(242, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 40)
        Me.Button1.TabIndex = 29
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 380)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ChkMessAktiv)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd4what)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Ufak)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMess)
        Me.Controls.Add(Me.lbl_Dist)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbl_y2)
        Me.Controls.Add(Me.lbl_x2)
        Me.Controls.Add(Me.lbl_y1)
        Me.Controls.Add(Me.lbl_x1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Mauspicker"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbl_x1 As System.Windows.Forms.Label
    Friend WithEvents lbl_y1 As System.Windows.Forms.Label
    Friend WithEvents lbl_y2 As System.Windows.Forms.Label
    Friend WithEvents lbl_x2 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Dist As System.Windows.Forms.Label
    Friend WithEvents txtMess As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Ufak As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmd4what As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMessAktiv As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
