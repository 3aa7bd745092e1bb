''' <summary>
''' Shown by FormRECEBER while the port is open; its Timer1 closes it, found by the name "form2".
''' </summary>
Public Class Form2
End Class
