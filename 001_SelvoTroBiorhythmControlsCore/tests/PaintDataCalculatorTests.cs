/*
 * Tests how PaintDataCalculator turns RawPaintData into paint data. It checks the curve points,
 * grid lines, day labels, today and x-day markers, and the border, using a fixed 144 × 104 target.
 * It also checks that hidden or disabled items come out as null or empty.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using SelvoTro.BiorhythmControls.Core;
using SelvoTro.BiorhythmControls.Core.BiorhythmModel;
using SelvoTro.BiorhythmControls.Core.Painting;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;
using Xunit;

namespace SelvoTro.BiorhythmControls.Tests
{
    public class PaintDataCalculatorTests
    {
        /// <summary>
        /// Sunday comes first, which is the order WeekDayNameProvider expects.
        /// </summary>
        private static readonly string[] WeekDayNames = { "Su", "Mo", "Tu", "We", "Th", "Fr", "Sa" };

        // A 2 wide border leaves the client rectangle (2, 2, 140, 100): 7 days of 20, the zero line at 52.
        private static readonly RectangleF Target = new RectangleF(0, 0, 144, 104);

        [Fact]
        public void CalculatesCurvesGridLabelsTodayXDayAndBorder()
        {
            BiorhythmShape physical = CommonBiorhythmShapes.CreatePhysicalBiorhythmShape();
            BiorhythmShape hidden = CommonBiorhythmShapes.CreateEmotionalBiorhythmShape();
            hidden.IsVisible = false;
            // Putting the birthday on the first day makes the physical curve start at sin 0, on
            // the zero line at y = 52.
            RawPaintData raw = CreateRawPaintData(new List<BiorhythmShape> { physical, hidden });
            physical.Birthday = raw.FirstDay;
            physical.LineWidth = 2;

            AllPaintData data = Calculate(raw);

            BiorhythmPaintData curve = Assert.Single(data.BiorhythmCurves);
            Assert.Equal(Color.Red, curve.Color);
            Assert.Equal(2, curve.LineWidth);
            Assert.Equal(ChartLineStyle.Solid, curve.LineStyle);
            // Points sit at day centres: 2 + 20·i + 10 gives 12, 32 … 132.
            Assert.Equal(new[] { 12f, 32, 52, 72, 92, 112, 132 }, curve.Points.Select(p => p.X));
            Assert.Equal(52f, curve.Points[0].Y);
            // Smaller Y is higher. sin(2π/23) ≈ 0.27 and sin(2π·5/23) ≈ 0.98, so the day-5 point
            // is above the day-1 point, and both are above the zero line.
            Assert.True(curve.Points[1].Y < 52 && curve.Points[5].Y < curve.Points[1].Y);

            Assert.Equal(Color.LightGray, data.GridLines.Color);
            // There are six vertical lines at the inner day boundaries 22 … 122, followed by the
            // horizontal zero line starting at x = 2.
            Assert.Equal(new[] { 22f, 42, 62, 82, 102, 122, 2 }, data.GridLines.Lines.Select(l => l.StartPoint.X));
            Line zeroLine = data.GridLines.Lines.Last();
            Assert.Equal(new PointF(2, 52), zeroLine.StartPoint);
            Assert.Equal(new PointF(142, 52), zeroLine.EndPoint);

            List<DayLabelPaintData> labels = data.DayLabels.DayLabels.ToList();
            // Seven days each give a day number and a week-day name, in that order.
            Assert.Equal(14, labels.Count);
            // Top-placed numbers stay in the upper half (2 to 52); footer names end at the client
            // bottom, 102.
            Assert.All(labels.Where((l, i) => i % 2 == 0), l => Assert.True(l.Rectangle.Top >= 2 && l.Rectangle.Bottom < 52));
            Assert.All(labels.Where((l, i) => i % 2 == 1), l => Assert.Equal(102f, l.Rectangle.Bottom));
            DateTime sunday = Enumerable.Range(0, 7).Select(i => raw.FirstDay.AddDays(i)).Single(d => d.DayOfWeek == DayOfWeek.Sunday);
            // Only the Sunday number and "Su" are emphasized, using the Sunday font and colour.
            Assert.Equal(new[] { sunday.Day.ToString(), "Su" }, labels.Where(l => l.IsEmphasized).Select(l => l.Text));
            Assert.Equal(raw.SundaysFont, data.DayLabels.EmphasizedFont);
            Assert.Equal(Color.OrangeRed, data.DayLabels.EmphasizedColor);

            // Today is index 3 because the first day is three days back, so x = 2 + 3·20 = 62.
            Assert.Equal(new RectangleF(62, 2, 20, 100), data.TodayMarker.Rectangle);
            Assert.Equal(Color.Moccasin, data.TodayMarker.Color);
            // The x-day is index 1, so x = 2 + 20 = 22.
            Assert.Equal(new RectangleF(22, 2, 20, 100), data.XDayMarker.Rectangle);
            Assert.Equal(Color.Blue, data.XDayMarker.LineColor);
            // The border covers the whole target, not the client rectangle.
            Assert.Equal(Target, data.Border.Rectangle);
            Assert.Equal(2, data.Border.LineWidth);
        }

        [Fact]
        public void LeavesOutWhatIsHiddenOrNotShownAndPlacesLabelsBelowMiddleAndBottom()
        {
            RawPaintData raw = CreateRawPaintData(new List<BiorhythmShape>());
            // Starting tomorrow puts today outside the range, so TodayMarker is null.
            raw.FirstDay = DateTime.Today.AddDays(1);
            raw.IsGridVisible = false;
            raw.IsXDayVisible = false;
            raw.IsBorderVisible = false;
            raw.AreSundaysEmphasized = false;
            raw.DayNumbersPosition = DayLabelPosition.BelowMiddle;
            raw.WeekDaysPosition = DayLabelPosition.Bottom;

            AllPaintData data = Calculate(raw);

            Assert.Null(data.TodayMarker);
            Assert.Null(data.GridLines);
            Assert.Null(data.XDayMarker);
            Assert.Null(data.Border);
            Assert.Empty(data.BiorhythmCurves);
            List<DayLabelPaintData> labels = data.DayLabels.DayLabels.ToList();
            Assert.DoesNotContain(labels, l => l.IsEmphasized);
            // Numbers placed below the middle start at 54, just under the zero line; bottom names
            // stay between 52 and 104.
            Assert.All(labels.Where((l, i) => i % 2 == 0), l => Assert.Equal(54f, l.Rectangle.Top));
            Assert.All(labels.Where((l, i) => i % 2 == 1), l => Assert.True(l.Rectangle.Top > 52 && l.Rectangle.Bottom < 104));

            raw.DayNumbersPosition = DayLabelPosition.None;
            raw.AreWeekDaysVisible = false;
            // With neither label kind shown, the calculator gives an empty label list, not null.
            Assert.Empty(Calculate(raw).DayLabels.DayLabels);
        }

        /// <summary>
        /// The 1 × 1 bitmap only supplies a Graphics for Calculate; the drawing area comes from
        /// Target.
        /// </summary>
        private static AllPaintData Calculate(RawPaintData raw)
        {
            var calculator = new PaintDataCalculator(new WeekDayNameProvider(WeekDayNames));
            using (var bitmap = new Bitmap(1, 1))
            using (Graphics graphics = Graphics.FromImage(bitmap))
                return calculator.Calculate(raw, graphics, Target);
        }

        /// <summary>
        /// Builds a 7-day chart whose first day is three days back, with every element turned on
        /// and distinct colours so each result can be identified.
        /// </summary>
        private static RawPaintData CreateRawPaintData(IList<BiorhythmShape> shapes)
        {
            return new RawPaintData
                       {
                           ForeColor = Color.DimGray,
                           TodayBackColor = Color.Moccasin,
                           IsGridVisible = true,
                           GridColor = Color.LightGray,
                           TotalDays = 7,
                           AreDayNumbersVisible = true,
                           DayNumbersPosition = DayLabelPosition.Top,
                           AreWeekDaysVisible = true,
                           WeekDaysPosition = DayLabelPosition.Footer,
                           Font = new Font(FontFamily.GenericSansSerif, 8),
                           SundaysFont = new Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold),
                           AreSundaysEmphasized = true,
                           SundaysColor = Color.OrangeRed,
                           FirstDay = DateTime.Today.AddDays(-3),
                           BiorhythmShapes = shapes,
                           IsBorderVisible = true,
                           BorderColor = Color.Black,
                           BorderWidth = 2,
                           XDayIndex = 1,
                           IsXDayVisible = true,
                           XDayBorderColor = Color.Blue,
                           XDayBorderWidth = 2
                       };
        }
    }
}
