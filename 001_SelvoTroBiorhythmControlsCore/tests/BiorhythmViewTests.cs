/*
 * Tests BiorhythmView as a whole. It is drawn into a bitmap, and the test counts the colours that
 * come out. Changes to a shape must reach the view's chart events only while the shape is in the
 * view's list. Day settings must be kept in range, and mouse drags sent through Presenter must
 * move the days or the x-day.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using SelvoTro.BiorhythmControls.Core;
using SelvoTro.BiorhythmControls.Core.Biorhythms;
using SelvoTro.BiorhythmControls.Core.BiorhythmModel;
using SelvoTro.BiorhythmControls.WinForms;
using Xunit;

namespace SelvoTro.BiorhythmControls.Tests
{
    public class BiorhythmViewTests
    {
        [Fact]
        public void DrawsBorderTodayAndCurvesToABitmap()
        {
            // Anti-aliasing is off so that curve pixels keep the exact red; blended edges would
            // not match in CountPixels. The first day is ten days back, so today falls inside the
            // chart.
            var view = new BiorhythmView { Size = new Size(600, 200), FirstDay = DateTime.Today.AddDays(-10), UseAntiAlias = false };
            BiorhythmShape shape = CommonBiorhythmShapes.CreatePhysicalBiorhythmShape();
            shape.LineWidth = 3;
            view.BiorhythmShapes.Add(shape);

            using (var bitmap = new Bitmap(600, 200))
            {
                view.DrawToBitmap(bitmap, new Rectangle(0, 0, 600, 200));

                // The pixels at both side edges at mid height must be the black border.
                Assert.Equal(Color.Black.ToArgb(), bitmap.GetPixel(0, 100).ToArgb());
                Assert.Equal(Color.Black.ToArgb(), bitmap.GetPixel(599, 100).ToArgb());
                // A width-3 physical curve across 600 px should leave well over 500 red pixels,
                // and today's column should fill more than 1000 Moccasin pixels.
                Assert.True(CountPixels(bitmap, Color.Red) > 500);
                Assert.True(CountPixels(bitmap, Color.Moccasin) > 1000);
            }
        }

        [Fact]
        public void ShapeAndListChangesReachTheViewEvents()
        {
            var view = new BiorhythmView();
            var log = new List<string>();
            // Each handler logs the shape name and the new value, so the test can compare the
            // order and number of events.
            view.ChartBiorhythmChanged += (s, e) => log.Add(e.BiorhythmShapeName + " biorhythm " + e.NewBiorhythm.Name);
            view.ChartBirthdayChanged += (s, e) => log.Add(e.BiorhythmShapeName + " birthday " + e.NewBirthday.Year);
            view.ChartColorChanged += (s, e) => log.Add(e.BiorhythmShapeName + " color " + e.NewColor.Name);
            view.ChartVisibilityChanged += (s, e) => log.Add(e.BiorhythmShapeName + " visible " + e.NewVisibility);
            view.ChartLineWidthChanged += (s, e) => log.Add(e.BiorhythmShapeName + " width " + e.NewLineWidth);
            view.ChartLineStyleChanged += (s, e) => log.Add(e.BiorhythmShapeName + " style " + e.NewLineStyle);

            BiorhythmShape first = CommonBiorhythmShapes.CreatePhysicalBiorhythmShape();
            BiorhythmShape second = CommonBiorhythmShapes.CreateEmotionalBiorhythmShape();
            BiorhythmShape third = CommonBiorhythmShapes.CreateIntellectualBiorhythmShape();
            view.BiorhythmShapes.AddRange(new[] { first, second });

            first.Biorhythm = new WisdomBiorhythm();
            first.Birthday = new DateTime(1990, 1, 1);
            first.Color = Color.Blue;
            // Setting the same colour a second time adds nothing to the log; the expected list
            // holds a single color entry.
            first.Color = Color.Blue;
            first.IsVisible = false;
            first.LineWidth = 2;
            first.LineStyle = ChartLineStyle.Dot;
            Assert.Equal(new[] { "Physical biorhythm Wisdom", "Physical birthday 1990", "Physical color Blue", "Physical visible False", "Physical width 2", "Physical style Dot" }, log);

            // Removing first, replacing second with third, and then clearing must each detach
            // those shapes. Only third's width change, made while it is still in the list, adds a
            // seventh log entry.
            view.BiorhythmShapes.Remove(first);
            view.BiorhythmShapes[0] = third;
            first.LineWidth = 3;
            second.LineWidth = 3;
            third.LineWidth = 3;
            view.BiorhythmShapes.Clear();
            third.LineWidth = 4;
            Assert.Equal("Intellectual width 3", log[log.Count - 1]);
            Assert.Equal(7, log.Count);
        }

        [Fact]
        public void PresenterKeepsTheDaysInRange()
        {
            var view = new BiorhythmView { FirstDay = new DateTime(2020, 3, 1) };
            int firstDayChanges = 0;
            view.FirstDayChanged += (s, e) => firstDayChanges++;

            // A value of 2 is not taken, and TotalDays stays at 30.
            view.TotalDays = 2;
            Assert.Equal(30, view.TotalDays);
            view.XDayIndex = 30;
            // Neither 30 nor −1 is taken for a 30-day range, and the index ends at 9.
            view.XDayIndex = -1;
            Assert.Equal(9, view.XDayIndex);
            // Shrinking the range to 5 days pulls the x-day index from 9 down to 4, the last
            // index.
            view.TotalDays = 5;
            Assert.Equal(4, view.XDayIndex);

            // With 5 days, a last day of 20 March puts the first day at 16 March (20 − 4).
            view.LastDay = new DateTime(2020, 3, 20);
            Assert.Equal(new DateTime(2020, 3, 16), view.FirstDay);
            // An x-day of 10 April lies outside the range, so the days shift to start on 6 April.
            // Only these two changes count, because the setting in the initializer happened before
            // the handler was attached.
            view.XDay = new DateTime(2020, 4, 10);
            Assert.Equal(new DateTime(2020, 4, 6), view.FirstDay);
            Assert.Equal(2, firstDayChanges);
        }

        [Fact]
        public void DragsMoveTheDaysOrTheXDay()
        {
            var view = new BiorhythmView { Size = new Size(302, 100), TotalDays = 30, FirstDay = new DateTime(2020, 3, 10) };

            // A left drag 30 px to the right moves the first day three days earlier, from 10 to 7
            // March.
            view.Presenter.MouseWasPressed(new MouseEventArgs(MouseButtons.Left, 1, 105, 50, 0));
            view.Presenter.MouseWasMoved(new MouseEventArgs(MouseButtons.Left, 0, 135, 50, 0));
            view.Presenter.MouseWasReleased(new MouseEventArgs(MouseButtons.Left, 1, 135, 50, 0));
            Assert.Equal(new DateTime(2020, 3, 7), view.FirstDay);

            // A right drag moves only the x-day, to index 11 at x = 125, and leaves the first day
            // unchanged.
            view.Presenter.MouseWasPressed(new MouseEventArgs(MouseButtons.Right, 1, 105, 50, 0));
            view.Presenter.MouseWasMoved(new MouseEventArgs(MouseButtons.Right, 0, 125, 50, 0));
            Assert.Equal(11, view.XDayIndex);
            Assert.Equal(new DateTime(2020, 3, 7), view.FirstDay);
        }

        /// <summary>
        /// Compares ARGB values because GetPixel returns unnamed colours, which do not equal named
        /// ones like Color.Red.
        /// </summary>
        private static int CountPixels(Bitmap bitmap, Color color)
        {
            int count = 0;
            for (int x = 0; x < bitmap.Width; x++)
                for (int y = 0; y < bitmap.Height; y++)
                    if (bitmap.GetPixel(x, y).ToArgb() == color.ToArgb())
                        count++;

            return count;
        }
    }
}
