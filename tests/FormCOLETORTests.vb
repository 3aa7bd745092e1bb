Public Class FormCOLETORTests

    <Fact>
    Public Sub StartOpensTheMainWindowWithTheDefaultsWhenTheKeyIsAbsent()
        Dim shown As String() = Nothing
        Dim branding As Boolean
        Using w As New Windows(Sub(f)
                                   Dim main = TryCast(f, FormCOLETOR)
                                   If main Is Nothing OrElse Not main.Visible Then Return
                                   shown = {main.CBEQUIPA.Text, main.CBTARQ.Text, main.CBTAXA.Text, main.CBBITS.Text, main.CBSTOPB.Text, main.CBPARI.Text, main.CBCONFL.Text}
                                   branding = main.LBLXXX.Visible AndAlso main.PictureBox1.Visible
                                   main.Close()
                               End Sub)
            ModCOLETOR.Main()
            Assert.Equal({"1-TOPCON-GTS", "GTS-MED(.RAW)", "9600", "8", "1", "n-Nenhuma(None)", "XON/XOFF"}, shown)
            Assert.True(branding)
            Assert.Equal("WIN", w.Setting("CADWIN"))
        End Using
    End Sub

End Class
