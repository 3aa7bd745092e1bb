Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCOLETOR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCOLETOR))
        Me.BT_RECEBER = New System.Windows.Forms.Button()
        Me.BT_SAIR = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CBCONFL = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBPARI = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CBSTOPB = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBBITS = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBTAXA = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBPORTA = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBEQUIPA = New System.Windows.Forms.ComboBox()
        Me.BT_ENVIAR0 = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.CBTARQ = New System.Windows.Forms.ComboBox()
        Me.LBLTARQ = New System.Windows.Forms.Label()
        Me.LBLXXX = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BT_ENVIAR1 = New System.Windows.Forms.Button()
        Me.BT_ENVIAR2 = New System.Windows.Forms.Button()
        Me.BT_VIDEO = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BT_RECEBER
        '
        Me.BT_RECEBER.BackColor = System.Drawing.Color.DodgerBlue
        Me.BT_RECEBER.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_RECEBER.Location = New System.Drawing.Point(232, 114)
        Me.BT_RECEBER.Name = "BT_RECEBER"
        Me.BT_RECEBER.Size = New System.Drawing.Size(201, 65)
        Me.BT_RECEBER.TabIndex = 0
        Me.BT_RECEBER.Text = "RECEBER"
        Me.BT_RECEBER.UseVisualStyleBackColor = False
        '
        'BT_SAIR
        '
        Me.BT_SAIR.BackColor = System.Drawing.Color.DodgerBlue
        Me.BT_SAIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_SAIR.Location = New System.Drawing.Point(232, 365)
        Me.BT_SAIR.Name = "BT_SAIR"
        Me.BT_SAIR.Size = New System.Drawing.Size(201, 50)
        Me.BT_SAIR.TabIndex = 3
        Me.BT_SAIR.Text = "SAIR"
        Me.BT_SAIR.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CBCONFL)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CBPARI)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CBSTOPB)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CBBITS)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CBTAXA)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CBPORTA)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 114)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(176, 304)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametros"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 257)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Controle (Protocol)"
        '
        'CBCONFL
        '
        Me.CBCONFL.FormattingEnabled = True
        Me.CBCONFL.Location = New System.Drawing.Point(15, 273)
        Me.CBCONFL.Name = "CBCONFL"
        Me.CBCONFL.Size = New System.Drawing.Size(125, 21)
        Me.CBCONFL.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Paridade (Parity)"
        '
        'CBPARI
        '
        Me.CBPARI.FormattingEnabled = True
        Me.CBPARI.Location = New System.Drawing.Point(18, 228)
        Me.CBPARI.Name = "CBPARI"
        Me.CBPARI.Size = New System.Drawing.Size(111, 21)
        Me.CBPARI.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Bits de Parada (Stop Bits)"
        '
        'CBSTOPB
        '
        Me.CBSTOPB.FormattingEnabled = True
        Me.CBSTOPB.Location = New System.Drawing.Point(15, 183)
        Me.CBSTOPB.Name = "CBSTOPB"
        Me.CBSTOPB.Size = New System.Drawing.Size(48, 21)
        Me.CBSTOPB.TabIndex = 26
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Bits de Dados (Data Bits)"
        '
        'CBBITS
        '
        Me.CBBITS.FormattingEnabled = True
        Me.CBBITS.Location = New System.Drawing.Point(15, 136)
        Me.CBBITS.Name = "CBBITS"
        Me.CBBITS.Size = New System.Drawing.Size(48, 21)
        Me.CBBITS.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Taxa (Baudrate)"
        '
        'CBTAXA
        '
        Me.CBTAXA.FormattingEnabled = True
        Me.CBTAXA.Location = New System.Drawing.Point(15, 87)
        Me.CBTAXA.Name = "CBTAXA"
        Me.CBTAXA.Size = New System.Drawing.Size(84, 21)
        Me.CBTAXA.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "PORTA SERIAL"
        '
        'CBPORTA
        '
        Me.CBPORTA.BackColor = System.Drawing.Color.SkyBlue
        Me.CBPORTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBPORTA.FormattingEnabled = True
        Me.CBPORTA.Location = New System.Drawing.Point(15, 36)
        Me.CBPORTA.Name = "CBPORTA"
        Me.CBPORTA.Size = New System.Drawing.Size(66, 24)
        Me.CBPORTA.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 24)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "EQUIPAMENTO"
        '
        'CBEQUIPA
        '
        Me.CBEQUIPA.BackColor = System.Drawing.Color.SkyBlue
        Me.CBEQUIPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBEQUIPA.FormattingEnabled = True
        Me.CBEQUIPA.Location = New System.Drawing.Point(21, 39)
        Me.CBEQUIPA.Name = "CBEQUIPA"
        Me.CBEQUIPA.Size = New System.Drawing.Size(176, 28)
        Me.CBEQUIPA.TabIndex = 27
        '
        'BT_ENVIAR0
        '
        Me.BT_ENVIAR0.BackColor = System.Drawing.Color.DodgerBlue
        Me.BT_ENVIAR0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_ENVIAR0.Location = New System.Drawing.Point(232, 185)
        Me.BT_ENVIAR0.Name = "BT_ENVIAR0"
        Me.BT_ENVIAR0.Size = New System.Drawing.Size(201, 29)
        Me.BT_ENVIAR0.TabIndex = 31
        Me.BT_ENVIAR0.Text = "ENVIAR-0"
        Me.BT_ENVIAR0.UseVisualStyleBackColor = False
        Me.BT_ENVIAR0.Visible = False
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'CBTARQ
        '
        Me.CBTARQ.BackColor = System.Drawing.Color.SkyBlue
        Me.CBTARQ.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBTARQ.FormattingEnabled = True
        Me.CBTARQ.Location = New System.Drawing.Point(21, 86)
        Me.CBTARQ.Name = "CBTARQ"
        Me.CBTARQ.Size = New System.Drawing.Size(176, 26)
        Me.CBTARQ.TabIndex = 34
        '
        'LBLTARQ
        '
        Me.LBLTARQ.AutoSize = True
        Me.LBLTARQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLTARQ.Location = New System.Drawing.Point(19, 69)
        Me.LBLTARQ.Name = "LBLTARQ"
        Me.LBLTARQ.Size = New System.Drawing.Size(82, 13)
        Me.LBLTARQ.TabIndex = 35
        Me.LBLTARQ.Text = "Tipo de Aqruivo"
        '
        'LBLXXX
        '
        Me.LBLXXX.AutoSize = True
        Me.LBLXXX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLXXX.Location = New System.Drawing.Point(208, 22)
        Me.LBLXXX.Name = "LBLXXX"
        Me.LBLXXX.Size = New System.Drawing.Size(239, 80)
        Me.LBLXXX.TabIndex = 36
        Me.LBLXXX.Text = "PELSAVIA2000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALNERO - Computação Gráfica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E-mail : contato@empresa." & _
            "example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "HomePage : www.empresa.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "HomePage : www.grafica.example" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LBLXXX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(281, 185)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(96, 117)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 37
        Me.PictureBox1.TabStop = False
        '
        'BT_ENVIAR1
        '
        Me.BT_ENVIAR1.BackColor = System.Drawing.Color.DodgerBlue
        Me.BT_ENVIAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_ENVIAR1.Location = New System.Drawing.Point(232, 220)
        Me.BT_ENVIAR1.Name = "BT_ENVIAR1"
        Me.BT_ENVIAR1.Size = New System.Drawing.Size(201, 29)
        Me.BT_ENVIAR1.TabIndex = 38
        Me.BT_ENVIAR1.Text = "ENVIAR-1"
        Me.BT_ENVIAR1.UseVisualStyleBackColor = False
        Me.BT_ENVIAR1.Visible = False
        '
        'BT_ENVIAR2
        '
        Me.BT_ENVIAR2.BackColor = System.Drawing.Color.DodgerBlue
        Me.BT_ENVIAR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_ENVIAR2.Location = New System.Drawing.Point(232, 255)
        Me.BT_ENVIAR2.Name = "BT_ENVIAR2"
        Me.BT_ENVIAR2.Size = New System.Drawing.Size(201, 29)
        Me.BT_ENVIAR2.TabIndex = 39
        Me.BT_ENVIAR2.Text = "ENVIAR-2"
        Me.BT_ENVIAR2.UseVisualStyleBackColor = False
        Me.BT_ENVIAR2.Visible = False
        '
        'BT_VIDEO
        '
        Me.BT_VIDEO.BackColor = System.Drawing.Color.DodgerBlue
        Me.BT_VIDEO.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_VIDEO.Location = New System.Drawing.Point(232, 317)
        Me.BT_VIDEO.Name = "BT_VIDEO"
        Me.BT_VIDEO.Size = New System.Drawing.Size(201, 42)
        Me.BT_VIDEO.TabIndex = 40
        Me.BT_VIDEO.Text = "VIDEO"
        Me.BT_VIDEO.UseVisualStyleBackColor = False
        '
        'FormCOLETOR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(453, 433)
        Me.Controls.Add(Me.BT_VIDEO)
        Me.Controls.Add(Me.BT_ENVIAR2)
        Me.Controls.Add(Me.BT_ENVIAR1)
        Me.Controls.Add(Me.LBLXXX)
        Me.Controls.Add(Me.LBLTARQ)
        Me.Controls.Add(Me.CBTARQ)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBEQUIPA)
        Me.Controls.Add(Me.BT_SAIR)
        Me.Controls.Add(Me.BT_RECEBER)
        Me.Controls.Add(Me.BT_ENVIAR0)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormCOLETOR"
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "COLETOR2000"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BT_RECEBER As System.Windows.Forms.Button
    Friend WithEvents BT_SAIR As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CBCONFL As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CBPARI As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CBSTOPB As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBBITS As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBTAXA As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBPORTA As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBEQUIPA As System.Windows.Forms.ComboBox
    Friend WithEvents BT_ENVIAR0 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CBTARQ As ComboBox
    Friend WithEvents LBLTARQ As Label
    Friend WithEvents LBLXXX As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents BT_ENVIAR1 As Button
    Friend WithEvents BT_ENVIAR2 As Button
    Friend WithEvents BT_VIDEO As System.Windows.Forms.Button
End Class
