Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
''' <summary>
''' The "?" pop-up beside "Add Biorhythm": how to use the chart and the buttons below it.
''' </summary>
Public Partial Class FormInfo
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FormInfo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyData = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub FormInfo_Deactivate(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

End Class
End Namespace
