Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
Public Class FormDateTimePicker
    ''' <summary>
    ''' Stays Nothing when the popup closes on losing focus without a date chosen.
    ''' </summary>
    Public Property SelectedDate As Date?

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Opens a picker just below the control; a day chosen in it is handed to dateSelected when
    ''' it closes.
    ''' </summary>
    Friend Shared Sub ShowBelow(ByVal control As Control, ByVal dateSelected As Action(Of Date))
        Dim picker As New FormDateTimePicker()
        picker.Location = control.PointToScreen(New Point(0, control.Height))
        AddHandler picker.FormClosed, Sub(sender, e) If picker.SelectedDate.HasValue Then dateSelected(picker.SelectedDate.Value)
        picker.Show(control.FindForm())
    End Sub

    Private Sub FormDateTimePicker_Deactivate(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

    Private Sub monthCalendar1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)
        ' Only one date can be selected, so Start is the chosen day.
        SelectedDate = e.Start
        Close()
    End Sub
End Class
End Namespace
