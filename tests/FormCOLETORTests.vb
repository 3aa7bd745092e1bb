''' <summary>
''' Drives the main window through the Windows helper, which deletes the settings key under
''' HKEY_CURRENT_USER, optionally seeds it, and records the text of each message box as its timer
''' closes it. Each test either runs ModCOLETOR.Main or shows the default FormCOLETOR instance, then
''' sets combo boxes or presses buttons and checks the shown texts, the stored registry values and
''' the recorded messages. Tests run one at a time because they share the registry key, the default
''' form instances and module values such as NOMEARQ and XLNARQ.
''' </summary>
Public Class FormCOLETORTests

    <Fact>
    Public Sub StartOpensTheMainWindowWithTheDefaultsWhenTheKeyIsAbsent()
        Dim shown As String() = Nothing
        Dim branding As Boolean
        ' The callback runs on every timer tick for each open window that is not a message box, so
        ' it returns until the main window is visible, then records its combo texts and closes it,
        ' which lets Application.Run inside Main return.
        Using w As New Windows(Sub(f)
                                   Dim main = TryCast(f, FormCOLETOR)
                                   If main Is Nothing OrElse Not main.Visible Then Return
                                   shown = {main.CBEQUIPA.Text, main.CBTARQ.Text, main.CBTAXA.Text, main.CBBITS.Text, main.CBSTOPB.Text, main.CBPARI.Text, main.CBCONFL.Text}
                                   branding = main.LBLXXX.Visible AndAlso main.PictureBox1.Visible
                                   main.Close()
                               End Sub)
            ' Blocks in Application.Run until the callback above closes the window.
            ModCOLETOR.Main()
            Assert.Equal({"1-TOPCON-GTS", "GTS-MED(.RAW)", "9600", "8", "1", "n-Nenhuma(None)", "XON/XOFF"}, shown)
            Assert.True(branding)
            ' With no key at the start, expects CADWIN to have been written as "WIN".
            Assert.Equal("WIN", w.Setting("CADWIN"))
        End Using
    End Sub

    <Fact>
    Public Sub StartWithADrawingNameShowsTheStoredChoicesInCadMode()
        ' ITAXA 7 is expected to show "38400" and ITARQ 4 under instrument 1 the GSI format;
        ' NOMEARQ is expected as the drawing name without its extension, so "OBRA.DWG" gives
        ' "OBRA".
        Using w As New Windows(settings:={"NOMEARQDWG", "OBRA.DWG", "IEQUIPA", 1, "ITAXA", 7, "ITARQ", 4})
            Dim main = w.Main()
            Assert.Equal({"2-LEICA-TC", "5-GSI          (.DAT)", "38400"}, {main.CBEQUIPA.Text, main.CBTARQ.Text, main.CBTAXA.Text})
            Assert.False(main.LBLXXX.Visible)
            Assert.False(main.PictureBox1.Visible)
            Assert.Equal("OBRA", NOMEARQ)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingTheInstrumentRebuildsTheFormatsAndClampsTheFormat()
        ' Starts at format 4 of the five Leica formats; instrument 0 has four formats, so the
        ' index is expected to drop to 3, the last one, with XLNARQ and both stored indices
        ' following.
        Using w As New Windows(settings:={"NOMEARQDWG", "OBRA.DWG", "IEQUIPA", 1, "ITARQ", 4})
            Dim main = w.Main()
            Assert.Equal(5, main.CBTARQ.Items.Count)
            main.CBEQUIPA.SelectedIndex = 0
            Assert.Equal(4, main.CBTARQ.Items.Count)
            Assert.Equal("SSS-COORD(.TXT)", main.CBTARQ.Text)
            Assert.Equal("SSS-COORD.TXT", XLNARQ(ITARQ))
            Assert.Equal({0, 3}, {w.Setting("IEQUIPA"), w.Setting("ITARQ")})
            ' Instrument 2 has a single format, so the stored format index is expected to fall to
            ' 0.
            main.CBEQUIPA.SelectedIndex = 2
            Assert.Equal({"DADOS(.TXT)"}, main.CBTARQ.Items.Cast(Of String)())
            Assert.Equal(0, w.Setting("ITARQ"))
            main.CBEQUIPA.SelectedIndex = 3
            Assert.Equal({"1-TXT(.TXT)", "2-DAT(.DAT)", "3-CSV(.CSV)", "4-RAW(.RAW)"}, main.CBTARQ.Items.Cast(Of String)())
            Assert.Equal(3, w.Setting("IEQUIPA"))
        End Using
    End Sub

    <Fact>
    Public Sub BaudAndFormatAreKeptForALaterStartWithOrWithoutADrawingName()
        Using w As New Windows()
            Dim main = w.Main()
            main.CBTAXA.SelectedIndex = 7
            main.CBTARQ.SelectedIndex = 2
            main.Close()
            ' Written straight into the key between starts, as a launching program would leave it.
            Registry.CurrentUser.CreateSubKey(IDEREG).SetValue("NOMEARQDWG", "OBRA.DWG")
            main = w.Main()
            Assert.Equal({"38400", "SSS-MED(.TXT)"}, {main.CBTAXA.Text, main.CBTARQ.Text})
            main.Close()
            ' Closing cleared the drawing name; the choices stay.
            main = w.Main()
            Assert.Equal({"38400", "SSS-MED(.TXT)"}, {main.CBTAXA.Text, main.CBTARQ.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ReceberShowsTheStepsThenTheReceiveWindow()
        Using w As New Windows(Sub(f) If TypeOf f Is FormRECEBER Then f.Close())
            Dim main = w.Main()
            main.CBEQUIPA.SelectedIndex = 1
            main.CBTAXA.SelectedIndex = 7
            main.CBPARI.SelectedIndex = 1
            ' A port name that no device has, so the later open fails.
            main.CBPORTA.Items.Clear()
            main.CBPORTA.Items.Add("/dev/ttyCOLETOR-NONE")
            main.CBPORTA.Text = "/dev/ttyCOLETOR-NONE"
            ' Expects the first message to list the settings, e.g. baud index 7 gives 38400 and
            ' parity index 1 gives "o-Par (Odd)".
            Windows.Press(main.BT_RECEBER)
            Assert.Contains(" -Baudrate = 38400" & vbCrLf & " -Databits = 8" & vbCrLf & " -Paridade = o-Par (Odd)", w.Messages(0))
            Assert.Contains(" -Stopbits = 1", w.Messages(0))
            Assert.Contains(" -Formato = CADERNETA    (.TXT)", w.Messages(0))
            Assert.Contains("FormRECEBER", w.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub ReceberWithNoPortSaysSoAndOpensNothing()
        Using w As New Windows()
            Dim main = w.Main()
            main.CBPORTA.Items.Clear()
            main.CBPORTA.Text = ""
            Windows.Press(main.BT_RECEBER)
            ' With an empty port name, both lines are expected in one message and the receive
            ' window never opens.
            Assert.Equal({"*** PORTA NÃO ABERTA! ***" & vbCrLf & "*** NÃO É POSSIVEL RECEBER OS DADOS DA ESTAÇÃO ***"}, w.Messages)
            Assert.DoesNotContain("FormRECEBER", w.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub SairAndEveryOtherCloseClearTheDrawingName()
        ' The drawing name is expected to be emptied both by BT_SAIR and by a plain Close.
        Using w As New Windows(settings:={"NOMEARQDWG", "OBRA.DWG"})
            Dim main = w.Main()
            Windows.Press(main.BT_SAIR)
            Assert.True(main.IsDisposed)
            Assert.Equal("", w.Setting("NOMEARQDWG"))
            Registry.CurrentUser.CreateSubKey(IDEREG).SetValue("NOMEARQDWG", "OBRA.DWG")
            w.Main().Close()
            Assert.Equal("", w.Setting("NOMEARQDWG"))
        End Using
    End Sub

    <Fact>
    Public Sub EachEnviarButtonOpensTheSendWindow()
        Using w As New Windows()
            Dim main = w.Main()
            For Each button In {main.BT_ENVIAR0, main.BT_ENVIAR1, main.BT_ENVIAR2}
                Windows.Press(button)
                ' Each button is expected to open FormENVIAR holding 1000 "1" characters and to
                ' give one "FIM" message.
                Assert.Equal(New String("1"c, 1000), Windows.Forms.FormENVIAR.RTB.Text)
                Windows.Forms.FormENVIAR.Close()
            Next
            Assert.Equal({"FIM", "FIM", "FIM"}, w.Messages)
            Assert.False(main.BT_ENVIAR0.Visible)
        End Using
    End Sub

End Class
