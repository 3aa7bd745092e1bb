''' <summary>
''' Exercises the receive window without a device: Receiver picks the instrument and format on the
''' main window, sets a port name that no device has, then shows the default FormRECEBER, whose Load
''' reads those combos and tries to open the port. Tests then call ReceivedText by reflection, raise
''' Timer1's tick, and press BT_VOLTAR or BT_TESTAR, checking RTB, the files written and the
''' messages that the helper collects. Module values such as NOMEARQ carry over between steps, so a
''' test resets them where a different path is needed.
''' </summary>
Public Class FormRECEBERTests

    Private Const NoPort As String = "/dev/ttyCOLETOR-NONE"

    ''' <summary>
    ''' Opens the receive window as RECEBER does, from the main window's choices, with a port name
    ''' that no device has; the failed open leaves the window usable.
    ''' </summary>
    Private Shared Function Receiver(w As Windows, instrument As Integer, format As Integer) As FormRECEBER
        Dim main = w.Main()
        main.CBEQUIPA.SelectedIndex = instrument
        main.CBTARQ.SelectedIndex = format
        main.CBPORTA.Text = NoPort
        ' Show runs FormRECEBER_Load, so SUB_CONECTAR reads the combos and tries the open here;
        ' the helper's timer closes the resulting message box.
        Windows.Forms.FormRECEBER.Show()
        Return Windows.Forms.FormRECEBER
    End Function

    <Fact>
    Public Sub OpeningTakesTheMainWindowsSettingsAndReportsAPortThatCannotOpen()
        Using w As New Windows()
            Dim main = w.Main()
            main.CBTAXA.SelectedIndex = 7
            main.CBBITS.SelectedIndex = 0
            main.CBPARI.SelectedIndex = 2
            main.CBSTOPB.SelectedIndex = 1
            Dim receiver = FormRECEBERTests.Receiver(w, 0, 0)
            Dim port = receiver.SerialPort1
            ' Traces the combos: bits index 0 gives "7", parity index 2 gives "i-Impar (Even)" and
            ' so Parity.Even, and stop bits index 1 gives "2" and so StopBits.Two.
            Assert.Equal({NoPort, "38400", "7", "Even", "Two"}, {port.PortName, port.BaudRate.ToString(), port.DataBits.ToString(), port.Parity.ToString(), port.StopBits.ToString()})
            Assert.False(port.IsOpen)
            ' The settings were numeric, so only the failed Open reports, and VVV is not a test
            ' mode value.
            Assert.Equal({"*** NÃO FOI POSSIVEL RECEBER OS DADOS DA ESTAÇÃO ***"}, w.Messages)
            Assert.True(receiver.Visible AndAlso receiver.BT_VOLTAR.Enabled)
            ' With the port open, the timer started there closes the window shown meanwhile.
            Dim waiting As New Form2()
            waiting.Show()
            ' Calls OnTick directly, as the timer would; Timer1_Tick finds the form by name and
            ' closes it, and a form shown with Show is disposed on Close.
            GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(receiver.Timer1, {EventArgs.Empty})
            Assert.True(waiting.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ReceivedChunksAreAppendedUntilTheEndMark()
        Using w As New Windows()
            Dim receiver = FormRECEBERTests.Receiver(w, 0, 0)
            w.Messages.Clear()
            ' Mono never raises SerialPort.DataReceived, and its handler reads the open port, so
            ' the chunks go to the method that the handler hands them to.
            Dim received = GetType(FormRECEBER).GetMethod("ReceivedText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Runs on the UI thread, so InvokeRequired is false and each chunk is appended at
            ' once.
            received.Invoke(receiver, {"_+1 0001"})
            received.Invoke(receiver, {"0.000" & vbLf})
            ' Contains Chr(26), so only "END" is appended and the end message shows.
            received.Invoke(receiver, {"END" & Chr(26)})
            Assert.Equal("_+1 00010.000" & vbLf & "END", receiver.RTB.Text)
            Assert.Equal({"FIM DA TRANSMISSÃO!"}, w.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SalvarWritesTheTextUnderTheDrawingNameOrTheOneChosenInTheDialog()
        Dim dialog As String() = Nothing
        ' Any window other than these two is handled as the save dialog: its filter and proposed
        ' name are recorded and its accept button pressed so the dialog returns OK.
        Using w As New Windows(Sub(f)
                                   If TypeOf f Is FormCOLETOR OrElse TypeOf f Is FormRECEBER Then Return
                                   dialog = {Windows.Forms.FormRECEBER.SaveFileDialog1.Filter, Windows.Forms.FormRECEBER.SaveFileDialog1.FileName}
                                   Windows.Press(f.AcceptButton)
                               End Sub, settings:={"NOMEARQDWG", "OBRA.DWG"})
            Try
                Dim receiver = FormRECEBERTests.Receiver(w, 0, 0)
                receiver.RTB.Text = "_+1 0001" & vbLf & "_+2 0002"
                w.Messages.Clear()
                ' NOMEARQ is "OBRA" from the drawing name, so no dialog opens and the file is
                ' "OBRA" & "-" & "GTS-MED.RAW" in the current directory.
                Windows.Press(receiver.BT_VOLTAR)
                Assert.Equal("_+1 0001" & vbLf & "_+2 0002", IO.File.ReadAllText("OBRA-GTS-MED.RAW"))
                Assert.StartsWith("ARQUIVO SALVO COM SUCESSO EM:", w.Messages(0))
                Assert.Contains("COMO:" & vbNewLine & "OBRA-GTS-MED.RAW" & vbNewLine & vbNewLine & "ACESSE", w.Messages(0))
                Assert.Contains("-TOPCON", w.Messages(0))
                Assert.True(receiver.IsDisposed OrElse Not receiver.Visible)

                ' Cleared so this save goes through the dialog; format 4 of instrument 1 is
                ' "GSI.DAT", whose last three characters give the DAT filter, and NOMEARQ becomes
                ' "DADOS".
                NOMEARQ = ""
                receiver = FormRECEBERTests.Receiver(w, 1, 4)
                receiver.RTB.Text = "110001+0000000A"
                w.Messages.Clear()
                Windows.Press(receiver.BT_VOLTAR)
                Assert.Equal({"Arquivo de Coletor2000 (*.DAT) |*.DAT", "DADOS-GSI.DAT"}, dialog)
                Assert.Equal("DADOS-GSI.DAT", IO.Path.GetFileName(NOMEARQDET))
                Assert.Equal("110001+0000000A", IO.File.ReadAllText(NOMEARQDET))
                Assert.Contains("-LEICA", w.Messages(0))
            Finally
                IO.File.Delete("OBRA-GTS-MED.RAW")
                ' NOMEARQDET holds the path that the dialog returned.
                IO.File.Delete(NOMEARQDET)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TestButtonLoadsTheSampleFileOrSaysItIsMissing()
        Using w As New Windows()
            Dim receiver = FormRECEBERTests.Receiver(w, 0, 0)
            w.Messages.Clear()
            Windows.Press(receiver.BT_TESTAR)
            Dim message = w.Messages.Single()
            Assert.StartsWith("***ARQUIVO >>>", message)
            Assert.EndsWith("<<< NÃO ENCONTRADO! ***", message)
            ' 14 is the length of "***ARQUIVO >>>", so this cuts out the sample path between the
            ' markers.
            Dim sample = message.Substring(14, message.IndexOf("<<<") - 14)
            Assert.EndsWith("GTS-MED.RAW", sample)
            Try
                IO.File.WriteAllText(sample, "_+1 0001")
                ' With the file now present, the press replaces RTB's text and adds no message.
                Windows.Press(receiver.BT_TESTAR)
                Assert.Equal("_+1 0001", receiver.RTB.Text)
                Assert.Single(w.Messages)
            Finally
                IO.File.Delete(sample)
            End Try
        End Using
    End Sub

End Class
