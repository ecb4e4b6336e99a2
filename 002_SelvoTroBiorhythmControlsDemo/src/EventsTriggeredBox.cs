/*
 * Logs each change that the attached biorhythm view reports into a read-only multiline text box,
 * one line per event. Assigning the BiorhythmView property detaches every handler from the
 * previous view and attaches the same set to the new one, so only one view feeds the log at a
 * time. Each handler builds a line from the event name plus either the view's current property
 * value or the data carried in the event arguments. It then hands the text to WriteLog, which
 * moves the call onto the thread that owns the text box before appending.
 */
using System;
using System.Windows.Forms;
using SelvoTro.BiorhythmControls.Core.BiorhythmModel;
using SelvoTro.BiorhythmControls.WinForms;

namespace SelvoTro.BiorhythmControls.Demo
{
    public partial class EventsTriggeredBox : UserControl
    {
        /// <summary>
        /// This setter is the only caller of SubscribeToEvents and UnsubscribeFromEvents. Assigning
        /// the same view again unsubscribes and then resubscribes it, so its handlers are never
        /// attached twice. Assigning null just detaches from the old view.
        /// </summary>
        public BiorhythmView BiorhythmView
        {
            get { return biorhythmView1; }
            set
            {
                // Detach first, while biorhythmView1 still refers to the old view. Overwriting the
                // field before this step would leave the old view's handlers attached, and they
                // would keep writing into this log.
                if (biorhythmView1 != null)
                    UnsubscribeFromEvents();

                biorhythmView1 = value;

                // With null, the box has no source and stays as it is; entries already written
                // remain in the text box.
                if (biorhythmView1 != null)
                    SubscribeToEvents();
            }
        }

        public EventsTriggeredBox()
        {
            // InitializeComponent builds only the group box and text box and never assigns
            // biorhythmView1, so the field stays null and nothing is logged until BiorhythmView is
            // set.
            InitializeComponent();
        }

        /// <summary>
        /// Requires biorhythmView1 to be non-null, which the setter checks. The Font, BackColor and
        /// ForeColor subscriptions cast to Control so they bind to the events declared on Control
        /// itself, not to any member of the same name that BiorhythmView may declare.
        /// </summary>
        private void SubscribeToEvents()
        {
            biorhythmView1.FirstDayChanged += biorhythmView1_FirstDayChanged;
            biorhythmView1.ChartBiorhythmChanged += biorhythmView1_ChartBiorhythmChanged;
            biorhythmView1.ChartBirthdayChanged += biorhythmView1_ChartBirthdayChanged;
            biorhythmView1.ChartVisibilityChanged += biorhythmView1_ChartVisibilityChanged;
            biorhythmView1.ChartColorChanged += biorhythmView1_ChartColorChanged;
            biorhythmView1.ChartLineStyleChanged += biorhythmView1_ChartLineStyleChanged;
            biorhythmView1.ChartLineWidthChanged += biorhythmView1_ChartLineWidthChanged;
            biorhythmView1.IsBorderVisibleChanged += biorhythmView1_IsBorderVisibleChanged;
            biorhythmView1.BorderColorChanged += biorhythmView1_BorderColorChanged;
            biorhythmView1.BorderWidthChanged += biorhythmView1_BorderWidthChanged;
            ((Control)biorhythmView1).FontChanged += biorhythmView1_FontChanged;
            ((Control)biorhythmView1).BackColorChanged += biorhythmView1_BackColorChanged;
            ((Control)biorhythmView1).ForeColorChanged += biorhythmView1_ForeColorChanged;
            biorhythmView1.IsGridVisibleChanged += biorhythmView1_IsGridVisibleChanged;
            biorhythmView1.GridColorChanged += biorhythmView1_GridColorChanged;
            biorhythmView1.AreSundaysEmphasizedChanged += biorhythmView1_AreSundaysEmphasizedChanged;
            biorhythmView1.SundaysColorChanged += biorhythmView1_SundaysColorChanged;
            biorhythmView1.SundaysFontChanged += biorhythmView1_SundaysFontChanged;
            biorhythmView1.IsXDayVisibleChanged += biorhythmView1_IsXDayVisibleChanged;
            biorhythmView1.XDayIndexChanged += biorhythmView1_XDayIndexChanged;
            biorhythmView1.XDayBorderColorChanged += biorhythmView1_XDayBorderColorChanged;
            biorhythmView1.XDayBorderWidthChanged += biorhythmView1_XDayBorderWidthChanged;
            biorhythmView1.AreDayNumbersVisibleChanged += biorhythmView1_AreDayNumbersVisibleChanged;
            biorhythmView1.DayNumbersPositionChanged += biorhythmView1_DayNumbersPositionChanged;
            biorhythmView1.WeekDaysVisibleChanged += biorhythmView1_WeekDaysVisibleChanged;
            biorhythmView1.WeekDaysPositionChanged += biorhythmView1_WeekDaysPositionChanged;
            biorhythmView1.TotalDaysChanged += biorhythmView1_TotalDaysChanged;
            biorhythmView1.TodayBackColorChanged += biorhythmView1_TodayBackColorChanged;
        }

        /// <summary>
        /// Mirror image of SubscribeToEvents. Each -= must name the same event and handler as its
        /// +=, including the casts to Control, or the old view keeps calling into this box after a
        /// switch.
        /// </summary>
        private void UnsubscribeFromEvents()
        {
            biorhythmView1.FirstDayChanged -= biorhythmView1_FirstDayChanged;
            biorhythmView1.ChartBiorhythmChanged -= biorhythmView1_ChartBiorhythmChanged;
            biorhythmView1.ChartBirthdayChanged -= biorhythmView1_ChartBirthdayChanged;
            biorhythmView1.ChartVisibilityChanged -= biorhythmView1_ChartVisibilityChanged;
            biorhythmView1.ChartColorChanged -= biorhythmView1_ChartColorChanged;
            biorhythmView1.ChartLineStyleChanged -= biorhythmView1_ChartLineStyleChanged;
            biorhythmView1.ChartLineWidthChanged -= biorhythmView1_ChartLineWidthChanged;
            biorhythmView1.IsBorderVisibleChanged -= biorhythmView1_IsBorderVisibleChanged;
            biorhythmView1.BorderColorChanged -= biorhythmView1_BorderColorChanged;
            biorhythmView1.BorderWidthChanged -= biorhythmView1_BorderWidthChanged;
            ((Control)biorhythmView1).FontChanged -= biorhythmView1_FontChanged;
            ((Control)biorhythmView1).BackColorChanged -= biorhythmView1_BackColorChanged;
            ((Control)biorhythmView1).ForeColorChanged -= biorhythmView1_ForeColorChanged;
            biorhythmView1.IsGridVisibleChanged -= biorhythmView1_IsGridVisibleChanged;
            biorhythmView1.GridColorChanged -= biorhythmView1_GridColorChanged;
            biorhythmView1.AreSundaysEmphasizedChanged -= biorhythmView1_AreSundaysEmphasizedChanged;
            biorhythmView1.SundaysColorChanged -= biorhythmView1_SundaysColorChanged;
            biorhythmView1.SundaysFontChanged -= biorhythmView1_SundaysFontChanged;
            biorhythmView1.IsXDayVisibleChanged -= biorhythmView1_IsXDayVisibleChanged;
            biorhythmView1.XDayIndexChanged -= biorhythmView1_XDayIndexChanged;
            biorhythmView1.XDayBorderColorChanged -= biorhythmView1_XDayBorderColorChanged;
            biorhythmView1.XDayBorderWidthChanged -= biorhythmView1_XDayBorderWidthChanged;
            biorhythmView1.AreDayNumbersVisibleChanged -= biorhythmView1_AreDayNumbersVisibleChanged;
            biorhythmView1.DayNumbersPositionChanged -= biorhythmView1_DayNumbersPositionChanged;
            biorhythmView1.WeekDaysVisibleChanged -= biorhythmView1_WeekDaysVisibleChanged;
            biorhythmView1.WeekDaysPositionChanged -= biorhythmView1_WeekDaysPositionChanged;
            biorhythmView1.TotalDaysChanged -= biorhythmView1_TotalDaysChanged;
            biorhythmView1.TodayBackColorChanged -= biorhythmView1_TodayBackColorChanged;
        }

        /// <summary>
        /// Handlers whose events carry plain EventArgs read the value back from the view at the
        /// moment the event fires. The line therefore shows whatever the property holds then; for
        /// example, setting FirstDay logs "FirstDayChanged: " followed by the view's FirstDay
        /// formatted with ToString.
        /// </summary>
        private void biorhythmView1_FirstDayChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("FirstDayChanged: {0}", biorhythmView1.FirstDay));
        }

        /// <summary>
        /// Chart events carry their own arguments. The shape name says which chart changed, and the
        /// new value is taken from e rather than from the view. NewBiorhythm is dereferenced for
        /// its Name, so it must be non-null whenever this event is raised.
        /// </summary>
        private void biorhythmView1_ChartBiorhythmChanged(object sender, ChartBiorhythmChangedEventArgs e)
        {
            WriteLog(string.Format("ChartBirhythmChanged [{0}]: {1}", e.BiorhythmShapeName, e.NewBiorhythm.Name));
        }

        private void biorhythmView1_ChartBirthdayChanged(object sender, ChartBirthdayChangedEventArgs e)
        {
            WriteLog(string.Format("ChartBirthdayChanged [{0}]: {1}", e.BiorhythmShapeName, e.NewBirthday));
        }

        private void biorhythmView1_ChartVisibilityChanged(object sender, ChartVisibilityChangedEventArgs e)
        {
            WriteLog(string.Format("ChartVisibilityChanged [{0}]: {1}", e.BiorhythmShapeName, e.NewVisibility));
        }

        private void biorhythmView1_ChartColorChanged(object sender, ChartColorChangedEventArgs e)
        {
            WriteLog(string.Format("ChartColorChanged [{0}]: {1}", e.BiorhythmShapeName, e.NewColor));
        }

        private void biorhythmView1_ChartLineStyleChanged(object sender, ChartLineStyleChangedEventArgs e)
        {
            WriteLog(string.Format("ChartLineStyleChanged [{0}]: {1}", e.BiorhythmShapeName, e.NewLineStyle));
        }

        private void biorhythmView1_ChartLineWidthChanged(object sender, ChartLineWidthChangedEventArgs e)
        {
            WriteLog(string.Format("ChartLineWidthChanged [{0}]: {1}", e.BiorhythmShapeName, e.NewLineWidth));
        }

        private void biorhythmView1_IsBorderVisibleChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("IsBorderVisibleChanged: {0}", biorhythmView1.IsBorderVisible));
        }

        private void biorhythmView1_BorderColorChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("BorderColorChanged: {0}", biorhythmView1.BorderColor));
        }

        private void biorhythmView1_BorderWidthChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("BorderWidthChanged: {0}", biorhythmView1.BorderWidth));
        }

        /// <summary>
        /// Read through Control, matching the Control-level event this handler is attached to.
        /// </summary>
        private void biorhythmView1_FontChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("FontChanged: {0}", ((Control)biorhythmView1).Font));
        }

        private void biorhythmView1_BackColorChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("BackColorChanged: {0}", ((Control)biorhythmView1).BackColor));
        }

        private void biorhythmView1_ForeColorChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("ForeColorChanged: {0}", ((Control)biorhythmView1).ForeColor));
        }

        private void biorhythmView1_IsGridVisibleChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("IsGridVisibleChanged: {0}", biorhythmView1.IsGridVisible));
        }

        private void biorhythmView1_GridColorChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("GridColorChanged: {0}", biorhythmView1.GridColor));
        }

        private void biorhythmView1_AreSundaysEmphasizedChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("AreSundaysEmphasizedChanged: {0}", biorhythmView1.AreSundaysEmphasized));
        }

        private void biorhythmView1_SundaysColorChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("SundaysColorChanged: {0}", biorhythmView1.SundaysColor));
        }

        private void biorhythmView1_SundaysFontChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("SundaysFontChanged: {0}", biorhythmView1.SundaysFont));
        }

        private void biorhythmView1_IsXDayVisibleChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("IsXDayVisibleChanged: {0}", biorhythmView1.IsXDayVisible));
        }

        private void biorhythmView1_XDayIndexChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("XDayIndexChanged: {0}", biorhythmView1.XDayIndex));
        }

        private void biorhythmView1_XDayBorderColorChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("XDayBorderColorChanged: {0}", biorhythmView1.XDayBorderColor));
        }

        private void biorhythmView1_XDayBorderWidthChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("XDayBorderWidthChanged: {0}", biorhythmView1.XDayBorderWidth));
        }

        private void biorhythmView1_AreDayNumbersVisibleChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("AreDayNumbersVisibleChanged: {0}", biorhythmView1.AreDayNumbersVisible));
        }

        private void biorhythmView1_DayNumbersPositionChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("DayNumbersPositionChanged: {0}", biorhythmView1.DayNumbersPosition));
        }

        /// <summary>
        /// The logged value comes from AreWeekDaysVisible, while the line keeps the event's name.
        /// </summary>
        private void biorhythmView1_WeekDaysVisibleChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("WeekDaysVisibleChanged: {0}", biorhythmView1.AreWeekDaysVisible));
        }

        private void biorhythmView1_WeekDaysPositionChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("WeekDaysPositionChanged: {0}", biorhythmView1.WeekDaysPosition));
        }

        private void biorhythmView1_TotalDaysChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("TotalDaysChanged: {0}", biorhythmView1.TotalDays));
        }

        private void biorhythmView1_TodayBackColorChanged(object sender, EventArgs e)
        {
            WriteLog(string.Format("TodayBackColorChanged: {0}", biorhythmView1.TodayBackColor));
        }

        /// <summary>
        /// Has the same signature as WriteLog, so WriteLog itself can be wrapped and passed to
        /// Invoke with the text as its only argument.
        /// </summary>
        private delegate void WriteLogDelegate(string text);

        /// <summary>
        /// May be called from any thread, since the view's events could be raised off the UI
        /// thread.
        /// </summary>
        private void WriteLog(string text)
        {
            // InvokeRequired is true when the caller is not on the thread that created the
            // control's handle. Invoke then runs WriteLog again on that thread and blocks until it
            // finishes. On that second pass InvokeRequired is false, so the append happens there.
            if (InvokeRequired)
            {
                Invoke(new WriteLogDelegate(WriteLog), text);
                // Returning here keeps the caller's thread from appending the same text a second
                // time, and from touching the text box directly.
                return;
            }

            // AppendText adds the line at the end and moves the caret there. The CR LF pair ends
            // each entry, so every event lands on its own line in the multiline box.
            textBoxEvent.AppendText(text + "\r\n");
        }
    }
}
