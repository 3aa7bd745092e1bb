<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' While it lives, a timer on the test's thread closes each message box that the program opens,
''' keeping its text, and hands every other open window to the test. The timer keeps ticking inside
''' the program's modal loops. On Dispose, every window still open is closed.
''' </summary>
Friend NotInheritable Class Windows
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Other As Action(Of Form)
    Private WithEvents Clock As New Timer With {.Interval = 100}

    ''' <summary>
    ''' Starts from no settings key, or from the values given, as a launching program leaves them.
    ''' </summary>
    Sub New(Optional other As Action(Of Form) = Nothing, Optional settings As Object() = Nothing)
        Me.Other = other
        Registry.CurrentUser.DeleteSubKeyTree(IDEREG, False)
        If settings IsNot Nothing Then
            Using key = Registry.CurrentUser.CreateSubKey(IDEREG)
                For i = 0 To settings.Length - 1 Step 2
                    key.SetValue(settings(i), settings(i + 1))
                Next
            End Using
        End If
        Clock.Start()
    End Sub

    ''' <summary>
    ''' Shows the main window's default instance, the one that the other windows read.
    ''' </summary>
    Public Function Main() As FormCOLETOR
        Forms.FormCOLETOR.Show()
        Return Forms.FormCOLETOR
    End Function

    ''' <summary>
    ''' The program's default form instances.
    ''' </summary>
    Public Shared ReadOnly Property Forms As Global.COLETOR2000.My.MyProject.MyForms
        Get
            Return Global.COLETOR2000.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Raises the control's Click event, as a press of the button does, hidden or not.
    ''' </summary>
    Public Shared Sub Press(button As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    Public Function Setting(name As String) As Object
        Using key = Registry.CurrentUser.OpenSubKey(IDEREG)
            Return key.GetValue(name)
        End Using
    End Function

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not Seen.Contains(f.Name) Then Seen.Add(f.Name)
            Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(text.GetValue(f))
                f.Close()
            ElseIf Other IsNot Nothing Then
                Other(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Close()
            f.Dispose()
        Next
    End Sub

End Class
