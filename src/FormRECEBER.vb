' Receives text from a serial port set up from FormCOLETOR's combo boxes, shows it in RTB and
' saves it to a file. Load clears RTB and calls SUB_CONECTAR, which configures and opens
' SerialPort1, then shows a modal Form2 that Timer1 closes about three seconds later. DataReceived
' fires off the UI thread and passes each chunk to ReceivedText, which re-posts itself to the UI
' thread and appends up to the Chr(26) end marker. BT_VOLTAR closes the port and writes RTB as
' plain text, naming the file from NOMEARQ, XLNARQ(ITARQ) and a save dialog. BT_TESTAR fills RTB
' from a fixed sample file picked by IEQUIPA and ITARQ.
Imports System.IO.Ports
Public Class FormRECEBER
    Private myPort As Array
    ''' <summary>
    ''' Same signature as ReceivedText, so ReceivedText can be passed to BeginInvoke through it.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal [text] As String)
    '
    Private Sub FormRECEBER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Showing the form first puts it on screen behind the modal Form2 that SUB_CONECTAR opens.
        Me.Show()
        RTB.Clear()
        Call SUB_CONECTAR()
    End Sub
    '
    '*************************************************************************************************
    Private Sub SUB_CONECTAR()
        Try
            ' BaudRate and DataBits convert the combo text to numbers, so non-numeric text throws,
            ' and the settings after the failing line are skipped.
            SerialPort1.PortName = FormCOLETOR.CBPORTA.Text
            SerialPort1.BaudRate = FormCOLETOR.CBTAXA.Text
            SerialPort1.DataBits = FormCOLETOR.CBBITS.Text
            ' Parity and stop bits change only on these exact strings; any other text leaves
            ' SerialPort1's current value.
            If FormCOLETOR.CBPARI.Text = "n-Nenhuma(None)" Then SerialPort1.Parity = IO.Ports.Parity.None
            If FormCOLETOR.CBPARI.Text = "o-Par (Odd)" Then SerialPort1.Parity = IO.Ports.Parity.Odd
            If FormCOLETOR.CBPARI.Text = "i-Impar (Even)" Then SerialPort1.Parity = IO.Ports.Parity.Even
            If FormCOLETOR.CBSTOPB.Text = "1" Then SerialPort1.StopBits = IO.Ports.StopBits.One
            If FormCOLETOR.CBSTOPB.Text = "2" Then SerialPort1.StopBits = IO.Ports.StopBits.Two
        Catch
            ' With either of these VVV values the failure is silent.
            If VVV = "5-TESTPC" Or VVV = "TESTPC-PC1" Then
            Else
                MsgBox("*** PORTA NÃO ABERTA! ***")
            End If
        End Try
        ' Keeps the selection shown in RTB while Form2 or another window has focus.
        RTB.HideSelection = False
        '
        Try
            SerialPort1.Open()
            RTB.Clear()
            TopMost = False
            ' ShowDialog blocks here until Form2 closes, but Timer1 still ticks during the modal
            ' loop, so its first tick closes the dialog.
            Timer1.Enabled = True
            Timer1.Interval = 3000
            Dim FORM2A As New Form2
            FORM2A.TopMost = True
            FORM2A.ShowDialog()
        Catch
            ' If Open fails, these VVV values still run the same timer and dialog path, just with
            ' no open port.
            If VVV = "5-TESTPC" Or VVV = "TESTPC-PC1" Then
                TopMost = False
                Timer1.Enabled = True
                Timer1.Interval = 3000
                Dim FORM2A As New Form2
                FORM2A.TopMost = True
                FORM2A.ShowDialog()
            Else
                MsgBox("*** NÃO FOI POSSIVEL RECEBER OS DADOS DA ESTAÇÃO ***")
            End If
        End Try
    End Sub
    '
    '*************************************************************************************************
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Nothing if Form2 was already closed by hand; either way the timer is disabled, so it
        ' acts only once.
        Dim FORM2A As Form = Application.OpenForms("form2")
        If FORM2A IsNot Nothing Then FORM2A.Close()
        Timer1.Enabled = False
    End Sub
    '
    '*************************************************************************************************
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' ReadExisting returns whatever is buffered, so one record may arrive split over several
        ' calls.
        ReceivedText(SerialPort1.ReadExisting())
    End Sub
    '
    '*************************************************************************************************
    Private Sub ReceivedText(ByVal text As String)
        If RTB.InvokeRequired Then
            Dim x As New SetTextCallback(AddressOf ReceivedText)
            ' BeginInvoke queues the text for the UI thread without blocking the serial thread, so
            ' SerialPort1.Close on the UI thread does not wait on it.
            Me.BeginInvoke(x, New Object() {text})
        Else
            ' Chr(26) marks the end of transmission; the part of the chunk before it is still
            ' appended.
            If InStr(text, Chr(26)) > 0 Then
                ' "ABC" & Chr(26) & "XYZ" appends "ABC" and drops "XYZ"; this branch does not
                ' scroll, and later chunks still go through the Else branch.
                RTB.Text &= Split(text, Chr(26))(0)
                MsgBox("FIM DA TRANSMISSÃO!")
            Else
                ' Assigning Text rebuilds the whole RTB contents on every chunk, so the caret is
                ' moved back to the end.
                RTB.Text &= text
                RTB.SelectionStart = RTB.TextLength
                RTB.ScrollToCaret()
            End If
        End If
    End Sub
    '
    '*************************************************************************************************
    Private Sub BT_VOLTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_VOLTAR.Click
        ' Closing first stops further DataReceived events while the file is written.
        SerialPort1.Close()
        If NOMEARQ = "" Then
            ' Last three characters of the entry, used as the extension: "COORD.DET" has length 9,
            ' so Mid from 7 gives "DET".
            Dim X1 = Mid(XLNARQ(ITARQ), Len(XLNARQ(ITARQ)) - 2)
            ' NOMEARQ is set before the dialog and reset to "" on cancel, so a cancelled save asks
            ' again next time.
            NOMEARQ = "DADOS"
            '
            SaveFileDialog1.Title = "Selecione Arquivo..."
            SaveFileDialog1.Filter = "Arquivo de Coletor2000 (*." & X1 & ") |*." & X1
            SaveFileDialog1.FileName = NOMEARQ & "-" & XLNARQ(ITARQ)
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
                NOMEARQ = ""
                Exit Sub
            End If

            'Atribui e pega o path onde o arquivo foi salvo
            NOMEARQDET = SaveFileDialog1.FileName

        Else
            ' After one successful dialog NOMEARQ stays "DADOS", so later saves skip the dialog
            ' and use this name with no folder, resolved against the current directory.
            NOMEARQDET = NOMEARQ & "-" & XLNARQ(ITARQ)
        End If

        'GRAVA O ARQUIVO...
        RTB.SaveFile(NOMEARQDET, RichTextBoxStreamType.PlainText)

        Dim ss As String
        ss = "ARQUIVO SALVO COM SUCESSO EM:" & vbNewLine
        ss = ss & System.IO.Path.GetDirectoryName(NOMEARQDET) & vbNewLine & vbNewLine
        ss = ss & "COMO:" & vbNewLine

        ' Each IEQUIPA value from 0 to 3 adds the file name plus import instructions; any other
        ' value leaves ss ending at "COMO:".
        If IEQUIPA = 0 Then ss = ss & System.IO.Path.GetFileName(NOMEARQDET) & vbNewLine _
        & vbNewLine & "ACESSE NO TOPOCAD2000:" & vbNewLine & "   -LEITURA DE PONTOS >>" & vbNewLine & _
        "   -IMPORTAR>>" & vbNewLine & "   -TOPCON ...""" & " >> "

        If IEQUIPA = 1 Then ss = ss & System.IO.Path.GetFileName(NOMEARQDET) & vbNewLine _
        & vbNewLine & "ACESSE NO TOPOCAD2000:" & vbNewLine & "   -LEITURA DE PONTOS >>" & vbNewLine & _
        "   -IMPORTAR>>" & vbNewLine & "   -LEICA ...""" & " >> "

        If IEQUIPA = 2 Then ss = ss & System.IO.Path.GetFileName(NOMEARQDET) & vbNewLine _
        & vbNewLine & "ACESSE NO TOPOCAD2000:" & vbNewLine & "   -LEITURA DE PONTOS >>" & vbNewLine & _
        "   -IMPORTAR>>" & vbNewLine & "   -KOLIDA ...""" & " >> "

        If IEQUIPA = 3 Then ss = ss & System.IO.Path.GetFileName(NOMEARQDET) & vbNewLine _
        & vbNewLine & "ACESSE NO TOPOCAD2000:" & vbNewLine & "   -LEITURA DE PONTOS >>" & vbNewLine & _
        "   -IMPORTAR>>" & vbNewLine & " E SELECIONE O EQUIPAMENTO...""" & " >> "

        MessageBox.Show(ss)
        '
        Me.Close()
        ' FormCOLETOR is brought back to the front after this form closes.
        FormCOLETOR.TopMost = True
    End Sub
    '
    '*************************************************************************************************
    Private Sub BT_TESTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_TESTAR.Click
        ' arq stays "" when no IEQUIPA and ITARQ pair below matches, which FileExists rejects, so
        ' the message shows an empty name.
        Dim arq As String = ""
        '
        If IEQUIPA = 0 Then
            If ITARQ = 0 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-TOPCON-GTS-235W\TESTE-TOPCON-GTS-MED.RAW"
            If ITARQ = 1 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-TOPCON-GTS-235W\TESTE-TOPCON-GTS-COORD-11.DET"
            If ITARQ = 2 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-TOPCON-GTS-235W\TESTE-TOPCON-SSS-MED.TXT"
            If ITARQ = 3 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-TOPCON-GTS-235W\TESTE-TOPCON-SSS-COORD.TXT"
        End If
        If IEQUIPA = 1 Then
            If ITARQ = 0 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-LEICA-TC\TESTE-CADERNETA-1.TXT"
            If ITARQ = 1 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-LEICA-TC\TESTE-400CaderTG98.DAT"
            If ITARQ = 2 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-LEICA-TC\TESTE-CoTG31ASC.TXT"
            If ITARQ = 3 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-LEICA-TC\TESTE-700-GSI16.DAT"
            If ITARQ = 4 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-LEICA-TC\TESTE-GSI-1.DAT"
        End If
        If IEQUIPA = 2 Then
            If ITARQ = 0 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-KOLIDA\TESTE-ANGDIS.TXT"
        End If
        If IEQUIPA = 3 Then
            If ITARQ = 0 Then arq = "D:\TT-TOPOCAD2000V12\X-LSP\01COLETOR\TESTES-OUTRAS\TESTE-CADERNETA.TXT"
        End If
        '
        If My.Computer.FileSystem.FileExists(arq) = True Then
            ' Replaces RTB's text instead of appending, so the sample can be saved by BT_VOLTAR
            ' just like received data.
            RTB.Text = My.Computer.FileSystem.ReadAllText(arq)
            RTB.SelectionStart = RTB.TextLength
            RTB.ScrollToCaret()
        Else
            MsgBox("***" & "ARQUIVO >>>" & arq & "<<< NÃO ENCONTRADO! ***")
        End If
    End Sub
End Class
