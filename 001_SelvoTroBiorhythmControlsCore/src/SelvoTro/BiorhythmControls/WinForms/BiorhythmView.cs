/*
 * Windows Forms user control that fronts a presenter. The constructor builds the drawing chain and
 * attaches the control to a new presenter. After that, each chart property reads and writes
 * through Presenter, and the control stores none of those values itself. Paint, mouse and key
 * notifications reach the presenter only after the base class has handled them. The public Raise
 * methods turn outside calls into the control's own change events, with the control as sender.
 */
namespace SelvoTro.BiorhythmControls.WinForms
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using Core;
    using Core.BiorhythmModel;
    using Core.Painting;
    using Core.PaintDataCalculation;
    using Presenters;

    /// <summary>
    /// The biorhythm chart control. Its presenter holds the chart's state and draws it; the control
    /// hands on its paint, mouse and key events and raises the presenter's change events.
    /// </summary>
    public class BiorhythmView : UserControl, IBiorhythmView
    {
        public BiorhythmView()
        {
            // The names are listed Sunday first, which is the order of the DayOfWeek values that
            // the label calculator passes in.
            var weekDayNameProvider = new WeekDayNameProvider(new[] { "Su", "Mo", "Tu", "We", "Th", "Fr", "Sa" });
            // The chain is built from the inside out: the weekday names feed the paint data
            // calculator, which feeds the painter handed to the presenter.
            var presenter = new BiorhythmPresenter(new BiorhythmViewPainter(new PaintDataCalculator(weekDayNameProvider)));
            presenter.View = this;
        }

        /// <summary>
        /// Every forwarding property, the paint handler and the input handlers dereference this, so
        /// it must hold a presenter before any of them runs.
        /// </summary>
        public BiorhythmPresenter Presenter { get; set; }

        /// <summary>
        /// Exposes the protected DoubleBuffered setting, so a caller can switch on off-screen
        /// drawing and cut flicker when the chart repaints.
        /// </summary>
        public bool IsDoubleBuffered
        {
            get { return DoubleBuffered; }
            set { DoubleBuffered = value; }
        }

        /// <summary>
        /// Invalidate only marks the control for repainting, and Windows Forms calls OnPaint later.
        /// Several Repaint calls before the next paint therefore produce one redraw.
        /// </summary>
        public void Repaint()
        {
            Invalidate();
        }

        #region Presenter Properties

        /// <summary>
        /// Each property in this region only forwards to the presenter. The control adds no checks
        /// or state of its own, so what a set does is whatever the presenter does.
        /// </summary>
        public bool IsBorderVisible
        {
            get { return Presenter.IsBorderVisible; }
            set { Presenter.IsBorderVisible = value; }
        }

        public Color BorderColor
        {
            get { return Presenter.BorderColor; }
            set { Presenter.BorderColor = value; }
        }

        public int BorderWidth
        {
            get { return Presenter.BorderWidth; }
            set { Presenter.BorderWidth = value; }
        }

        public bool IsGridVisible
        {
            get { return Presenter.IsGridVisible; }
            set { Presenter.IsGridVisible = value; }
        }

        public Color GridColor
        {
            get { return Presenter.GridColor; }
            set { Presenter.GridColor = value; }
        }

        public DateTime FirstDay
        {
            get { return Presenter.FirstDay; }
            set { Presenter.FirstDay = value; }
        }

        public DateTime LastDay
        {
            get { return Presenter.LastDay; }
            set { Presenter.LastDay = value; }
        }

        public DateTime XDay
        {
            get { return Presenter.XDay; }
            set { Presenter.XDay = value; }
        }

        public bool AreDayNumbersVisible
        {
            get { return Presenter.AreDayNumbersVisible; }
            set { Presenter.AreDayNumbersVisible = value; }
        }

        public DayLabelPosition DayNumbersPosition
        {
            get { return Presenter.DayNumbersPosition; }
            set { Presenter.DayNumbersPosition = value; }
        }

        public bool AreWeekDaysVisible
        {
            get { return Presenter.AreWeekDaysVisible; }
            set { Presenter.AreWeekDaysVisible = value; }
        }

        public DayLabelPosition WeekDaysPosition
        {
            get { return Presenter.WeekDaysPosition; }
            set { Presenter.WeekDaysPosition = value; }
        }

        public bool AreSundaysEmphasized
        {
            get { return Presenter.AreSundaysEmphasized; }
            set { Presenter.AreSundaysEmphasized = value; }
        }

        public Color SundaysColor
        {
            get { return Presenter.SundaysColor; }
            set { Presenter.SundaysColor = value; }
        }

        public Font SundaysFont
        {
            get { return Presenter.SundaysFont; }
            set { Presenter.SundaysFont = value; }
        }

        public bool UseAntiAlias
        {
            get { return Presenter.UseAntiAlias; }
            set { Presenter.UseAntiAlias = value; }
        }

        public int TotalDays
        {
            get { return Presenter.TotalDays; }
            set { Presenter.TotalDays = value; }
        }

        public Color TodayBackColor
        {
            get { return Presenter.TodayBackColor; }
            set { Presenter.TodayBackColor = value; }
        }

        public int XDayIndex
        {
            get { return Presenter.XDayIndex; }
            set { Presenter.XDayIndex = value; }
        }

        public bool IsXDayVisible
        {
            get { return Presenter.IsXDayVisible; }
            set { Presenter.IsXDayVisible = value; }
        }

        public Color XDayBorderColor
        {
            get { return Presenter.XDayBorderColor; }
            set { Presenter.XDayBorderColor = value; }
        }

        public int XDayBorderWidth
        {
            get { return Presenter.XDayBorderWidth; }
            set { Presenter.XDayBorderWidth = value; }
        }

        /// <summary>
        /// Setting this replaces the whole list object the presenter holds. Later edits to a list
        /// raise that list's own item events.
        /// </summary>
        public BiorhythmShapeList BiorhythmShapes
        {
            get { return Presenter.BiorhythmShapes; }
            set { Presenter.BiorhythmShapes = value; }
        }

        #endregion Presenter Properties

        #region Events

        /// <summary>
        /// Each event below is paired with a public Raise method. Nothing inside this class calls
        /// those methods, so the events fire only when code outside the control invokes them.
        /// </summary>
        public event EventHandler IsBorderVisibleChanged;

        public void RaiseBorderVisibleChanged(EventArgs e)
        {
            Raise(IsBorderVisibleChanged, e);
        }

        public event EventHandler BorderColorChanged;

        public void RaiseBorderColorChanged(EventArgs e)
        {
            Raise(BorderColorChanged, e);
        }

        public event EventHandler BorderWidthChanged;

        public void RaiseBorderWidthChanged(EventArgs e)
        {
            Raise(BorderWidthChanged, e);
        }

        public event EventHandler IsGridVisibleChanged;

        public void RaiseGridVisibleChanged(EventArgs e)
        {
            Raise(IsGridVisibleChanged, e);
        }

        public event EventHandler GridColorChanged;

        public void RaiseGridColorChanged(EventArgs e)
        {
            Raise(GridColorChanged, e);
        }

        public event EventHandler FirstDayChanged;

        public void RaiseFirstDayChanged(EventArgs e)
        {
            Raise(FirstDayChanged, e);
        }

        public event EventHandler AreDayNumbersVisibleChanged;

        public void RaiseAreDayNumbersVisibleChanged(EventArgs e)
        {
            Raise(AreDayNumbersVisibleChanged, e);
        }

        public event EventHandler DayNumbersPositionChanged;

        public void RaiseDayNumbersPositionChanged(EventArgs e)
        {
            Raise(DayNumbersPositionChanged, e);
        }

        public event EventHandler WeekDaysVisibleChanged;

        public void RaiseWeekDaysVisibleChanged(EventArgs e)
        {
            Raise(WeekDaysVisibleChanged, e);
        }

        public event EventHandler WeekDaysPositionChanged;

        public void RaiseWeekDaysPositionChanged(EventArgs e)
        {
            Raise(WeekDaysPositionChanged, e);
        }

        public event EventHandler AreSundaysEmphasizedChanged;

        public void RaiseAreSundaysEmphasizedChanged(EventArgs e)
        {
            Raise(AreSundaysEmphasizedChanged, e);
        }

        public event EventHandler SundaysColorChanged;

        public void RaiseSundaysColorChanged(EventArgs e)
        {
            Raise(SundaysColorChanged, e);
        }

        public event EventHandler SundaysFontChanged;

        public void RaiseSundaysFontChanged(EventArgs e)
        {
            Raise(SundaysFontChanged, e);
        }

        public event EventHandler UseAntiAliasChanged;

        public void RaiseUseAntiAliasChanged(EventArgs e)
        {
            Raise(UseAntiAliasChanged, e);
        }

        public event EventHandler TotalDaysChanged;

        public void RaiseTotalDaysChanged(EventArgs e)
        {
            Raise(TotalDaysChanged, e);
        }

        public event EventHandler TodayBackColorChanged;

        public void RaiseTodayBackColorChanged(EventArgs e)
        {
            Raise(TodayBackColorChanged, e);
        }

        public event EventHandler XDayIndexChanged;

        public void RaiseXDayIndexChanged(EventArgs e)
        {
            Raise(XDayIndexChanged, e);
        }

        public event EventHandler IsXDayVisibleChanged;

        public void RaiseIsXDayVisibleChanged(EventArgs e)
        {
            Raise(IsXDayVisibleChanged, e);
        }

        public event EventHandler XDayBorderColorChanged;

        public void RaiseXDayBorderColorChanged(EventArgs e)
        {
            Raise(XDayBorderColorChanged, e);
        }

        public event EventHandler XDayBorderWidthChanged;

        public void RaiseXDayBorderWidthChanged(EventArgs e)
        {
            Raise(XDayBorderWidthChanged, e);
        }

        /// <summary>
        /// The per-shape events carry typed arguments and go through the generic Raise overload,
        /// which passes those arguments along unchanged.
        /// </summary>
        public event EventHandler<ChartBiorhythmChangedEventArgs> ChartBiorhythmChanged;

        public void RaiseChartBiorhythmChanged(ChartBiorhythmChangedEventArgs e)
        {
            Raise(ChartBiorhythmChanged, e);
        }

        public event EventHandler<ChartBirthdayChangedEventArgs> ChartBirthdayChanged;

        public void RaiseChartBirthdayChanged(ChartBirthdayChangedEventArgs e)
        {
            Raise(ChartBirthdayChanged, e);
        }

        public event EventHandler<ChartColorChangedEventArgs> ChartColorChanged;

        public void RaiseChartColorChanged(ChartColorChangedEventArgs e)
        {
            Raise(ChartColorChanged, e);
        }

        public event EventHandler<ChartVisibilityChangedEventArgs> ChartVisibilityChanged;

        public void RaiseChartVisibilityChanged(ChartVisibilityChangedEventArgs e)
        {
            Raise(ChartVisibilityChanged, e);
        }

        public event EventHandler<ChartLineWidthChangedEventArgs> ChartLineWidthChanged;

        public void RaiseChartLineWidthChanged(ChartLineWidthChangedEventArgs e)
        {
            Raise(ChartLineWidthChanged, e);
        }

        public event EventHandler<ChartLineStyleChangedEventArgs> ChartLineStyleChanged;

        public void RaiseChartLineStyleChanged(ChartLineStyleChangedEventArgs e)
        {
            Raise(ChartLineStyleChanged, e);
        }

        /// <summary>
        /// The event's delegate is passed by value, so the null test and the call use one snapshot
        /// even if a handler is removed in between. With no subscribers the field is null and
        /// nothing fires.
        /// </summary>
        private void Raise(EventHandler handler, EventArgs e)
        {
            if (handler != null)
                handler(this, e);
        }

        /// <summary>
        /// Works like the non-generic overload, for events declared with EventHandler&lt;T&gt;.
        /// </summary>
        private void Raise<T>(EventHandler<T> handler, T e) where T : EventArgs
        {
            if (handler != null)
                handler(this, e);
        }

        #endregion Events

        #region Painting and Input

        /// <summary>
        /// base.OnPaint first raises the Paint event for outside subscribers. The presenter then
        /// draws on the same Graphics, which is valid only during this call.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Presenter.PaintWasRequested(e.Graphics);
        }

        /// <summary>
        /// Each input override calls the base method first, so the control's public mouse and key
        /// events reach their subscribers before the presenter reacts.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Presenter.MouseWasPressed(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            Presenter.MouseWasMoved(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            Presenter.MouseWasReleased(e);
        }

        /// <summary>
        /// Key events arrive only while the control has focus, so the presenter's keyboard handling
        /// depends on the control being focused.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            Presenter.KeyWasPressed(e);
        }

        protected override void OnKeyUp(KeyEventArgs e)
        {
            base.OnKeyUp(e);
            Presenter.KeyReleased(e);
        }

        #endregion Painting and Input
    }
}
