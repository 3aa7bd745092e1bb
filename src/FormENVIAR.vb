''' <summary>
''' On load, builds a comma-separated serial setting string from FormCOLETOR's combo boxes, warning
''' if that fails. It then appends the character "1" to RTB 1000 times, scrolling each time, and
''' shows "FIM".
''' </summary>
Public Class FormENVIAR

    Private Sub FormENVIAR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TopMost = True
        Dim tx, pt, bt, pa As String
        Try
            tx = FormCOLETOR.CBTAXA.Text
            pt = FormCOLETOR.CBPARI.Text
            bt = FormCOLETOR.CBBITS.Text
            pa = FormCOLETOR.CBSTOPB.Text
            '
            Dim fs(6) As String
            ' Mid takes only the first character of the parity text, so "9600", "n-Nenhuma(None)",
            ' "8", "1" join to "9600,n,8,1".
            fs = {tx, ",", Mid(pt, 1, 1), ",", bt, ",", pa}
            Dim parametros As String
            parametros = fs(0) & fs(1) & fs(2) & fs(3) & fs(4) & fs(5) & fs(6)
        Catch
            MsgBox("*** PORTA NÃO ABERTA! ***")
        End Try
        For I = 1 To 1000
            RTB.AppendText("1")
            RTB.SelectionStart = RTB.TextLength
            RTB.ScrollToCaret()
        Next I

        MsgBox("FIM")
    End Sub
End Class
