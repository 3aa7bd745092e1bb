''' <summary>
''' Values shared by the windows, and the start of the program.
''' </summary>
Module ModCOLETOR

    ''' <summary>
    ''' Key under HKEY_CURRENT_USER that holds the settings.
    ''' </summary>
    Public Const IDEREG As String = "Software\COLETOR2000"
    Public K_IDEREG As Microsoft.Win32.RegistryKey

    Public NOMEARQDWG As String
    Public NOMEARQ As String
    Public NOMEARQDAT As String
    Public NOMEARQDET As String
    Public NOMEARQTXT As String
    Public NOMEARQCSV As String
    Public NOMEARQRAW As String
    Public NOMEARQTC2 As String

    Public IEQUIPA As Integer
    Public ITAXA As Integer
    Public ITARQ As Integer

    ''' <summary>
    ''' File names of the formats, filled in step with FormCOLETOR.XLTARQ(9).
    ''' </summary>
    Public XLNARQ(9) As String

    Public VVV As String

    Sub Main()
        Application.Run(FormCOLETOR)
    End Sub

End Module
