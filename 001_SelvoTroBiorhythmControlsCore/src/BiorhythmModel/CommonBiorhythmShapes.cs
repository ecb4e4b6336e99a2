/*
 * Builds and manages a fixed set of thirteen biorhythm chart shapes, split into four groups of
 * four, three, three and three. Each shape pairs a newly constructed biorhythm with drawing
 * settings (name, color, line width and style, visibility) and a birthday. The static Create
 * methods return new, independent shapes on every call. The constructor calls them once and keeps
 * the results in properties, leaving only the primary group visible. The Get methods yield those
 * stored objects, and the Show, Hide and SetBirthday methods change them in place, so callers
 * holding shapes from a getter see every later change.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.Biorhythms;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    /// <summary>
    /// One instance owns one shape per biorhythm. The properties have private setters, so only
    /// CreateBiorhythmShapes assigns them; after construction they are never reassigned, only
    /// mutated.
    /// </summary>
    public class CommonBiorhythmShapes
    {
        /// <summary>
        /// Primary group: the only shapes left visible once the constructor finishes.
        /// </summary>
        public BiorhythmShape PhysicalShape { get; private set; }
        public BiorhythmShape EmotionalShape { get; private set; }
        public BiorhythmShape IntellectualShape { get; private set; }
        public BiorhythmShape IntuitiveShape { get; private set; }

        /// <summary>
        /// Secondary group, hidden after construction; each shape uses a dashed line style.
        /// </summary>
        public BiorhythmShape PassionShape { get; private set; }
        public BiorhythmShape MasteryShape { get; private set; }
        public BiorhythmShape WisdomShape { get; private set; }

        /// <summary>
        /// Extra group, hidden after construction, with the same color and dash pattern per
        /// position as the secondary group.
        /// </summary>
        public BiorhythmShape PerceptionShape { get; private set; }
        public BiorhythmShape PsychicShape { get; private set; }
        public BiorhythmShape SuccessShape { get; private set; }

        /// <summary>
        /// Group handled by the IChing methods, hidden after construction; it uses solid lines like
        /// the primary group.
        /// </summary>
        public BiorhythmShape EstheticShape { get; private set; }
        public BiorhythmShape SelfAwarenessShape { get; private set; }
        public BiorhythmShape SpiritualShape { get; private set; }

        /// <summary>
        /// Starting birthday stamped on every shape by the factories; SetBirthday overwrites it on
        /// all stored shapes at once.
        /// </summary>
        private static readonly DateTime DefaultBirthday = new DateTime(1980, 06, 13);

        /// <summary>
        /// After this call all thirteen properties are non-null, which the getters and Show/Hide
        /// methods rely on, since they dereference them without checks.
        /// </summary>
        public CommonBiorhythmShapes()
        {
            CreateBiorhythmShapes();
        }

        /// <summary>
        /// Returns a visible, red, solid, one-pixel shape; Name is copied from the biorhythm's own
        /// Name so the label always matches the curve it draws.
        /// </summary>
        public static BiorhythmShape CreatePhysicalBiorhythmShape()
        {
            PhysicalBiorhythm physicalBiorhythm = new PhysicalBiorhythm();

            return new BiorhythmShape
            {
                Name = physicalBiorhythm.Name,
                Biorhythm = physicalBiorhythm,
                Color = Color.Red,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Solid,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// Same settings as the physical shape except the color, LimeGreen.
        /// </summary>
        public static BiorhythmShape CreateEmotionalBiorhythmShape()
        {
            EmotionalBiorhythm emotionalBiorhythm = new EmotionalBiorhythm();

            return new BiorhythmShape
            {
                Name = emotionalBiorhythm.Name,
                Biorhythm = emotionalBiorhythm,
                Color = Color.LimeGreen,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Solid,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// Same as the physical shape but DodgerBlue; the primary group differs only by color, all
        /// lines being solid.
        /// </summary>
        public static BiorhythmShape CreateIntellectualBiorhythmShape()
        {
            IntellectualBiorhythm intellectualBiorhythm = new IntellectualBiorhythm();

            return new BiorhythmShape
            {
                Name = intellectualBiorhythm.Name,
                Biorhythm = intellectualBiorhythm,
                Color = Color.DodgerBlue,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Solid,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// Orange solid line; the last of the four primary shapes.
        /// </summary>
        public static BiorhythmShape CreateIntuitiveBiorhythmShape()
        {
            IntuitiveBiorhythm intuitiveBiorhythm = new IntuitiveBiorhythm();

            return new BiorhythmShape
            {
                Name = intuitiveBiorhythm.Name,
                Biorhythm = intuitiveBiorhythm,
                Color = Color.Orange,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Solid,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// Lazy iterator that creates fresh shapes on each enumeration, so enumerating it twice
        /// gives eight distinct objects, none linked to an instance's properties.
        /// </summary>
        public static IEnumerable<BiorhythmShape> CreatePrimaryBiorhythmShapes()
        {
            yield return CreatePhysicalBiorhythmShape();
            yield return CreateEmotionalBiorhythmShape();
            yield return CreateIntellectualBiorhythmShape();
            yield return CreateIntuitiveBiorhythmShape();
        }

        /// <summary>
        /// Factory shapes come back visible; only the constructor hides this group. Red with Dash,
        /// the same color as the physical and perception shapes, told apart by line style.
        /// </summary>
        public static BiorhythmShape CreatePassionBiorhythmShape()
        {
            PassionBiorhythm passionBiorhythm = new PassionBiorhythm();

            return new BiorhythmShape
            {
                Name = passionBiorhythm.Name,
                Biorhythm = passionBiorhythm,
                Color = Color.Red,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Dash,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// DodgerBlue with DashDot.
        /// </summary>
        public static BiorhythmShape CreateMasteryBiorhythmShape()
        {
            MasteryBiorhythm masteryBiorhythm = new MasteryBiorhythm();

            return new BiorhythmShape
            {
                Name = masteryBiorhythm.Name,
                Biorhythm = masteryBiorhythm,
                Color = Color.DodgerBlue,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.DashDot,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// LimeGreen with DashDotDot, so each secondary shape has its own dash pattern.
        /// </summary>
        public static BiorhythmShape CreateWisdomBiorhythmShape()
        {
            WisdomBiorhythm wisdomBiorhythm = new WisdomBiorhythm();

            return new BiorhythmShape
            {
                Name = wisdomBiorhythm.Name,
                Biorhythm = wisdomBiorhythm,
                Color = Color.LimeGreen,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.DashDotDot,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// Unlike GetSecondaryBiorhythmShapes, these shapes are new and visible, because the
        /// IsVisible = false step lives only in CreateBiorhythmShapes.
        /// </summary>
        public static IEnumerable<BiorhythmShape> CreateSecondaryBiorhythmShapes()
        {
            yield return CreatePassionBiorhythmShape();
            yield return CreateMasteryBiorhythmShape();
            yield return CreateWisdomBiorhythmShape();
        }

        /// <summary>
        /// Red with Dash, the same look as the passion shape; the two can only be told apart by
        /// name.
        /// </summary>
        public static BiorhythmShape CreatePerceptionBiorhythmShape()
        {
            PerceptionBiorhythm perceptionBiorhythm = new PerceptionBiorhythm();

            return new BiorhythmShape
            {
                Name = perceptionBiorhythm.Name,
                Biorhythm = perceptionBiorhythm,
                Color = Color.Red,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Dash,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// LimeGreen with DashDot; the mastery shape uses DashDot too, but in DodgerBlue.
        /// </summary>
        public static BiorhythmShape CreatePsychicBiorhythmShape()
        {
            PsychicBiorhythm psychicBiorhythm = new PsychicBiorhythm();

            return new BiorhythmShape
            {
                Name = psychicBiorhythm.Name,
                Biorhythm = psychicBiorhythm,
                Color = Color.LimeGreen,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.DashDot,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// DodgerBlue with DashDotDot; the wisdom shape uses DashDotDot too, but in LimeGreen.
        /// </summary>
        public static BiorhythmShape CreateSuccessBiorhythmShape()
        {
            SuccessBiorhythm successBiorhythm = new SuccessBiorhythm();

            return new BiorhythmShape
            {
                Name = successBiorhythm.Name,
                Biorhythm = successBiorhythm,
                Color = Color.DodgerBlue,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.DashDotDot,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// Yields new visible shapes on each enumeration, in the order perception, psychic,
        /// success.
        /// </summary>
        public static IEnumerable<BiorhythmShape> CreateExtraBiorhythmShapes()
        {
            yield return CreatePerceptionBiorhythmShape();
            yield return CreatePsychicBiorhythmShape();
            yield return CreateSuccessBiorhythmShape();
        }

        /// <summary>
        /// Red solid, the same appearance as the physical shape; only Name and Biorhythm differ.
        /// </summary>
        public static BiorhythmShape CreateEstheticBiorhythmShape()
        {
            EstheticBiorhythm estheticBiorhythm = new EstheticBiorhythm();

            return new BiorhythmShape
            {
                Name = estheticBiorhythm.Name,
                Biorhythm = estheticBiorhythm,
                Color = Color.Red,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Solid,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// DodgerBlue solid, matching the intellectual shape's look.
        /// </summary>
        public static BiorhythmShape CreateSelfAwarenessBiorhythmShape()
        {
            SelfAwarenessBiorhythm selfAwarenessBiorhythm = new SelfAwarenessBiorhythm();

            return new BiorhythmShape
            {
                Name = selfAwarenessBiorhythm.Name,
                Biorhythm = selfAwarenessBiorhythm,
                Color = Color.DodgerBlue,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Solid,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// Orange solid, matching the intuitive shape's look.
        /// </summary>
        public static BiorhythmShape CreateSpiritualBiorhythmShape()
        {
            SpiritualBiorhythm spiritualBiorhythm = new SpiritualBiorhythm();

            return new BiorhythmShape
            {
                Name = spiritualBiorhythm.Name,
                Biorhythm = spiritualBiorhythm,
                Color = Color.Orange,
                IsVisible = true,
                LineWidth = 1,
                LineStyle = ChartLineStyle.Solid,
                Birthday = DefaultBirthday
            };
        }

        /// <summary>
        /// Fresh visible shapes on every enumeration, not the instance's stored ones.
        /// </summary>
        public static IEnumerable<BiorhythmShape> CreateIChingBiorhythmShapes()
        {
            yield return CreateEstheticBiorhythmShape();
            yield return CreateSelfAwarenessBiorhythmShape();
            yield return CreateSpiritualBiorhythmShape();
        }

        /// <summary>
        /// Each factory returns a visible shape, so every non-primary shape must be hidden right
        /// after it is created. Dropping those lines would make all thirteen curves visible on a
        /// new instance.
        /// </summary>
        private void CreateBiorhythmShapes()
        {
            PhysicalShape = CreatePhysicalBiorhythmShape();
            EmotionalShape = CreateEmotionalBiorhythmShape();
            IntellectualShape = CreateIntellectualBiorhythmShape();
            IntuitiveShape = CreateIntuitiveBiorhythmShape();

            PassionShape = CreatePassionBiorhythmShape();
            // Set on the stored object just returned, so only this instance's shape is affected,
            // never later factory results.
            PassionShape.IsVisible = false;
            MasteryShape = CreateMasteryBiorhythmShape();
            MasteryShape.IsVisible = false;
            WisdomShape = CreateWisdomBiorhythmShape();
            WisdomShape.IsVisible = false;

            PerceptionShape = CreatePerceptionBiorhythmShape();
            PerceptionShape.IsVisible = false;
            PsychicShape = CreatePsychicBiorhythmShape();
            PsychicShape.IsVisible = false;
            SuccessShape = CreateSuccessBiorhythmShape();
            SuccessShape.IsVisible = false;

            EstheticShape = CreateEstheticBiorhythmShape();
            EstheticShape.IsVisible = false;
            SelfAwarenessShape = CreateSelfAwarenessBiorhythmShape();
            SelfAwarenessShape.IsVisible = false;
            SpiritualShape = CreateSpiritualBiorhythmShape();
            SpiritualShape.IsVisible = false;
        }

        /// <summary>
        /// Yields the stored objects, reading each property when the iterator reaches it, so
        /// changes such as IsVisible = false act on the shapes this instance shows.
        /// </summary>
        public IEnumerable<BiorhythmShape> GetPrimaryBiorhythmShapes()
        {
            yield return PhysicalShape;
            yield return EmotionalShape;
            yield return IntellectualShape;
            yield return IntuitiveShape;
        }

        /// <summary>
        /// Yields passion, mastery and wisdom, in the same order as CreateSecondaryBiorhythmShapes.
        /// </summary>
        public IEnumerable<BiorhythmShape> GetSecondaryBiorhythmShapes()
        {
            yield return PassionShape;
            yield return MasteryShape;
            yield return WisdomShape;
        }

        /// <summary>
        /// Stored extra shapes, in the order perception, psychic, success.
        /// </summary>
        public IEnumerable<BiorhythmShape> GetExtraBiorhythmShapes()
        {
            yield return PerceptionShape;
            yield return PsychicShape;
            yield return SuccessShape;
        }

        /// <summary>
        /// Stored IChing shapes, in the order esthetic, self-awareness, spiritual.
        /// </summary>
        public IEnumerable<BiorhythmShape> GetIChingBiorhythmShapes()
        {
            yield return EstheticShape;
            yield return SelfAwarenessShape;
            yield return SpiritualShape;
        }

        /// <summary>
        /// Yields all thirteen stored shapes, group by group (primary, secondary, extra, IChing),
        /// each exactly once; SetBirthday depends on this to reach every shape.
        /// </summary>
        public IEnumerable<BiorhythmShape> GetAll()
        {
            yield return PhysicalShape;
            yield return EmotionalShape;
            yield return IntellectualShape;
            yield return IntuitiveShape;

            yield return PassionShape;
            yield return MasteryShape;
            yield return WisdomShape;

            yield return PerceptionShape;
            yield return PsychicShape;
            yield return SuccessShape;

            yield return EstheticShape;
            yield return SelfAwarenessShape;
            yield return SpiritualShape;
        }

        /// <summary>
        /// Sets IsVisible to false on every stored shape by calling the four group hide methods;
        /// calling it again changes nothing.
        /// </summary>
        public void HideAllBiorhythms()
        {
            HidePrimaryBiorhythms();
            HideSecondaryBiorhythms();
            HideExtraBiorhythms();
            HideIChingBiorhythms();
        }

        public void HidePrimaryBiorhythms()
        {
            PhysicalShape.IsVisible = false;
            EmotionalShape.IsVisible = false;
            IntellectualShape.IsVisible = false;
            IntuitiveShape.IsVisible = false;
        }

        /// <summary>
        /// Sets only the IsVisible flag, so the order of the three lines does not matter.
        /// </summary>
        public void HideSecondaryBiorhythms()
        {
            MasteryShape.IsVisible = false;
            PassionShape.IsVisible = false;
            WisdomShape.IsVisible = false;
        }

        public void HideExtraBiorhythms()
        {
            PerceptionShape.IsVisible = false;
            PsychicShape.IsVisible = false;
            SuccessShape.IsVisible = false;
        }

        public void HideIChingBiorhythms()
        {
            EstheticShape.IsVisible = false;
            SelfAwarenessShape.IsVisible = false;
            SpiritualShape.IsVisible = false;
        }

        /// <summary>
        /// Makes the four primary shapes visible. Other groups change only when hideOtherBiorhythms
        /// is true.
        /// </summary>
        public void ShowPrimaryBiorhythms(bool hideOtherBiorhythms)
        {
            PhysicalShape.IsVisible = true;
            EmotionalShape.IsVisible = true;
            IntellectualShape.IsVisible = true;
            IntuitiveShape.IsVisible = true;

            // With false, the other groups keep their current visibility, so this can add primary
            // curves to whatever is already shown.
            if (hideOtherBiorhythms)
            {
                HideSecondaryBiorhythms();
                HideExtraBiorhythms();
                HideIChingBiorhythms();
            }
        }

        /// <summary>
        /// Passes false to every Show call. With true, each call would hide the groups shown before
        /// it, leaving only the IChing group visible at the end.
        /// </summary>
        public void ShowAllBiorhythms()
        {
            ShowPrimaryBiorhythms(false);
            ShowSecondaryBiorhythms(false);
            ShowExtraBiorhythms(false);
            ShowIChingBiorhythms(false);
        }

        /// <summary>
        /// Shows the secondary group; with hideOtherBiorhythms true, the primary, extra and IChing
        /// groups are hidden, so only these three remain visible.
        /// </summary>
        public void ShowSecondaryBiorhythms(bool hideOtherBiorhythms)
        {
            MasteryShape.IsVisible = true;
            PassionShape.IsVisible = true;
            WisdomShape.IsVisible = true;

            if (hideOtherBiorhythms)
            {
                HidePrimaryBiorhythms();
                HideExtraBiorhythms();
                HideIChingBiorhythms();
            }
        }

        /// <summary>
        /// Shows the extra group and, when asked, hides the other three groups, mirroring the other
        /// Show methods.
        /// </summary>
        public void ShowExtraBiorhythms(bool hideOtherBiorhythms)
        {
            PerceptionShape.IsVisible = true;
            PsychicShape.IsVisible = true;
            SuccessShape.IsVisible = true;

            if (hideOtherBiorhythms)
            {
                HidePrimaryBiorhythms();
                HideSecondaryBiorhythms();
                HideIChingBiorhythms();
            }
        }

        /// <summary>
        /// Shows the IChing group; with true, every shape outside it ends up hidden.
        /// </summary>
        public void ShowIChingBiorhythms(bool hideOtherBiorhythms)
        {
            EstheticShape.IsVisible = true;
            SelfAwarenessShape.IsVisible = true;
            SpiritualShape.IsVisible = true;

            if (hideOtherBiorhythms)
            {
                HidePrimaryBiorhythms();
                HideSecondaryBiorhythms();
                HideExtraBiorhythms();
            }
        }

        /// <summary>
        /// Goes through GetAll, so hidden shapes get the new birthday too and stay in step once
        /// shown again. Shapes made by the static factories are not stored here and keep
        /// DefaultBirthday.
        /// </summary>
        public void SetBirthday(DateTime birthday)
        {
            foreach (BiorhythmShape biorhythmShape in GetAll())
                biorhythmShape.Birthday = birthday;
        }
    }
}
