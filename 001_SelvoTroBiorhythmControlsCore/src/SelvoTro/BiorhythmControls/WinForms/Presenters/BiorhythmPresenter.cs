/*
 * Keeps the display settings of a biorhythm chart and turns them, along with mouse and key input,
 * into repaints and change notifications. Each setting setter drops unchanged values, stores the
 * new one, asks the view to repaint, then raises its changed event on the presenter and through
 * the matching Raise method of the view. A paint request copies all settings plus the view's font
 * and fore color into a RawPaintData, hands it to the IPainter, and overlays the average paint
 * time. The shape list and each shape in it are observed, so list or shape changes repaint and are
 * republished with the shape's name.
 */
namespace SelvoTro.BiorhythmControls.WinForms.Presenters
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Globalization;
    using System.Windows.Forms;
    using Core;
    using Core.BiorhythmModel;
    using Core.Painting;
    using Statistics;

    /// <summary>
    /// Construct with a painter, then assign View before touching any setting, painting or mouse
    /// press, since those all dereference the view.
    /// </summary>
    public class BiorhythmPresenter
    {
        /// <summary>
        /// Receives a fresh settings snapshot on every paint; set once by the constructor, which
        /// rejects null.
        /// </summary>
        private readonly IPainter painter;
        private IBiorhythmView view;

        /// <summary>
        /// True from a left or right press until a left or right release; while false, mouse moves
        /// are ignored.
        /// </summary>
        private bool moveChart;
        /// <summary>
        /// Pixel width of one day column, computed at press time and reused for the whole drag, so
        /// a resize during the drag does not change how far the cursor must travel per day.
        /// </summary>
        private float moveStepLength;
        /// <summary>
        /// Mirrors the Ctrl modifier from the latest key event; read on every move, so pressing or
        /// releasing Ctrl mid-drag switches between scrolling the dates and moving the XDay marker.
        /// </summary>
        private bool ctrlPressed;
        /// <summary>
        /// Column under the cursor when the last step was applied; each move is turned into a day
        /// difference against it.
        /// </summary>
        private int currentDayIndex;

        #region PropertyLabels / Getter, Setter

        /// <summary>
        /// Setting View also points the view back at this presenter and reapplies the default view
        /// settings; a null value throws at the back-reference assignment.
        /// </summary>
        public IBiorhythmView View
        {
            get { return view; }
            set
            {
                view = value;
                view.Presenter = this;

                InitializeViewWithDefaultValues();
            }
        }

        /// <summary>
        /// Gives the view double buffering, a white background, a 700 by 200 size and dim gray
        /// text, then installs an empty shape list. Because the list goes through the
        /// BiorhythmShapes setter, reassigning View detaches and drops any existing shapes and
        /// triggers a repaint.
        /// </summary>
        private void InitializeViewWithDefaultValues()
        {
            view.IsDoubleBuffered = true;
            view.BackColor = Color.White;
            view.Size = new Size(700, 200);
            view.ForeColor = Color.DimGray;

            BiorhythmShapes = new BiorhythmShapeList();
        }

        #endregion PropertyLabels / Getter, Setter

        #region PropertyLabels / PaintStatistics

        /// <summary>
        /// Fed by PaintWasRequested with the duration of each paint and read back by the overlay as
        /// an average.
        /// </summary>
        private readonly PaintStatistics paintStatistics = new PaintStatistics();

        #endregion PropertyLabels / PaintStatistics

        #region PropertyLabels / Border Properties

        #region IsBorderVisible

        public const bool DefaultIsBorderVisible = true;

        private bool isBorderVisible = DefaultIsBorderVisible;

        /// <summary>
        /// Like every setting setter here, an equal value returns before the repaint and before the
        /// event; a new value is stored first, so the repaint and the event handlers see it.
        /// </summary>
        public bool IsBorderVisible
        {
            get { return isBorderVisible; }
            set
            {
                if (value == isBorderVisible)
                    return;

                isBorderVisible = value;
                view.Repaint();

                OnIsBorderVisibleChanged(EventArgs.Empty);
            }
        }

        public event EventHandler IsBorderVisibleChanged;

        /// <summary>
        /// Raises the presenter event first and then forwards the same args to the view, so
        /// handlers attached on either side are notified.
        /// </summary>
        protected virtual void OnIsBorderVisibleChanged(EventArgs e)
        {
            if (IsBorderVisibleChanged != null)
                IsBorderVisibleChanged(this, e);

            view.RaiseBorderVisibleChanged(e);
        }

        #endregion IsBorderVisible

        #region BorderColor

        public const string DefaultBorderColor = "Black";

        /// <summary>
        /// Color.FromName resolves the string constant once, when the presenter is created.
        /// </summary>
        private Color borderColor = Color.FromName(DefaultBorderColor);

        /// <summary>
        /// Color equality also compares how the color was named, so a named color and an ARGB color
        /// with the same components count as different and still repaint and raise the event.
        /// </summary>
        public Color BorderColor
        {
            get { return borderColor; }
            set
            {
                if (value.Equals(borderColor))
                    return;

                borderColor = value;
                view.Repaint();

                OnBorderColorChanged(EventArgs.Empty);
            }
        }

        public event EventHandler BorderColorChanged;

        protected virtual void OnBorderColorChanged(EventArgs e)
        {
            if (BorderColorChanged != null)
                BorderColorChanged(this, e);

            view.RaiseBorderColorChanged(e);
        }

        #endregion BorderColor

        #region BorderWidth

        public const int DefaultBorderWidth = 1;

        private int borderWidth = DefaultBorderWidth;

        /// <summary>
        /// Any integer is stored as given; besides being painted, the width offsets the day columns
        /// that MouseWasPressed and MouseWasMoved compute.
        /// </summary>
        public int BorderWidth
        {
            get { return borderWidth; }
            set
            {
                if (borderWidth == value)
                    return;

                borderWidth = value;
                view.Repaint();

                OnBorderWidthChanged(EventArgs.Empty);
            }
        }

        public event EventHandler BorderWidthChanged;

        protected virtual void OnBorderWidthChanged(EventArgs e)
        {
            if (BorderWidthChanged != null)
                BorderWidthChanged(this, e);

            view.RaiseBorderWidthChanged(e);
        }

        #endregion BorderWidth

        #endregion PropertyLabels / Border Properties

        #region PropertyLabels / Grid Line Properties

        #region IsGridVisible

        public const bool DefaultIsGridVisible = true;

        private bool isGridVisible = DefaultIsGridVisible;

        /// <summary>
        /// The grid settings only reach painting through the snapshot built in CreateRawPaintData.
        /// </summary>
        public bool IsGridVisible
        {
            get { return isGridVisible; }
            set
            {
                if (value == isGridVisible)
                    return;

                isGridVisible = value;
                view.Repaint();

                OnIsGridVisibleChanged(EventArgs.Empty);
            }
        }

        public event EventHandler IsGridVisibleChanged;

        protected virtual void OnIsGridVisibleChanged(EventArgs e)
        {
            if (IsGridVisibleChanged != null)
                IsGridVisibleChanged(this, e);

            view.RaiseGridVisibleChanged(e);
        }

        #endregion IsGridVisible

        #region GridColor

        public const string DefaultGridColor = "LightGray";

        private Color gridColor = Color.FromName(DefaultGridColor);

        public Color GridColor
        {
            get { return gridColor; }
            set
            {
                if (value.Equals(gridColor))
                    return;

                gridColor = value;
                view.Repaint();

                OnGridColorChanged(EventArgs.Empty);
            }
        }

        public event EventHandler GridColorChanged;

        protected virtual void OnGridColorChanged(EventArgs e)
        {
            if (GridColorChanged != null)
                GridColorChanged(this, e);

            view.RaiseGridColorChanged(e);
        }

        #endregion GridColor

        #endregion PropertyLabels / Grid Line Properties

        #region PropertyLabels / ChartInterval

        /// <summary>
        /// Starts DefaultXDayIndex days before today, so with the default index of 9 today falls on
        /// the XDay marker, the tenth column.
        /// </summary>
        private DateTime firstDay = DateTime.Today.AddDays(-DefaultXDayIndex);

        public DateTime FirstDay
        {
            get { return firstDay; }
            set
            {
                // Only the date part is kept, so assigning another time on the same date changes
                // nothing and raises no event.
                DateTime newFirstDay = value.Date;

                if (newFirstDay.Equals(firstDay))
                    return;

                firstDay = newFirstDay;
                view.Repaint();

                OnFirstDayChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler FirstDayChanged;

        protected virtual void OnFirstDayChanged(EventArgs e)
        {
            if (FirstDayChanged != null)
                FirstDayChanged(this, e);

            view.RaiseFirstDayChanged(e);
        }

        /// <summary>
        /// Derived, not stored: firstDay plus totalDays minus one, e.g. firstDay on the 1st with 30
        /// days gives the 30th. Setting it moves firstDay back by totalDays minus one and raises
        /// FirstDayChanged; TotalDays stays as it is.
        /// </summary>
        public DateTime LastDay
        {
            get { return firstDay.AddDays(totalDays - 1); }
            set
            {
                DateTime newFirstDay = value.Date.AddDays(-(totalDays - 1));

                if (newFirstDay.Equals(firstDay))
                    return;

                firstDay = newFirstDay;
                view.Repaint();

                OnFirstDayChanged(EventArgs.Empty);
            }
        }

        /// <summary>
        /// The date under the marker column, derived from firstDay. Setting it moves the whole
        /// window so the given date lands on the current index; with index 9, setting the 20th
        /// makes firstDay the 11th while XDayIndex stays 9.
        /// </summary>
        public DateTime XDay
        {
            get { return firstDay.AddDays(xDayIndex); }
            set
            {
                DateTime newFirstDay = value.Date.AddDays(-xDayIndex);

                if (newFirstDay.Equals(firstDay))
                    return;

                firstDay = newFirstDay;
                view.Repaint();

                OnFirstDayChanged(EventArgs.Empty);
            }
        }

        #endregion

        #region PropertyLabels / DayNumbers

        #region AreDayNumbersVisible

        public const bool DefaultAreDayNumbersVisible = true;

        private bool areDayNumbersVisible = DefaultAreDayNumbersVisible;

        public bool AreDayNumbersVisible
        {
            get { return areDayNumbersVisible; }
            set
            {
                if (value == areDayNumbersVisible)
                    return;

                areDayNumbersVisible = value;
                view.Repaint();

                OnAreDayNumbersVisibleChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler AreDayNumbersVisibleChanged;

        protected virtual void OnAreDayNumbersVisibleChanged(EventArgs e)
        {
            if (AreDayNumbersVisibleChanged != null)
                AreDayNumbersVisibleChanged(this, e);

            view.RaiseAreDayNumbersVisibleChanged(e);
        }

        #endregion AreDayNumbersVisible

        #region DayNumbersPosition

        public const string DefaultDayNumbersPosition = "BelowMiddle";

        /// <summary>
        /// Enum.Parse runs once per presenter; a constant naming no DayLabelPosition member would
        /// throw while the presenter is being constructed.
        /// </summary>
        private DayLabelPosition dayNumbersPosition = (DayLabelPosition)Enum.Parse(typeof(DayLabelPosition), DefaultDayNumbersPosition);

        public DayLabelPosition DayNumbersPosition
        {
            get { return dayNumbersPosition; }
            set
            {
                if (value == dayNumbersPosition)
                    return;

                dayNumbersPosition = value;
                view.Repaint();

                OnDayNumbersPositionChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler DayNumbersPositionChanged;

        protected virtual void OnDayNumbersPositionChanged(EventArgs e)
        {
            if (DayNumbersPositionChanged != null)
                DayNumbersPositionChanged(this, e);

            view.RaiseDayNumbersPositionChanged(e);
        }

        #endregion DayNumbersPosition

        #endregion PropertyLabels / DayNumbers

        #region PropertyLabels / WeekDays

        #region AreWeekDaysVisible

        public const bool DefaultAreWeekDaysVisible = false;

        private bool areWeekDaysVisible = DefaultAreWeekDaysVisible;

        public bool AreWeekDaysVisible
        {
            get { return areWeekDaysVisible; }
            set
            {
                if (value == areWeekDaysVisible)
                    return;

                areWeekDaysVisible = value;
                view.Repaint();

                OnWeekDaysVisibleChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler WeekDaysVisibleChanged;

        protected virtual void OnWeekDaysVisibleChanged(EventArgs e)
        {
            if (WeekDaysVisibleChanged != null)
                WeekDaysVisibleChanged(this, e);

            view.RaiseWeekDaysVisibleChanged(e);
        }

        #endregion AreWeekDaysVisible

        #region WeekDaysPosition

        public const string DefaultWeekDaysPosition = "BelowMiddle";

        private DayLabelPosition weekDaysPosition = (DayLabelPosition)Enum.Parse(typeof(DayLabelPosition), DefaultWeekDaysPosition);

        public DayLabelPosition WeekDaysPosition
        {
            get { return weekDaysPosition; }
            set
            {
                if (value == weekDaysPosition)
                    return;

                weekDaysPosition = value;
                view.Repaint();

                OnWeekDaysPositionChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler WeekDaysPositionChanged;

        protected virtual void OnWeekDaysPositionChanged(EventArgs e)
        {
            if (WeekDaysPositionChanged != null)
                WeekDaysPositionChanged(this, e);

            view.RaiseWeekDaysPositionChanged(e);
        }

        #endregion WeekDaysPosition

        #endregion PropertyLabels / WeekDays

        #region PropertyLabels / Sundays

        #region AreSundaysEmphasized

        public const bool DefaultAreSundaysEmphasized = true;

        private bool areSundaysEmphasized = DefaultAreSundaysEmphasized;

        public bool AreSundaysEmphasized
        {
            get { return areSundaysEmphasized; }
            set
            {
                if (value == areSundaysEmphasized)
                    return;

                areSundaysEmphasized = value;
                view.Repaint();

                OnAreSundaysEmphasizedChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler AreSundaysEmphasizedChanged;

        protected virtual void OnAreSundaysEmphasizedChanged(EventArgs e)
        {
            if (AreSundaysEmphasizedChanged != null)
                AreSundaysEmphasizedChanged(this, e);

            view.RaiseAreSundaysEmphasizedChanged(e);
        }

        #endregion AreSundaysEmphasized

        #region SundaysColor

        public const string DefaultSundaysColor = "OrangeRed";

        private Color sundaysColor = Color.FromName(DefaultSundaysColor);

        public Color SundaysColor
        {
            get { return sundaysColor; }
            set
            {
                if (value.Equals(sundaysColor))
                    return;

                sundaysColor = value;
                view.Repaint();

                OnSundaysColorChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler SundaysColorChanged;

        protected virtual void OnSundaysColorChanged(EventArgs e)
        {
            if (SundaysColorChanged != null)
                SundaysColorChanged(this, e);

            view.RaiseSundaysColorChanged(e);
        }

        #endregion SundaysColor

        #region SundaysFont

        public const string DefaultSundaysFont = "Microsoft Sans Serif; 8.25pt; style=Bold";

        /// <summary>
        /// Built from the string constant through the Font type converter, parsing with the
        /// invariant culture rather than the current one.
        /// </summary>
        private Font sundaysFont = (Font)TypeDescriptor.GetConverter(typeof(Font)).ConvertFromString(null, CultureInfo.InvariantCulture, DefaultSundaysFont);

        public Font SundaysFont
        {
            get { return sundaysFont; }
            set
            {
                // value.Equals dereferences the new font, so the setter needs a non-null font.
                if (value.Equals(sundaysFont))
                    return;

                sundaysFont = value;
                view.Repaint();

                OnSundaysFontChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler SundaysFontChanged;

        protected virtual void OnSundaysFontChanged(EventArgs e)
        {
            if (SundaysFontChanged != null)
                SundaysFontChanged(this, e);

            view.RaiseSundaysFontChanged(e);
        }

        #endregion SundaysFont

        #endregion PropertyLabels / Sundays

        #region PropertyLabels / General Properties

        public const bool DefaultUseAntialias = true;

        private bool useAntiAlias = DefaultUseAntialias;

        /// <summary>
        /// PaintTo decides antialiasing from view.UseAntiAlias, not from this field, so the setting
        /// affects painting through what the view returns.
        /// </summary>
        public bool UseAntiAlias
        {
            get { return useAntiAlias; }
            set
            {
                if (value == useAntiAlias)
                    return;

                useAntiAlias = value;
                view.Repaint();

                OnUseAntiAliasChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler UseAntiAliasChanged;

        protected virtual void OnUseAntiAliasChanged(EventArgs e)
        {
            if (UseAntiAliasChanged != null)
                UseAntiAliasChanged(this, e);

            view.RaiseUseAntiAliasChanged(e);
        }

        #endregion PropertyLabels / General

        #region PropertyLabels / Days

        #region TotalDays

        public const int DefaultTotalDays = 30;

        private int totalDays = DefaultTotalDays;

        public int TotalDays
        {
            get { return totalDays; }
            set
            {
                // Values below 3 are dropped without notice, so totalDays is always at least 3,
                // which keeps the column width in MouseWasPressed from dividing by zero.
                if (value == totalDays || value < 3)
                    return;

                totalDays = value;

                // Keeps the marker inside the shorter range, e.g. index 9 with TotalDays set to 5
                // becomes 4. This clamp raises no XDayIndexChanged, and the resulting shift of
                // XDay and LastDay raises no FirstDayChanged.
                if (xDayIndex >= totalDays)
                {
                    xDayIndex = totalDays - 1;
                }

                view.Repaint();

                OnTotalDaysChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler TotalDaysChanged;

        protected virtual void OnTotalDaysChanged(EventArgs e)
        {
            if (TotalDaysChanged != null)
                TotalDaysChanged(this, e);

            view.RaiseTotalDaysChanged(e);
        }

        #endregion TotalDays

        #region TodayBackColor

        public const string DefaultTodayBackcolor = "Moccasin";

        private Color todayBackColor = Color.FromName(DefaultTodayBackcolor);

        public Color TodayBackColor
        {
            get { return todayBackColor; }
            set
            {
                if (value.Equals(todayBackColor))
                    return;

                todayBackColor = value;
                view.Repaint();

                OnTodayBackColorChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler TodayBackColorChanged;

        protected virtual void OnTodayBackColorChanged(EventArgs e)
        {
            if (TodayBackColorChanged != null)
                TodayBackColorChanged(this, e);

            view.RaiseTodayBackColorChanged(e);
        }

        #endregion TodayBackColor

        #endregion PropertyLabels / Days

        #region PropertyLabels / Biorhythm XDay

        #region XDayIndex

        /// <summary>
        /// Also used by the firstDay initializer to put today on the marker at startup.
        /// </summary>
        public const int DefaultXDayIndex = 9;

        private int xDayIndex = DefaultXDayIndex;

        public int XDayIndex
        {
            get { return xDayIndex; }
            set
            {
                // An index outside 0 to totalDays minus one is dropped entirely rather than
                // clamped, so a mouse step of several days that would overshoot an end leaves the
                // marker where it was, possibly short of the edge.
                if (xDayIndex == value || value < 0 || value >= totalDays)
                    return;

                xDayIndex = value;
                view.Repaint();

                OnXDayIndexChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler XDayIndexChanged;

        protected virtual void OnXDayIndexChanged(EventArgs e)
        {
            if (XDayIndexChanged != null)
                XDayIndexChanged(this, e);

            view.RaiseXDayIndexChanged(e);
        }

        #endregion XDayIndex

        #region IsXDayVisible

        public const bool DefaultIsXDayVisible = true;

        private bool isXDayVisible = DefaultIsXDayVisible;

        public bool IsXDayVisible
        {
            get { return isXDayVisible; }
            set
            {
                if (value == isXDayVisible)
                    return;

                isXDayVisible = value;
                view.Repaint();

                OnIsXDayVisibleChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler IsXDayVisibleChanged;

        protected virtual void OnIsXDayVisibleChanged(EventArgs e)
        {
            if (IsXDayVisibleChanged != null)
                IsXDayVisibleChanged(this, e);

            view.RaiseIsXDayVisibleChanged(e);
        }

        #endregion IsXDayVisible

        #region XDayBorderColor

        public const string DefaultXDayBorderColor = "Black";

        private Color xDayBorderColor = Color.FromName(DefaultXDayBorderColor);

        public Color XDayBorderColor
        {
            get { return xDayBorderColor; }
            set
            {
                if (value.Equals(xDayBorderColor))
                    return;

                xDayBorderColor = value;
                view.Repaint();

                OnXDayBorderColorChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler XDayBorderColorChanged;

        protected virtual void OnXDayBorderColorChanged(EventArgs e)
        {
            if (XDayBorderColorChanged != null)
                XDayBorderColorChanged(this, e);

            view.RaiseXDayBorderColorChanged(e);
        }

        #endregion XDayBorderColor

        #region XDayBorderWidth

        public const int DefaultXDayBorderWidth = 2;

        private int xDayBorderWidth = DefaultXDayBorderWidth;

        public int XDayBorderWidth
        {
            get { return xDayBorderWidth; }
            set
            {
                if (value == xDayBorderWidth)
                    return;

                xDayBorderWidth = value;
                view.Repaint();

                OnXDayBorderWidthChanged(EventArgs.Empty);
            }
        }

        [Category("Property Changed")]
        public event EventHandler XDayBorderWidthChanged;

        protected virtual void OnXDayBorderWidthChanged(EventArgs e)
        {
            if (XDayBorderWidthChanged != null)
                XDayBorderWidthChanged(this, e);

            view.RaiseXDayBorderWidthChanged(e);
        }

        #endregion XDayBorderWidth

        #endregion Biorhythm XDay

        #region PropertyLabels / Biorhythms

        /// <summary>
        /// The observed list; the setter and the list handlers keep shape subscriptions in step
        /// with its contents.
        /// </summary>
        private BiorhythmShapeList biorhythmShapes;

        public BiorhythmShapeList BiorhythmShapes
        {
            get { return biorhythmShapes; }
            set
            {
                // Object.Equals copes with null on either side; assigning the same instance again
                // does nothing, not even a repaint.
                if (Equals(value, biorhythmShapes))
                    return;

                // Detaches from the outgoing list and its shapes first, so they no longer repaint
                // this view or raise its events.
                if (biorhythmShapes != null)
                {
                    UnsubscribeFromBiorhythmListEvents();

                    foreach (BiorhythmShape biorhythmShape in biorhythmShapes)
                    {
                        if (biorhythmShape == null)
                            continue;

                        UnsubscribeFromBiorhythmShapeEvents(biorhythmShape);
                    }
                }

                biorhythmShapes = value;

                if (biorhythmShapes != null)
                {
                    SubscribeToBiorhythmListEvents();

                    foreach (BiorhythmShape biorhythmShape in biorhythmShapes)
                    {
                        if (biorhythmShape == null)
                            continue;

                        SubscribeToBiorhythmShapeEvents(biorhythmShape);
                    }
                }

                // Replacing the list repaints but raises no event of its own.
                view.Repaint();
            }
        }

        private void SubscribeToBiorhythmListEvents()
        {
            biorhythmShapes.ItemAdded += HandleItemAdded;
            biorhythmShapes.ItemRemoved += HandleItemRemoved;
            biorhythmShapes.ItemSet += HandleItemSet;
            biorhythmShapes.ItemsCleared += HandleItemsCleared;
        }

        private void UnsubscribeFromBiorhythmListEvents()
        {
            biorhythmShapes.ItemAdded -= HandleItemAdded;
            biorhythmShapes.ItemRemoved -= HandleItemRemoved;
            biorhythmShapes.ItemSet -= HandleItemSet;
            biorhythmShapes.ItemsCleared -= HandleItemsCleared;
        }

        /// <summary>
        /// Null items are allowed in the list; they are skipped for subscription but still cause a
        /// repaint.
        /// </summary>
        private void HandleItemAdded(object sender, ItemAddedEventArgs e)
        {
            if (e.NewItem != null)
                SubscribeToBiorhythmShapeEvents(e.NewItem);

            view.Repaint();
        }

        private void HandleItemRemoved(object sender, ItemRemovedEventArgs e)
        {
            if (e.OldItem != null)
                UnsubscribeFromBiorhythmShapeEvents(e.OldItem);

            view.Repaint();
        }

        /// <summary>
        /// A replaced slot may hold null on either side, so the old and new items are checked
        /// separately before being detached and attached.
        /// </summary>
        private void HandleItemSet(object sender, ItemSetEventArgs e)
        {
            if (e.OldItem != null)
                UnsubscribeFromBiorhythmShapeEvents(e.OldItem);

            if (e.NewItem != null)
                SubscribeToBiorhythmShapeEvents(e.NewItem);

            view.Repaint();
        }

        /// <summary>
        /// The cleared shapes are taken from the event args; skipping this would leave them wired
        /// to the handlers, still repainting the view.
        /// </summary>
        private void HandleItemsCleared(object sender, ItemsClearedEventArgs e)
        {
            if (e.OldItems != null)
            {
                foreach (BiorhythmShape biorhythmShape in e.OldItems)
                {
                    if (biorhythmShape == null)
                        continue;

                    UnsubscribeFromBiorhythmShapeEvents(biorhythmShape);
                }
            }

            view.Repaint();
        }

        /// <summary>
        /// Each shape event repaints and is republished; UnsubscribeFromBiorhythmShapeEvents must
        /// detach the same six handlers, or removed shapes keep reaching the presenter.
        /// </summary>
        private void SubscribeToBiorhythmShapeEvents(BiorhythmShape biorhythmShape)
        {
            biorhythmShape.BiorhythmChanged += HandleBiorhythmChanged;
            biorhythmShape.BirthdayChanged += HandleBirthdayChanged;
            biorhythmShape.ChartColorChanged += HandleChartColorChanged;
            biorhythmShape.ChartVisibilityChanged += HandleChartVisibilityChanged;
            biorhythmShape.ChartLineWidthChanged += HandleChartLineWidthChanged;
            biorhythmShape.ChartLineStyleChanged += HandleChartLineStyleChanged;
        }

        private void UnsubscribeFromBiorhythmShapeEvents(BiorhythmShape biorhythmShape)
        {
            biorhythmShape.BiorhythmChanged -= HandleBiorhythmChanged;
            biorhythmShape.BirthdayChanged -= HandleBirthdayChanged;
            biorhythmShape.ChartColorChanged -= HandleChartColorChanged;
            biorhythmShape.ChartVisibilityChanged -= HandleChartVisibilityChanged;
            biorhythmShape.ChartLineWidthChanged -= HandleChartLineWidthChanged;
            biorhythmShape.ChartLineStyleChanged -= HandleChartLineStyleChanged;
        }

        /// <summary>
        /// The sender is cast to BiorhythmShape, so any other sender throws. The args carry the
        /// shape's name and the value read after the change; the other shape handlers follow the
        /// same pattern.
        /// </summary>
        private void HandleBiorhythmChanged(object sender, EventArgs e)
        {
            view.Repaint();

            BiorhythmShape biorhythmShape = (BiorhythmShape)sender;

            OnChartBiorhythmChanged(new ChartBiorhythmChangedEventArgs(biorhythmShape.Name, biorhythmShape.Biorhythm));
        }

        private void HandleBirthdayChanged(object sender, EventArgs e)
        {
            view.Repaint();

            BiorhythmShape biorhythmShape = (BiorhythmShape)sender;

            OnChartBirthdayChanged(new ChartBirthdayChangedEventArgs(biorhythmShape.Name, biorhythmShape.Birthday));
        }

        private void HandleChartColorChanged(object sender, EventArgs e)
        {
            view.Repaint();

            BiorhythmShape biorhythmShape = (BiorhythmShape)sender;

            OnChartColorChanged(new ChartColorChangedEventArgs(biorhythmShape.Name, biorhythmShape.Color));
        }

        private void HandleChartVisibilityChanged(object sender, EventArgs e)
        {
            view.Repaint();

            BiorhythmShape biorhythmShape = (BiorhythmShape)sender;

            OnChartVisibilityChanged(new ChartVisibilityChangedEventArgs(biorhythmShape.Name, biorhythmShape.IsVisible));
        }

        private void HandleChartLineWidthChanged(object sender, EventArgs e)
        {
            view.Repaint();

            BiorhythmShape biorhythmShape = (BiorhythmShape)sender;

            OnChartLineWidthChanged(new ChartLineWidthChangedEventArgs(biorhythmShape.Name, biorhythmShape.LineWidth));
        }

        private void HandleChartLineStyleChanged(object sender, EventArgs e)
        {
            view.Repaint();

            BiorhythmShape biorhythmShape = (BiorhythmShape)sender;

            OnChartLineStyleChanged(new ChartLineStyleChangedEventArgs(biorhythmShape.Name, biorhythmShape.LineStyle));
        }

        /// <summary>
        /// Shape-level notifications, each raised on the presenter and then forwarded to the view,
        /// naming the shape that changed.
        /// </summary>
        public event EventHandler<ChartBiorhythmChangedEventArgs> ChartBiorhythmChanged;

        protected virtual void OnChartBiorhythmChanged(ChartBiorhythmChangedEventArgs e)
        {
            if (ChartBiorhythmChanged != null)
                ChartBiorhythmChanged(this, e);

            view.RaiseChartBiorhythmChanged(e);
        }

        public event EventHandler<ChartBirthdayChangedEventArgs> ChartBirthdayChanged;

        protected virtual void OnChartBirthdayChanged(ChartBirthdayChangedEventArgs e)
        {
            if (ChartBirthdayChanged != null)
                ChartBirthdayChanged(this, e);

            view.RaiseChartBirthdayChanged(e);
        }

        public event EventHandler<ChartColorChangedEventArgs> ChartColorChanged;

        protected virtual void OnChartColorChanged(ChartColorChangedEventArgs e)
        {
            if (ChartColorChanged != null)
                ChartColorChanged(this, e);

            view.RaiseChartColorChanged(e);
        }

        public event EventHandler<ChartVisibilityChangedEventArgs> ChartVisibilityChanged;

        protected virtual void OnChartVisibilityChanged(ChartVisibilityChangedEventArgs e)
        {
            if (ChartVisibilityChanged != null)
                ChartVisibilityChanged(this, e);

            view.RaiseChartVisibilityChanged(e);
        }

        public event EventHandler<ChartLineWidthChangedEventArgs> ChartLineWidthChanged;

        protected virtual void OnChartLineWidthChanged(ChartLineWidthChangedEventArgs e)
        {
            if (ChartLineWidthChanged != null)
                ChartLineWidthChanged(this, e);

            view.RaiseChartLineWidthChanged(e);
        }

        public event EventHandler<ChartLineStyleChangedEventArgs> ChartLineStyleChanged;

        protected virtual void OnChartLineStyleChanged(ChartLineStyleChangedEventArgs e)
        {
            if (ChartLineStyleChanged != null)
                ChartLineStyleChanged(this, e);

            view.RaiseChartLineStyleChanged(e);
        }

        #endregion PropertyLabels / Biorhythms

        /// <summary>
        /// Only stores the painter; nothing else works until View is assigned.
        /// </summary>
        public BiorhythmPresenter(IPainter painter)
        {
            if (painter == null) throw new ArgumentNullException("painter");

            this.painter = painter;
        }

        /// <summary>
        /// Times only PaintTo, in Stopwatch ticks; the overlay is drawn afterwards, so its own cost
        /// is not recorded. The target is a rectangle at the origin with the view's width and
        /// height.
        /// </summary>
        public void PaintWasRequested(Graphics g)
        {
            if (g == null) throw new ArgumentNullException("g");

            Stopwatch stopwatch = Stopwatch.StartNew();
            PaintTo(g, new Rectangle(0, 0, view.Width, view.Height));
            paintStatistics.RecordPaintTime(stopwatch.ElapsedTicks);

            DrawPaintStatistics(g);
        }

        /// <summary>
        /// Accepts any target rectangle. Antialiasing is only switched on; when the view reports it
        /// off, the Graphics keeps whatever smoothing mode it already had.
        /// </summary>
        public void PaintTo(Graphics g, RectangleF targetRectangle)
        {
            if (g == null) throw new ArgumentNullException("g");

            if (view.UseAntiAlias)
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;

            painter.Paint(CreateRawPaintData(), g, targetRectangle);
        }

        /// <summary>
        /// Font and ForeColor come from the view, everything else from presenter fields. The shapes
        /// are copied into a new List, so later additions or removals on the observed list do not
        /// alter what the painter iterates, and a null list yields an empty one.
        /// </summary>
        private RawPaintData CreateRawPaintData()
        {
            return new RawPaintData
                       {
                           ForeColor = view.ForeColor,
                           TodayBackColor = todayBackColor,

                           IsGridVisible = isGridVisible,
                           GridColor = gridColor,

                           TotalDays = totalDays,

                           AreDayNumbersVisible = areDayNumbersVisible,
                           DayNumbersPosition = dayNumbersPosition,

                           AreWeekDaysVisible = areWeekDaysVisible,
                           WeekDaysPosition = weekDaysPosition,

                           Font = view.Font,
                           SundaysFont = sundaysFont,
                           AreSundaysEmphasized = areSundaysEmphasized,
                           SundaysColor = sundaysColor,

                           FirstDay = firstDay,

                           BorderColor = borderColor,
                           IsBorderVisible = isBorderVisible,
                           BorderWidth = borderWidth,

                           XDayIndex = xDayIndex,
                           IsXDayVisible = isXDayVisible,
                           XDayBorderColor = xDayBorderColor,
                           XDayBorderWidth = xDayBorderWidth,

                           BiorhythmShapes = new List<BiorhythmShape>(biorhythmShapes ?? new BiorhythmShapeList())
                       };
        }

        /// <summary>
        /// Draws a box at the top left corner showing the average paint time in milliseconds,
        /// converted from the recorded ticks through TimeSpan.
        /// </summary>
        private void DrawPaintStatistics(Graphics g)
        {
            double averagePaintTime = new TimeSpan(paintStatistics.GetAveragePaintTime()).TotalMilliseconds;

            string averagePaintTimeLabel = string.Format("average of last 100 paints: {0}", averagePaintTime);

            SizeF size = g.MeasureString(averagePaintTimeLabel, view.Font);

            // The box is the measured text size rounded up plus 10 by 4 pixels; text measuring
            // 180.3 by 13.2 gives 181 by 14, so a 191 by 18 box.
            Rectangle rectangle = new Rectangle(Point.Empty, Size.Ceiling(size) + new Size(10, 4));
            g.FillRectangle(Brushes.WhiteSmoke, rectangle);
            g.DrawRectangle(Pens.DarkGray, rectangle);

            // Offsetting the text by 5 and 2 leaves equal padding on each side of the box.
            Rectangle textRectangle = new Rectangle(new Point(5, 2), Size.Ceiling(size));

            g.DrawString(averagePaintTimeLabel, view.Font, Brushes.DarkSlateGray, textRectangle);
        }

        /// <summary>
        /// Starts a drag with the left or right button; presses with other buttons are ignored.
        /// </summary>
        public void MouseWasPressed(MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left && e.Button != MouseButtons.Right)
                return;

            // Taking focus sends keyboard input to the view, whose key events keep ctrlPressed
            // current during the drag.
            if (!view.Focused)
                view.Focus();

            // Width of one day column inside the borders: a 700 pixel view with border 1 and 30
            // days gives 698 / 30, about 23.27 pixels.
            moveStepLength = (float)(view.Width - 2 * borderWidth) / totalDays;
            // Math.Floor keeps points left of the border at negative indices, so the column around
            // zero is no wider than the rest, which a plain cast toward zero would not give. At x
            // = 100 the index is floor(99 / 23.27) = 4.
            currentDayIndex = (int)Math.Floor((e.X - borderWidth) / moveStepLength);

            moveChart = true;
        }

        public void MouseWasMoved(MouseEventArgs e)
        {
            if (!moveChart)
                return;

            // Uses the step length fixed at press time.
            int dayIndex = (int)Math.Floor((e.X - borderWidth) / moveStepLength);
            // Moving from x = 100 (column 4) to x = 150 gives floor(149 / 23.27) = 6, a difference
            // of 2 days.
            int deltaDays = dayIndex - currentDayIndex;
            // Motion inside the same column applies nothing and leaves currentDayIndex unchanged.
            if (deltaDays == 0)
                return;

            // Updated before the step is applied, so a step the XDayIndex setter rejects is
            // dropped rather than retried on the next move.
            currentDayIndex = dayIndex;

            // Ctrl or the right button moves the marker with the cursor. Otherwise the dates
            // scroll: dragging right by 2 columns puts firstDay 2 days earlier, so the chart
            // content follows the cursor.
            if (ctrlPressed || e.Button == MouseButtons.Right)
                XDayIndex += deltaDays;
            else
                FirstDay = firstDay.AddDays(-deltaDays);
        }

        /// <summary>
        /// Releasing any other button leaves the drag running.
        /// </summary>
        public void MouseWasReleased(MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left || e.Button == MouseButtons.Right)
                moveChart = false;
        }

        /// <summary>
        /// The state is copied from the event rather than toggled, so releasing Ctrl reports
        /// e.Control as false and ends marker mode, and a missed key event is corrected by the next
        /// one.
        /// </summary>
        public void KeyWasPressed(KeyEventArgs e)
        {
            ctrlPressed = e.Control;
        }

        public void KeyReleased(KeyEventArgs e)
        {
            ctrlPressed = e.Control;
        }
    }
}
