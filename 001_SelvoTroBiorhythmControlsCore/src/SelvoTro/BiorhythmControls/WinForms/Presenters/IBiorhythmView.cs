/*
 * Defines what BiorhythmPresenter needs from the control it drives. The presenter reads the
 * control's colours, font, size and focus, and asks it to repaint. It also calls the Raise methods
 * so that the control fires its own change events to subscribers. In the tests, BiorhythmView
 * plays this role and exposes its presenter for mouse input.
 */
namespace SelvoTro.BiorhythmControls.WinForms.Presenters
{
    using System;
    using System.Drawing;
    using Core.BiorhythmModel;

    /// <summary>
    /// What BiorhythmPresenter calls on its view; a Control already gives the colours, font, size
    /// and focus.
    /// </summary>
    public interface IBiorhythmView
    {
        /// <summary>
        /// Links the view back to its presenter; the tests feed mouse presses, moves and releases
        /// to the presenter through this property.
        /// </summary>
        BiorhythmPresenter Presenter { get; set; }

        bool IsDoubleBuffered { get; set; }

        /// <summary>
        /// Read-only here because the presenter only reads it, although BiorhythmView also lets
        /// callers set it.
        /// </summary>
        bool UseAntiAlias { get; }

        Color BackColor { get; set; }

        Color ForeColor { get; set; }

        Font Font { get; }

        Size Size { get; set; }

        int Width { get; }

        int Height { get; }

        bool Focused { get; }

        bool Focus();

        /// <summary>
        /// Asks the view to redraw itself after the presenter has changed something that affects
        /// the picture.
        /// </summary>
        void Repaint();

        /// <summary>
        /// Each Raise method lets the presenter fire the view's matching public event, such as
        /// FirstDayChanged, so subscribers hear about changes made through the presenter.
        /// </summary>
        void RaiseBorderVisibleChanged(EventArgs e);

        void RaiseBorderColorChanged(EventArgs e);

        void RaiseBorderWidthChanged(EventArgs e);

        void RaiseGridVisibleChanged(EventArgs e);

        void RaiseGridColorChanged(EventArgs e);

        void RaiseFirstDayChanged(EventArgs e);

        void RaiseAreDayNumbersVisibleChanged(EventArgs e);

        void RaiseDayNumbersPositionChanged(EventArgs e);

        void RaiseWeekDaysVisibleChanged(EventArgs e);

        void RaiseWeekDaysPositionChanged(EventArgs e);

        void RaiseAreSundaysEmphasizedChanged(EventArgs e);

        void RaiseSundaysColorChanged(EventArgs e);

        void RaiseSundaysFontChanged(EventArgs e);

        void RaiseUseAntiAliasChanged(EventArgs e);

        void RaiseTotalDaysChanged(EventArgs e);

        void RaiseTodayBackColorChanged(EventArgs e);

        void RaiseXDayIndexChanged(EventArgs e);

        void RaiseIsXDayVisibleChanged(EventArgs e);

        void RaiseXDayBorderColorChanged(EventArgs e);

        void RaiseXDayBorderWidthChanged(EventArgs e);

        /// <summary>
        /// The chart events carry typed arguments that name the changed shape and give its new
        /// value.
        /// </summary>
        void RaiseChartBiorhythmChanged(ChartBiorhythmChangedEventArgs e);

        void RaiseChartBirthdayChanged(ChartBirthdayChangedEventArgs e);

        void RaiseChartColorChanged(ChartColorChangedEventArgs e);

        void RaiseChartVisibilityChanged(ChartVisibilityChangedEventArgs e);

        void RaiseChartLineWidthChanged(ChartLineWidthChangedEventArgs e);

        void RaiseChartLineStyleChanged(ChartLineStyleChangedEventArgs e);
    }
}
