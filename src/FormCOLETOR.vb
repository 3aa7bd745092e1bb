' Sets up the window that receives data from the station chosen in the equipment list over a
' serial port, and opens the receive and send windows. Load reads the drawing name and the stored
' list choices from the current user's registry key IDEREG, then fills the equipment, port, speed
' and line-setting lists. Selecting equipment rebuilds the format list. The indexes IEQUIPA, ITAXA
' and ITARQ are written back to that key whenever their list changes, so they must stay within the
' lists built here. BT_RECEBER shows setup steps for the chosen equipment, built from the current
' list texts, before opening FormRECEBER modally.
Imports Microsoft.Win32
Imports System.IO.Ports

Public Class FormCOLETOR

    ''' <summary>
    ''' Equipment entries; the position of each entry is the IEQUIPA value that picks the branch in
    ''' every handler below (0, 1, 2, 3), so their order must not change.
    ''' </summary>
    Private XLEQUIPA(3) As String
    Private XXEQUIPA As String

    Private XLTAXA(9) As String
    Private XXTAXA As String

    Private XLBITS(1) As String
    Private XXBITS As String

    Private XLPARI(2) As String
    Private XXPARI As String

    Private XLSTOPB(1) As String
    Private XXSTOPB As String

    Private XLCONFL(2) As String
    Private XXCONFL As String

    ''' <summary>
    ''' Format labels, refilled for each equipment choice; only the first one to five entries are
    ''' listed, and entry i pairs with the file name in XLNARQ(i).
    ''' </summary>
    Private XLTARQ(9) As String
    Private XXTARQ As String

    ''' <summary>
    ''' Read from the CADWIN registry value; "CAD" hides LBLXXX and PictureBox1.
    ''' </summary>
    Private VVCADWIN As String

    ''' <summary>
    ''' Runs before any user input, and by its end the IEDEREG key exists, which the change handlers
    ''' below rely on when they open it for writing.
    ''' </summary>
    Private Sub FormCOLETOR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TopMost = True

        ' OpenSubKey opens read-only and returns Nothing when the key is absent; the first
        ' GetValue then throws, and the Catch creates the key with defaults.
        K_IDEREG = Registry.CurrentUser.OpenSubKey(IDEREG)

        Try
            NOMEARQDWG = K_IDEREG.GetValue("NOMEARQDWG", "").ToString
            ' Drops the last four characters, the extension. "OBRA.DWG" gives "OBRA", and the
            ' lines below then make "OBRA.DAT", "OBRA.DET" and so on. The empty name that every
            ' close stores gives "", so the stored choices below are still read.
            NOMEARQ = Mid(NOMEARQDWG, 1, Math.Max(Len(NOMEARQDWG) - 4, 0))
            VVCADWIN = K_IDEREG.GetValue("CADWIN", "CAD").ToString
            NOMEARQDAT = NOMEARQ & ".DAT"
            NOMEARQDET = NOMEARQ & ".DET"
            NOMEARQTXT = NOMEARQ & ".TXT"
            NOMEARQCSV = NOMEARQ & ".CSV"
            NOMEARQRAW = NOMEARQ & ".RAW"
            NOMEARQTC2 = ""
            ' These indexes come back as stored; none is range-checked here, and the lookups below
            ' fail on a value outside their list.
            IEQUIPA = CInt(K_IDEREG.GetValue("IEQUIPA", 0))
            ITAXA = CInt(K_IDEREG.GetValue("ITAXA", 5))
            ITARQ = CInt(K_IDEREG.GetValue("ITARQ", 0))
            K_IDEREG.Close()
        Catch
            NOMEARQDWG = ""
            VVCADWIN = "WIN"
            NOMEARQ = ""
            NOMEARQTC2 = ""
            NOMEARQDAT = ""
            NOMEARQDET = ""
            NOMEARQTXT = ""
            IEQUIPA = 0
            ITAXA = 5
            ITARQ = 0
            ' CreateSubKey opens the key if it exists and creates it otherwise, so this also works
            ' on a first run.
            K_IDEREG = Registry.CurrentUser.CreateSubKey(IDEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
            K_IDEREG.SetValue("NOMEARQDWG", NOMEARQDWG, RegistryValueKind.String)
            K_IDEREG.Close()
        End Try

        XLEQUIPA(0) = "1-TOPCON-GTS"
        XLEQUIPA(1) = "2-LEICA-TC"
        XLEQUIPA(2) = "3-KOLIDA-KTS"
        XLEQUIPA(3) = "9-OUTRAS"
        CBEQUIPA.Items.AddRange(XLEQUIPA)
        ' IEQUIPA must be 0 to 3. Setting Text to an item's exact text selects it, which raises
        ' CBEQUIPA_SelectedIndexChanged and builds the format list before the rest of Load goes
        ' on.
        XXEQUIPA = XLEQUIPA(IEQUIPA)
        CBEQUIPA.Text = XXEQUIPA

        CBPORTA.Items.AddRange(SerialPort.GetPortNames())
        If CBPORTA.Items.Count > 0 Then
            ' The last name GetPortNames returns is the default; with ports "COM1" and "COM3"
            ' returned in that order, "COM3" is shown.
            CBPORTA.Text = CBPORTA.Items(CBPORTA.Items.Count - 1).ToString()
        Else
            CBPORTA.Text = ""
        End If

        XLTAXA(0) = "300"
        XLTAXA(1) = "600"
        XLTAXA(2) = "1200"
        XLTAXA(3) = "2400"
        XLTAXA(4) = "4800"
        XLTAXA(5) = "9600"
        XLTAXA(6) = "19200"
        XLTAXA(7) = "38400"
        XLTAXA(8) = "57600"
        XLTAXA(9) = "115200"

        CBTAXA.Items.AddRange(XLTAXA)
        ' ITAXA indexes XLTAXA: the default 5 gives "9600" and the stored value must be 0 to 9.
        ' Selecting it raises CBTAXA_SelectedIndexChanged, which writes the same index back.
        CBTAXA.Text = CBTAXA.Items(ITAXA).ToString()

        XLBITS(0) = "7"
        XLBITS(1) = "8"
        CBBITS.Items.AddRange(XLBITS)
        ' Data bits, parity, stop bits and flow control are not stored, so each load resets them
        ' to 8, None, 1 and XON/XOFF.
        CBBITS.Text = CBBITS.Items(1).ToString()

        'NEnhuma(NONE), PAridade (O)DD, I (EVEN), (MA)RK, (S)PACE
        XLPARI(0) = "n-Nenhuma(None)"
        XLPARI(1) = "o-Par (Odd)"
        XLPARI(2) = "i-Impar (Even)"

        CBPARI.Items.AddRange(XLPARI)
        CBPARI.Text = CBPARI.Items(0).ToString()

        XLSTOPB(0) = "1"
        XLSTOPB(1) = "2"
        CBSTOPB.Items.AddRange(XLSTOPB)
        CBSTOPB.Text = CBSTOPB.Items(0).ToString()

        XLCONFL(0) = "Nenhum"
        XLCONFL(1) = "Hardware"
        XLCONFL(2) = "XON/XOFF"

        CBCONFL.Items.AddRange(XLCONFL)
        CBCONFL.Text = CBCONFL.Items(2).ToString()

        ' CADWIN is read before the write below replaces it with "WIN", so the label and picture
        ' stay hidden only when the value was absent or set to "CAD" elsewhere.
        If VVCADWIN = "CAD" Then
            LBLXXX.Visible = False
            PictureBox1.Visible = False
        Else
            LBLXXX.Visible = True
            PictureBox1.Visible = True
        End If

        'GRAVA REGIS
        K_IDEREG = Registry.CurrentUser.CreateSubKey(IDEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_IDEREG.SetValue("CADWIN", "WIN")

        K_IDEREG.Close()


    End Sub

    ''' <summary>
    ''' Builds an instruction text for IEQUIPA from the current list texts, so changes made in the
    ''' lists appear in it; an IEQUIPA outside 0 to 3 leaves XMSG empty and opens nothing.
    ''' </summary>
    Private Sub BT_RECEBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_RECEBER.Click

        Dim XMSG As String = ""

        'GTS
        If IEQUIPA = 0 Then


            XMSG = "VERIFIQUE NA ESTAÇÃO:" & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "1-PARÂMETROS DE COMUNICAÇÃO:" & ControlChars.CrLf
            ' ITARQ 0 and 1 are the two GTS formats in the list built by
            ' CBEQUIPA_SelectedIndexChanged; the two SSS formats get no protocol line.
            If ITARQ = 0 Or ITARQ = 1 Then
                XMSG = XMSG & " -Protocolo= UNIDIRECIONAL (Não use ACK/NAK)" & ControlChars.CrLf
            End If
            XMSG = XMSG & " -Baudrate = " & CBTAXA.Text & ControlChars.CrLf
            XMSG = XMSG & " -Databits = " & CBBITS.Text & ControlChars.CrLf
            XMSG = XMSG & " -Paridade = " & CBPARI.Text & ControlChars.CrLf
            XMSG = XMSG & " -Stopbits = " & CBSTOPB.Text & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "2-TRANSFERÊNCIA DE DADOS:" & ControlChars.CrLf
            XMSG = XMSG & " -Obra : Selecione a Obra.. " & ControlChars.CrLf
            XMSG = XMSG & " -Formato = " & CBTARQ.Text & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & ">>> NÃO PRESSIONE ENVIAR AINDA <<<" & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "CLIQUE EM >> OK << PARA CONTINUAR..." & ControlChars.CrLf

        End If

        'LEICA
        If IEQUIPA = 1 Then

            XMSG = "VERIFIQUE NA ESTAÇÃO:" & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "1-PARÂMETROS DE COMUNICAÇÃO:" & ControlChars.CrLf
            XMSG = XMSG & " -Baudrate = " & CBTAXA.Text & ControlChars.CrLf
            XMSG = XMSG & " -Databits = " & CBBITS.Text & ControlChars.CrLf
            XMSG = XMSG & " -Paridade = " & CBPARI.Text & ControlChars.CrLf
            XMSG = XMSG & " -Endmark = CR/LF" & ControlChars.CrLf
            XMSG = XMSG & " -Stopbits = " & CBSTOPB.Text & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "2-TRANSFERÊNCIA DE DADOS:" & ControlChars.CrLf
            XMSG = XMSG & " -Obra : Selecione a Obra.. " & ControlChars.CrLf
            XMSG = XMSG & " -Data = MEDIÇÕES" & ControlChars.CrLf
            ' Mid from position 3 drops the "n-" prefix: "1-CADERNETA    (.TXT)" becomes
            ' "CADERNETA    (.TXT)".
            XMSG = XMSG & " -Formato = " & Mid(CBTARQ.Text, 3) & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & ">>> NÃO PRESSIONE ENVIAR AINDA <<<" & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "CLIQUE EM >> OK << PARA CONTINUAR..." & ControlChars.CrLf

        End If

        'KOLIDA
        If IEQUIPA = 2 Then

            XMSG = "VERIFIQUE NA ESTAÇÃO:" & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "1-PARÂMETROS DE COMUNICAÇÃO:" & ControlChars.CrLf
            XMSG = XMSG & " -Baudrate = " & CBTAXA.Text & ControlChars.CrLf
            XMSG = XMSG & " -Databits = " & CBBITS.Text & ControlChars.CrLf
            XMSG = XMSG & " -Paridade = " & CBPARI.Text & ControlChars.CrLf
            XMSG = XMSG & " -Endmark = CR/LF" & ControlChars.CrLf
            XMSG = XMSG & " -Stopbits = " & CBSTOPB.Text & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "2-TRANSFERÊNCIA DE DADOS:" & ControlChars.CrLf
            XMSG = XMSG & " -Selecione a Obra.. " & ControlChars.CrLf
            XMSG = XMSG & " -Selecione a Medição..." & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & ">>> NÃO PRESSIONE ENVIAR AINDA <<<" & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "CLIQUE EM >> OK << PARA CONTINUAR..." & ControlChars.CrLf

        End If

        'OUTRAS
        If IEQUIPA = 3 Then

            XMSG = "VERIFIQUE NA ESTAÇÃO:" & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "1-PARÂMETROS DE COMUNICAÇÃO:" & ControlChars.CrLf
            XMSG = XMSG & " -Baudrate = " & CBTAXA.Text & ControlChars.CrLf
            XMSG = XMSG & " -Databits = " & CBBITS.Text & ControlChars.CrLf
            XMSG = XMSG & " -Paridade = " & CBPARI.Text & ControlChars.CrLf
            XMSG = XMSG & " -Endmark = CR/LF" & ControlChars.CrLf
            XMSG = XMSG & " -Stopbits = " & CBSTOPB.Text & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "2-TRANSFERÊNCIA DE DADOS:" & ControlChars.CrLf
            XMSG = XMSG & " -Selecione a medição..." & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & ">>> NÃO PRESSIONE ENVIAR AINDA <<<" & ControlChars.CrLf
            XMSG = XMSG & " " & ControlChars.CrLf
            XMSG = XMSG & "CLIQUE EM >> OK << PARA CONTINUAR..." & ControlChars.CrLf

        End If


        ' With no serial port found, the receive window opens only when VVV equals one of the two
        ' values tested in the Else branch.
        If CBPORTA.Items.Count > 0 Then '------------------------------------------

            ' Lets the message box and the modal receive window come in front of this form, which
            ' Load made topmost. It is not set back afterwards.
            TopMost = False

            'GTS
            If IEQUIPA = 0 Then
                ' The message box blocks until OK, so the user sets up the station before
                ' FormRECEBER opens; ShowDialog then blocks this handler until that window closes.
                MsgBox(XMSG)
                FormRECEBER.ShowDialog()

            End If

            'LEICA
            If IEQUIPA = 1 Then
                MsgBox(XMSG)
                FormRECEBER.ShowDialog()

            End If

            'KOLIDA
            If IEQUIPA = 2 Then
                MsgBox(XMSG)
                FormRECEBER.ShowDialog()

            End If

            'OUTRAS
            If IEQUIPA = 3 Then
                MsgBox(XMSG)
                FormRECEBER.ShowDialog()

            End If


        Else

            ' Shown every time no port exists, before the exception test below.
            MsgBox("*** PORTA NÃO ABERTA! ***" & ControlChars.CrLf & "*** NÃO É POSSIVEL RECEBER OS DADOS DA ESTAÇÃO ***")

            If VVV = "5-OPERADOR" Or VVV = "OPERADOR-PC1" Then

                ' Same flow as the branch above, but reached without any serial port.
                TopMost = False

                'GTS
                If IEQUIPA = 0 Then
                    MsgBox(XMSG)
                    FormRECEBER.ShowDialog()
                End If

                'LEICA
                If IEQUIPA = 1 Then
                    MsgBox(XMSG)
                    FormRECEBER.ShowDialog()
                End If

                'KOLIDA
                If IEQUIPA = 2 Then
                    MsgBox(XMSG)
                    FormRECEBER.ShowDialog()
                End If

                'OUTRAS
                If IEQUIPA = 3 Then
                    MsgBox(XMSG)
                    FormRECEBER.ShowDialog()
                End If

            End If

        End If

    End Sub

    Private Sub BT_RECEBER_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_RECEBER.MouseHover
        ' Green on hover, DodgerBlue on leave; the two handlers keep the button colour paired.
        BT_RECEBER.BackColor = Color.Green
    End Sub

    Private Sub BT_RECEBER_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_RECEBER.MouseLeave
        BT_RECEBER.BackColor = Color.DodgerBlue
    End Sub

    Private Sub BT_ENVIAR0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_ENVIAR0.Click
        ' All three send buttons open the same FormENVIAR default instance without blocking, so
        ' this window stays usable.
        FormENVIAR.Show()
    End Sub

    Private Sub BT_ENVIAR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_ENVIAR1.Click
        FormENVIAR.Show()
    End Sub

    Private Sub BT_VIDEO_Click(sender As Object, e As EventArgs) Handles BT_VIDEO.Click
        ' Opens the address with the system's default handler, then closes this form, which also
        ' runs FormCOLETOR_FormClosed.
        System.Diagnostics.Process.Start("https://youtu.be/YjkDgSLUPyc")
        Me.Close()
    End Sub

    Private Sub BT_ENVIAR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_ENVIAR2.Click
        FormENVIAR.Show()
    End Sub

    Private Sub BT_SAIR_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_SAIR.MouseHover
        BT_SAIR.BackColor = Color.Green
    End Sub

    Private Sub BT_SAIR_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_SAIR.MouseLeave
        BT_SAIR.BackColor = Color.DodgerBlue
    End Sub

    ''' <summary>
    ''' Clears the stored drawing name, then closes; FormClosed then writes the same empty value
    ''' again.
    ''' </summary>
    Private Sub BT_SAIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_SAIR.Click
        'GRAVA REGIS
        K_IDEREG = Registry.CurrentUser.CreateSubKey(IDEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_IDEREG.SetValue("NOMEARQDWG", "")
        K_IDEREG.Close()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs on every close, whichever way it happens, so the cleared name does not depend on
    ''' BT_SAIR.
    ''' </summary>
    Private Sub FormCOLETOR_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'GRAVA REGIS
        K_IDEREG = Registry.CurrentUser.CreateSubKey(IDEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_IDEREG.SetValue("NOMEARQDWG", "")
        K_IDEREG.Close()

    End Sub

    ''' <summary>
    ''' Stores the new equipment index, then rebuilds the format list and file names for it. Setting
    ''' CBTARQ.Text at the end of each branch selects that item, so CBTARQ_SelectedIndexChanged
    ''' stores the clamped ITARQ.
    ''' </summary>
    Private Sub CBEQUIPA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBEQUIPA.SelectedIndexChanged

        IEQUIPA = CBEQUIPA.SelectedIndex
        'GRAVA REGIS
        K_IDEREG = Registry.CurrentUser.OpenSubKey(IDEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        ' OpenSubKey with ReadWriteSubTree returns a writable key; this needs the key Load made
        ' sure exists.
        K_IDEREG.SetValue("IEQUIPA", IEQUIPA, RegistryValueKind.DWord)
        K_IDEREG.Close()


        If IEQUIPA = 0 Then
            LBLTARQ.Visible = True
            CBTARQ.Visible = True

            XLTARQ(0) = "GTS-MED(.RAW)"
            XLTARQ(1) = "GTS-COORD(.DET)"
            XLTARQ(2) = "SSS-MED(.TXT)"
            XLTARQ(3) = "SSS-COORD(.TXT)"
            XLNARQ(0) = "GTS-MED.RAW"
            XLNARQ(1) = "GTS-COORD.DET"
            XLNARQ(2) = "SSS-MED.TXT"
            XLNARQ(3) = "SSS-COORD.TXT"

            CBTARQ.Items.Clear()

            ' ITARQ is clamped to the last index of the new list: a stored 4 (the fifth Leica
            ' format) becomes 3 when switching to GTS, so the Items lookup below stays in range.
            If ITARQ > 3 Then
                ITARQ = 3
            End If

            For I As Byte = 0 To 3
                CBTARQ.Items.Add(XLTARQ(I))
            Next

            CBTARQ.Text = CBTARQ.Items(ITARQ).ToString()


        End If

        If IEQUIPA = 1 Then
            LBLTARQ.Visible = True
            CBTARQ.Visible = True

            XLTARQ(0) = "1-CADERNETA    (.TXT)"
            XLTARQ(1) = "2-400CaderTG98 (.DAT)"
            XLTARQ(2) = "3-CoTG31ASC    (.TXT)"
            XLTARQ(3) = "4-700-GSI16    (.DAT)"
            XLTARQ(4) = "5-GSI          (.DAT)"
            XLNARQ(0) = "CADERNETA.TXT"
            XLNARQ(1) = "400CaderTG98.DAT"
            XLNARQ(2) = "CoTG31ASC.TXT"
            XLNARQ(3) = "700-GSI16.DAT"
            XLNARQ(4) = "GSI.DAT"


            CBTARQ.Items.Clear()

            If ITARQ > 4 Then
                ITARQ = 4
            End If

            For I As Byte = 0 To 4
                CBTARQ.Items.Add(XLTARQ(I))
            Next

            CBTARQ.Text = CBTARQ.Items(ITARQ).ToString()


        End If

        If IEQUIPA = 2 Then
            LBLTARQ.Visible = True
            CBTARQ.Visible = True

            XLTARQ(0) = "DADOS(.TXT)"
            XLNARQ(0) = "DADOS.TXT"

            CBTARQ.Items.Clear()

            ' Only one format exists for this equipment, so any stored index becomes 0.
            If ITARQ > 0 Then
                ITARQ = 0
            End If

            For I As Byte = 0 To 0
                CBTARQ.Items.Add(XLTARQ(I))
            Next

            CBTARQ.Text = CBTARQ.Items(ITARQ).ToString()

        End If
        If IEQUIPA = 3 Then
            LBLTARQ.Visible = True
            CBTARQ.Visible = True

            XLTARQ(0) = "1-TXT(.TXT)"
            XLTARQ(1) = "2-DAT(.DAT)"
            XLTARQ(2) = "3-CSV(.CSV)"
            XLTARQ(3) = "4-RAW(.RAW)"
            XLNARQ(0) = "DADOS.TXT"
            XLNARQ(1) = "DADOS.DAT"
            XLNARQ(2) = "DADOS.CSV"
            XLNARQ(3) = "DADOS.RAW"


            CBTARQ.Items.Clear()

            ' Same clamp as the GTS branch, for this list's four entries.
            If ITARQ > 3 Then
                ITARQ = 3
            End If

            For I As Byte = 0 To 3
                CBTARQ.Items.Add(XLTARQ(I))
            Next

            CBTARQ.Text = CBTARQ.Items(ITARQ).ToString()


        End If

    End Sub

    Private Sub CBTAXA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBTAXA.SelectedIndexChanged

        ' The index saved here is what Load reads as ITAXA next time, and must stay 0 to 9 for its
        ' lookup.
        ITAXA = CBTAXA.SelectedIndex

        K_IDEREG = Registry.CurrentUser.OpenSubKey(IDEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_IDEREG.SetValue("ITAXA", ITAXA, RegistryValueKind.DWord)
        K_IDEREG.Close()

    End Sub

    Private Sub CBTARQ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBTARQ.SelectedIndexChanged

        ' ITARQ also controls the GTS protocol line in BT_RECEBER and is clamped again whenever
        ' the equipment changes.
        ITARQ = CBTARQ.SelectedIndex

        K_IDEREG = Registry.CurrentUser.OpenSubKey(IDEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_IDEREG.SetValue("ITARQ", ITARQ, RegistryValueKind.DWord)
        K_IDEREG.Close()

    End Sub
End Class
