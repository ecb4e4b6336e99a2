/*
 * Tests the show and hide helpers of CommonBiorhythmShapes and its SetBirthday method against
 * GetAll. The helpers are checked by comparing each group's shapes with the visible ones.
 */
using System;
using System.Linq;
using SelvoTro.BiorhythmControls.Core.BiorhythmModel;
using Xunit;

namespace SelvoTro.BiorhythmControls.Tests
{
    public class CommonBiorhythmShapesTests
    {
        [Fact]
        public void ShowsHidesAndSetsTheBirthdayOfTheSet()
        {
            var shapes = new CommonBiorhythmShapes();
            // By default only the primary shapes are visible.
            Assert.Equal(shapes.GetPrimaryBiorhythmShapes(), shapes.GetAll().Where(s => s.IsVisible));

            // Passing true shows this group and hides all others.
            shapes.ShowSecondaryBiorhythms(true);
            Assert.Equal(shapes.GetSecondaryBiorhythmShapes(), shapes.GetAll().Where(s => s.IsVisible));

            // Passing false adds the extras and keeps the secondaries visible.
            shapes.ShowExtraBiorhythms(false);
            Assert.Equal(shapes.GetSecondaryBiorhythmShapes().Concat(shapes.GetExtraBiorhythmShapes()), shapes.GetAll().Where(s => s.IsVisible));

            shapes.ShowIChingBiorhythms(true);
            Assert.Equal(shapes.GetIChingBiorhythmShapes(), shapes.GetAll().Where(s => s.IsVisible));

            shapes.ShowAllBiorhythms();
            Assert.All(shapes.GetAll(), s => Assert.True(s.IsVisible));
            shapes.HideAllBiorhythms();
            Assert.All(shapes.GetAll(), s => Assert.False(s.IsVisible));

            // SetBirthday writes the same date into every shape.
            shapes.SetBirthday(new DateTime(2001, 2, 3));
            Assert.All(shapes.GetAll(), s => Assert.Equal(new DateTime(2001, 2, 3), s.Birthday));
        }
    }
}
