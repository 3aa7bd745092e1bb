<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRECEBER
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
        Me.components = New System.ComponentModel.Container()
        Me.RTB = New System.Windows.Forms.RichTextBox()
        Me.BT_VOLTAR = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BT_TESTAR = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'RTB
        '
        Me.RTB.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTB.Location = New System.Drawing.Point(18, 15)
        Me.RTB.Margin = New System.Windows.Forms.Padding(4)
        Me.RTB.Name = "RTB"
        Me.RTB.Size = New System.Drawing.Size(933, 479)
        Me.RTB.TabIndex = 4
        Me.RTB.Text = ""
        '
        'BT_VOLTAR
        '
        Me.BT_VOLTAR.BackColor = System.Drawing.Color.DodgerBlue
        Me.BT_VOLTAR.Location = New System.Drawing.Point(415, 502)
        Me.BT_VOLTAR.Margin = New System.Windows.Forms.Padding(4)
        Me.BT_VOLTAR.Name = "BT_VOLTAR"
        Me.BT_VOLTAR.Size = New System.Drawing.Size(208, 57)
        Me.BT_VOLTAR.TabIndex = 5
        Me.BT_VOLTAR.Text = "SALVAR e VOLTAR"
        Me.BT_VOLTAR.UseVisualStyleBackColor = False
        '
        'SerialPort1
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'BT_TESTAR
        '
        Me.BT_TESTAR.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BT_TESTAR.Location = New System.Drawing.Point(18, 519)
        Me.BT_TESTAR.Margin = New System.Windows.Forms.Padding(4)
        Me.BT_TESTAR.Name = "BT_TESTAR"
        Me.BT_TESTAR.Size = New System.Drawing.Size(27, 22)
        Me.BT_TESTAR.TabIndex = 6
        Me.BT_TESTAR.UseVisualStyleBackColor = False
        '
        'FormRECEBER
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 561)
        Me.Controls.Add(Me.BT_TESTAR)
        Me.Controls.Add(Me.BT_VOLTAR)
        Me.Controls.Add(Me.RTB)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormRECEBER"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "COLETOR2000"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RTB As System.Windows.Forms.RichTextBox
    Friend WithEvents BT_VOLTAR As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BT_TESTAR As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
