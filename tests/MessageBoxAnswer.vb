''' <summary>
''' Answers the next message box with a given result, as a user would. Its timer keeps ticking
''' inside the message box's own loop, where Mono lists the box in Application.OpenForms and keeps
''' its text in the field msgbox_text.
''' </summary>
Friend Class MessageBoxAnswer
    Private WithEvents timer As New Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly result As DialogResult
    Public Message As String

    Public Sub New(result As DialogResult)
        Me.result = result
        timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles timer.Tick
        Dim box As Form = Nothing
        For Each open As Form In Application.OpenForms
            If open.GetType().Name = "MessageBoxForm" Then box = open
        Next
        If box Is Nothing Then Return
        timer.Stop()
        Message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
        box.DialogResult = result
    End Sub
End Class
