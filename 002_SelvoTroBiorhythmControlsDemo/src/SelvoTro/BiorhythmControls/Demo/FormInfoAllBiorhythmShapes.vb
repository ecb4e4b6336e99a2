' Its handlers close this info window when Escape is pressed or when it stops being the active
' window.
Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
Public Partial Class FormInfoAllBiorhythmShapes
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FormInfo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' KeyData includes modifier keys, so Shift+Escape does not match and does not close the
        ' form.
        If e.KeyData = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub FormInfo_Deactivate(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

End Class
End Namespace
