' Keeps a running text log of the change events a BiorhythmView raises, one line per event.
' Assigning the BiorhythmView property removes the handlers from the previous chart and adds them
' to the new one, so only the attached chart is logged. Each handler builds a line from the event
' name plus a value. For per-curve chart events that value comes from the event arguments; for the
' other events it is the chart's current property value. The handler then passes the line to
' WriteLog, the only method that writes to the TextBox, which moves calls from other threads onto
' the control's own thread.
Imports SelvoTro.BiorhythmControls.Core
Imports SelvoTro.BiorhythmControls.WinForms

Namespace SelvoTro.BiorhythmControls.Demo.SelvoTro.BiorhythmControls.Demo
    Partial Public Class EventsTriggeredBox
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Matches the signature of WriteLog, so BeginInvoke can queue a call back into it with the
        ''' text as its single argument.
        ''' </summary>
        Private Delegate Sub WriteLogDelegate(text As String)

        ''' <summary>
        ''' The chart currently being logged; Nothing means no handlers are attached to any chart.
        ''' </summary>
        Private biorhythmView1 As BiorhythmView

        Public Property BiorhythmView As BiorhythmView
            Get
                Return biorhythmView1
            End Get
            Set
                ' Detaching first stops the old chart from writing into this log, and removes the
                ' references its event lists hold to this control.
                If biorhythmView1 IsNot Nothing Then UnsubscribeFromEvents
                biorhythmView1 = Value
                If biorhythmView1 IsNot Nothing Then SubscribeToEvents
            End Set
        End Property

        ''' <summary>
        ''' InitializeComponent builds the layout, including the log TextBox, which must exist
        ''' before a chart is attached because the first event would write to it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Adds one handler per chart event. UnsubscribeFromEvents must list the same event and
        ''' handler pairs, or a handler stays attached to a detached chart and keeps logging it into
        ''' this box.
        ''' </summary>
        Private Sub SubscribeToEvents
            AddHandler biorhythmView1.FirstDayChanged, AddressOf biorhythmView1_FirstDayChanged
            AddHandler biorhythmView1.ChartBiorhythmChanged, AddressOf biorhythmView1_ChartBiorhythmChanged
            AddHandler biorhythmView1.ChartBirthdayChanged, AddressOf biorhythmView1_ChartBirthdayChanged
            AddHandler biorhythmView1.ChartVisibilityChanged, AddressOf biorhythmView1_ChartVisibilityChanged
            AddHandler biorhythmView1.ChartColorChanged, AddressOf biorhythmView1_ChartColorChanged
            AddHandler biorhythmView1.ChartLineStyleChanged, AddressOf biorhythmView1_ChartLineStyleChanged
            AddHandler biorhythmView1.ChartLineWidthChanged, AddressOf biorhythmView1_ChartLineWidthChanged
            AddHandler biorhythmView1.IsBorderVisibleChanged, AddressOf biorhythmView1_IsBorderVisibleChanged
            AddHandler biorhythmView1.BorderColorChanged, AddressOf biorhythmView1_BorderColorChanged
            AddHandler biorhythmView1.BorderWidthChanged, AddressOf biorhythmView1_BorderWidthChanged
            ' The Font, BackColor and ForeColor change events are taken from the Control base type
            ' through a cast, unlike the chart-specific events above; the matching handlers read
            ' those properties through the same cast.
            AddHandler DirectCast(biorhythmView1, Control).FontChanged, AddressOf biorhythmView1_FontChanged
            AddHandler DirectCast(biorhythmView1, Control).BackColorChanged, AddressOf biorhythmView1_BackColorChanged
            AddHandler DirectCast(biorhythmView1, Control).ForeColorChanged, AddressOf biorhythmView1_ForeColorChanged
            AddHandler biorhythmView1.IsGridVisibleChanged, AddressOf biorhythmView1_IsGridVisibleChanged
            AddHandler biorhythmView1.GridColorChanged, AddressOf biorhythmView1_GridColorChanged
            AddHandler biorhythmView1.AreSundaysEmphasizedChanged, AddressOf biorhythmView1_AreSundaysEmphasizedChanged
            AddHandler biorhythmView1.SundaysColorChanged, AddressOf biorhythmView1_SundaysColorChanged
            AddHandler biorhythmView1.SundaysFontChanged, AddressOf biorhythmView1_SundaysFontChanged
            AddHandler biorhythmView1.IsXDayVisibleChanged, AddressOf biorhythmView1_IsXDayVisibleChanged
            AddHandler biorhythmView1.XDayIndexChanged, AddressOf biorhythmView1_XDayIndexChanged
            AddHandler biorhythmView1.XDayBorderColorChanged, AddressOf biorhythmView1_XDayBorderColorChanged
            AddHandler biorhythmView1.XDayBorderWidthChanged, AddressOf biorhythmView1_XDayBorderWidthChanged
            AddHandler biorhythmView1.AreDayNumbersVisibleChanged, AddressOf biorhythmView1_AreDayNumbersVisibleChanged
            AddHandler biorhythmView1.DayNumbersPositionChanged, AddressOf biorhythmView1_DayNumbersPositionChanged
            AddHandler biorhythmView1.WeekDaysVisibleChanged, AddressOf biorhythmView1_WeekDaysVisibleChanged
            AddHandler biorhythmView1.WeekDaysPositionChanged, AddressOf biorhythmView1_WeekDaysPositionChanged
            AddHandler biorhythmView1.TotalDaysChanged, AddressOf biorhythmView1_TotalDaysChanged
            AddHandler biorhythmView1.TodayBackColorChanged, AddressOf biorhythmView1_TodayBackColorChanged
        End Sub

        ''' <summary>
        ''' RemoveHandler with a fresh AddressOf still finds the delegate added earlier, because
        ''' delegates compare equal by target object and method, so each line undoes its counterpart
        ''' in SubscribeToEvents.
        ''' </summary>
        Private Sub UnsubscribeFromEvents
            RemoveHandler biorhythmView1.FirstDayChanged, AddressOf biorhythmView1_FirstDayChanged
            RemoveHandler biorhythmView1.ChartBiorhythmChanged, AddressOf biorhythmView1_ChartBiorhythmChanged
            RemoveHandler biorhythmView1.ChartBirthdayChanged, AddressOf biorhythmView1_ChartBirthdayChanged
            RemoveHandler biorhythmView1.ChartVisibilityChanged, AddressOf biorhythmView1_ChartVisibilityChanged
            RemoveHandler biorhythmView1.ChartColorChanged, AddressOf biorhythmView1_ChartColorChanged
            RemoveHandler biorhythmView1.ChartLineStyleChanged, AddressOf biorhythmView1_ChartLineStyleChanged
            RemoveHandler biorhythmView1.ChartLineWidthChanged, AddressOf biorhythmView1_ChartLineWidthChanged
            RemoveHandler biorhythmView1.IsBorderVisibleChanged, AddressOf biorhythmView1_IsBorderVisibleChanged
            RemoveHandler biorhythmView1.BorderColorChanged, AddressOf biorhythmView1_BorderColorChanged
            RemoveHandler biorhythmView1.BorderWidthChanged, AddressOf biorhythmView1_BorderWidthChanged
            RemoveHandler DirectCast(biorhythmView1, Control).FontChanged, AddressOf biorhythmView1_FontChanged
            RemoveHandler DirectCast(biorhythmView1, Control).BackColorChanged, AddressOf biorhythmView1_BackColorChanged
            RemoveHandler DirectCast(biorhythmView1, Control).ForeColorChanged, AddressOf biorhythmView1_ForeColorChanged
            RemoveHandler biorhythmView1.IsGridVisibleChanged, AddressOf biorhythmView1_IsGridVisibleChanged
            RemoveHandler biorhythmView1.GridColorChanged, AddressOf biorhythmView1_GridColorChanged
            RemoveHandler biorhythmView1.AreSundaysEmphasizedChanged, AddressOf biorhythmView1_AreSundaysEmphasizedChanged
            RemoveHandler biorhythmView1.SundaysColorChanged, AddressOf biorhythmView1_SundaysColorChanged
            RemoveHandler biorhythmView1.SundaysFontChanged, AddressOf biorhythmView1_SundaysFontChanged
            RemoveHandler biorhythmView1.IsXDayVisibleChanged, AddressOf biorhythmView1_IsXDayVisibleChanged
            RemoveHandler biorhythmView1.XDayIndexChanged, AddressOf biorhythmView1_XDayIndexChanged
            RemoveHandler biorhythmView1.XDayBorderColorChanged, AddressOf biorhythmView1_XDayBorderColorChanged
            RemoveHandler biorhythmView1.XDayBorderWidthChanged, AddressOf biorhythmView1_XDayBorderWidthChanged
            RemoveHandler biorhythmView1.AreDayNumbersVisibleChanged, AddressOf biorhythmView1_AreDayNumbersVisibleChanged
            RemoveHandler biorhythmView1.DayNumbersPositionChanged, AddressOf biorhythmView1_DayNumbersPositionChanged
            RemoveHandler biorhythmView1.WeekDaysVisibleChanged, AddressOf biorhythmView1_WeekDaysVisibleChanged
            RemoveHandler biorhythmView1.WeekDaysPositionChanged, AddressOf biorhythmView1_WeekDaysPositionChanged
            RemoveHandler biorhythmView1.TotalDaysChanged, AddressOf biorhythmView1_TotalDaysChanged
            RemoveHandler biorhythmView1.TodayBackColorChanged, AddressOf biorhythmView1_TodayBackColorChanged
        End Sub

        #Region "Events Listener"

        ''' <summary>
        ''' Handlers that receive plain EventArgs read the value from the chart itself while the
        ''' event is being raised, so the line shows whatever the property holds at that moment.
        ''' </summary>
        Private Sub biorhythmView1_FirstDayChanged(sender As Object, e As EventArgs)
            WriteLog($"FirstDayChanged: {biorhythmView1.FirstDay}")
        End Sub

        ''' <summary>
        ''' Per-curve events carry the curve's shape name and new value in their arguments. The
        ''' shape name goes in brackets to show which curve changed, and the new biorhythm's name is
        ''' taken from the arguments, not from the chart.
        ''' </summary>
        Private Sub biorhythmView1_ChartBiorhythmChanged(sender As Object, e As BiorhythmModel.ChartBiorhythmChangedEventArgs)
            WriteLog($"ChartBirhythmChanged [{e.BiorhythmShapeName}]: {e.NewBiorhythm.Name}")
        End Sub

        Private Sub biorhythmView1_ChartBirthdayChanged(sender As Object, e As BiorhythmModel.ChartBirthdayChangedEventArgs)
            WriteLog($"ChartBirthdayChanged [{e.BiorhythmShapeName}]: {e.NewBirthday}")
        End Sub

        Private Sub biorhythmView1_ChartVisibilityChanged(sender As Object, e As BiorhythmModel.ChartVisibilityChangedEventArgs)
            WriteLog($"ChartVisibilityChanged [{e.BiorhythmShapeName}]: {e.NewVisibility}")
        End Sub

        Private Sub biorhythmView1_ChartColorChanged(sender As Object, e As BiorhythmModel.ChartColorChangedEventArgs)
            WriteLog($"ChartColorChanged [{e.BiorhythmShapeName}]: {e.NewColor}")
        End Sub

        Private Sub biorhythmView1_ChartLineStyleChanged(sender As Object, e As BiorhythmModel.ChartLineStyleChangedEventArgs)
            WriteLog($"ChartLineStyleChanged [{e.BiorhythmShapeName}]: {e.NewLineStyle}")
        End Sub

        ''' <summary>
        ''' A width change to 2 on a curve whose shape name is Curve1 is logged as
        ''' "ChartLineWidthChanged [Curve1]: 2".
        ''' </summary>
        Private Sub biorhythmView1_ChartLineWidthChanged(sender As Object, e As BiorhythmModel.ChartLineWidthChangedEventArgs)
            WriteLog($"ChartLineWidthChanged [{e.BiorhythmShapeName}]: {e.NewLineWidth}")
        End Sub

        Private Sub biorhythmView1_IsBorderVisibleChanged(sender As Object, e As EventArgs)
            WriteLog($"IsBorderVisibleChanged: {biorhythmView1.IsBorderVisible}")
        End Sub

        Private Sub biorhythmView1_BorderColorChanged(sender As Object, e As EventArgs)
            WriteLog($"BorderColorChanged: {biorhythmView1.BorderColor}")
        End Sub

        Private Sub biorhythmView1_BorderWidthChanged(sender As Object, e As EventArgs)
            WriteLog($"BorderWidthChanged: {biorhythmView1.BorderWidth}")
        End Sub

        Private Sub biorhythmView1_FontChanged(sender As Object, e As EventArgs)
            ' Values such as Font and Color are formatted through their ToString by the
            ' interpolated string, so the log shows their default text form.
            WriteLog($"FontChanged: {DirectCast(biorhythmView1, Control).Font}")
        End Sub

        Private Sub biorhythmView1_BackColorChanged(sender As Object, e As EventArgs)
            WriteLog($"BackColorChanged: {DirectCast(biorhythmView1, Control).BackColor}")
        End Sub

        Private Sub biorhythmView1_ForeColorChanged(sender As Object, e As EventArgs)
            WriteLog($"ForeColorChanged: {DirectCast(biorhythmView1, Control).ForeColor}")
        End Sub

        Private Sub biorhythmView1_IsGridVisibleChanged(sender As Object, e As EventArgs)
            WriteLog($"IsGridVisibleChanged: {biorhythmView1.IsGridVisible}")
        End Sub

        Private Sub biorhythmView1_GridColorChanged(sender As Object, e As EventArgs)
            WriteLog($"GridColorChanged: {biorhythmView1.GridColor}")
        End Sub

        Private Sub biorhythmView1_AreSundaysEmphasizedChanged(sender As Object, e As EventArgs)
            WriteLog($"AreSundaysEmphasizedChanged: {biorhythmView1.AreSundaysEmphasized}")
        End Sub

        Private Sub biorhythmView1_SundaysColorChanged(sender As Object, e As EventArgs)
            WriteLog($"SundaysColorChanged: {biorhythmView1.SundaysColor}")
        End Sub

        Private Sub biorhythmView1_SundaysFontChanged(sender As Object, e As EventArgs)
            WriteLog($"SundaysFontChanged: {biorhythmView1.SundaysFont}")
        End Sub

        Private Sub biorhythmView1_IsXDayVisibleChanged(sender As Object, e As EventArgs)
            WriteLog($"IsXDayVisibleChanged: {biorhythmView1.IsXDayVisible}")
        End Sub

        Private Sub biorhythmView1_XDayIndexChanged(sender As Object, e As EventArgs)
            ' Logs XDayIndex, an index rather than a date, whereas DateTimesBox reacts to the same
            ' event by reading XDay.
            WriteLog($"XDayIndexChanged: {biorhythmView1.XDayIndex}")
        End Sub

        Private Sub biorhythmView1_XDayBorderColorChanged(sender As Object, e As EventArgs)
            WriteLog($"XDayBorderColorChanged: {biorhythmView1.XDayBorderColor}")
        End Sub

        Private Sub biorhythmView1_XDayBorderWidthChanged(sender As Object, e As EventArgs)
            WriteLog($"XDayBorderWidthChanged: {biorhythmView1.XDayBorderWidth}")
        End Sub

        Private Sub biorhythmView1_AreDayNumbersVisibleChanged(sender As Object, e As EventArgs)
            WriteLog($"AreDayNumbersVisibleChanged: {biorhythmView1.AreDayNumbersVisible}")
        End Sub

        Private Sub biorhythmView1_DayNumbersPositionChanged(sender As Object, e As EventArgs)
            WriteLog($"DayNumbersPositionChanged: {biorhythmView1.DayNumbersPosition}")
        End Sub

        Private Sub biorhythmView1_WeekDaysVisibleChanged(sender As Object, e As EventArgs)
            ' The event is named WeekDaysVisibleChanged, but the value shown comes from the
            ' AreWeekDaysVisible property.
            WriteLog($"WeekDaysVisibleChanged: {biorhythmView1.AreWeekDaysVisible}")
        End Sub

        Private Sub biorhythmView1_WeekDaysPositionChanged(sender As Object, e As EventArgs)
            WriteLog($"WeekDaysPositionChanged: {biorhythmView1.WeekDaysPosition}")
        End Sub

        Private Sub biorhythmView1_TotalDaysChanged(sender As Object, e As EventArgs)
            WriteLog($"TotalDaysChanged: {biorhythmView1.TotalDays}")
        End Sub

        Private Sub biorhythmView1_TodayBackColorChanged(sender As Object, e As EventArgs)
            WriteLog($"TodayBackColorChanged: {biorhythmView1.TodayBackColor}")
        End Sub

        #End Region

        ''' <summary>
        ''' Calls arriving on a thread other than the one that created the TextBox are marshalled to
        ''' that thread, since Windows Forms does not allow touching the TextBox from another thread.
        ''' </summary>
        Private Sub WriteLog(text As String)
            ' InvokeRequired is true only off the thread that created the control. The queued call
            ' re-enters WriteLog on that thread, where InvokeRequired is false and the text is
            ' appended.
            If InvokeRequired Then
                ' BeginInvoke does not wait, so the raising thread continues at once, and lines
                ' queued this way appear in the order they were posted.
                BeginInvoke(New WriteLogDelegate(AddressOf WriteLog), text)
                Return
            End If

            ' AppendText adds at the end of the box and the CRLF ends each entry, so every event
            ' takes its own line, for example "BorderWidthChanged: 3".
            textBoxEvent.AppendText(text + vbCrLf)
        End Sub
    End Class
End Namespace
