' Keeps three date pickers for the X day, first day and last day in step with a BiorhythmView, in
' both directions. Assigning the BiorhythmView property subscribes to the chart's FirstDayChanged
' and XDayIndexChanged events and copies the chart's dates into the pickers. When the chart raises
' one of those events, the handlers copy its dates back into the pickers. When a picker's value
' changes, that value is written into the chart, but only while a chart is attached.
Imports SelvoTro.BiorhythmControls.WinForms

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    Public Partial Class DateTimesBox
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' The attached chart, which every handler reads and writes through; Nothing means the
        ''' pickers are detached and their changes go nowhere.
        ''' </summary>
        Private biorhythmView1 As BiorhythmView

        Public Property BiorhythmView As BiorhythmView
            Get
                Return biorhythmView1
            End Get
            Set
                ' Unhook the old chart first so its later changes no longer move these pickers, and
                ' let go of it before clearing, so the pickers' MinDate is not written into it.
                If biorhythmView1 IsNot Nothing Then
                    UnsubscribeFromEvents
                    biorhythmView1 = Nothing
                    ClearControls
                End If
                biorhythmView1 = Value
                ' Subscribing before populating means that if writing a picker's value back into
                ' the chart raises one of the chart's events, these pickers already follow it.
                If biorhythmView1 IsNot Nothing Then
                    SubscribeToEvents
                    PopulateControls
                Else
                    ClearControls
                End If
            End Set
        End Property

        #Region "Constructor"

        Public Sub New()
            MyBase.New
            InitializeComponent()
        End Sub

        #End Region

        Private Sub SubscribeToEvents
            AddHandler biorhythmView1.FirstDayChanged, AddressOf HandleFirstDayChanged
            AddHandler biorhythmView1.XDayIndexChanged, AddressOf HandleXDayIndexChanged
        End Sub

        Private Sub UnsubscribeFromEvents
            RemoveHandler biorhythmView1.FirstDayChanged, AddressOf HandleFirstDayChanged
            RemoveHandler biorhythmView1.XDayIndexChanged, AddressOf HandleXDayIndexChanged
        End Sub

        Private Sub PopulateControls
            ' DateTimePicker.Value throws ArgumentOutOfRangeException for a date outside MinDate
            ' to MaxDate, so each of the chart's dates must fall inside its picker's range.
            dateTimePickerXDay.Value = biorhythmView1.XDay
            dateTimePickerFirstDay.Value = biorhythmView1.FirstDay
            dateTimePickerLastDay.Value = biorhythmView1.LastDay
        End Sub

        Private Sub ClearControls
            dateTimePickerXDay.Value = dateTimePickerXDay.MinDate
            dateTimePickerFirstDay.Value = dateTimePickerFirstDay.MinDate
            dateTimePickerLastDay.Value = dateTimePickerLastDay.MinDate
        End Sub

        #Region "Events Listener"

        Private Sub HandleXDayIndexChanged(sender As Object, eventArgs As EventArgs)
            dateTimePickerXDay.Value = biorhythmView1.XDay
        End Sub

        ''' <summary>
        ''' A first-day change refreshes all three pickers, reading XDay and LastDay back from the
        ''' chart instead of keeping their old values.
        ''' </summary>
        Private Sub HandleFirstDayChanged(sender As Object, e As EventArgs)
            dateTimePickerFirstDay.Value = biorhythmView1.FirstDay
            dateTimePickerXDay.Value = biorhythmView1.XDay
            dateTimePickerLastDay.Value = biorhythmView1.LastDay
        End Sub

        #End Region

        ''' <summary>
        ''' Setting a picker from one of the chart handlers above also lands here and writes the
        ''' same date back into the chart.
        ''' </summary>
        Private Sub dateTimePickerXDay_ValueChanged(sender As Object, e As EventArgs)
            If biorhythmView1 Is Nothing Then
                Return
            End If
            biorhythmView1.XDay = dateTimePickerXDay.Value
        End Sub

        Private Sub dateTimePickerFirstDay_ValueChanged(sender As Object, e As EventArgs)
            If biorhythmView1 Is Nothing Then
                Return
            End If
            biorhythmView1.FirstDay = dateTimePickerFirstDay.Value
        End Sub

        Private Sub dateTimePickerLastDay_ValueChanged(sender As Object, e As EventArgs)
            If biorhythmView1 Is Nothing Then
                Return
            End If
            biorhythmView1.LastDay = dateTimePickerLastDay.Value
        End Sub
    End Class
End Namespace
