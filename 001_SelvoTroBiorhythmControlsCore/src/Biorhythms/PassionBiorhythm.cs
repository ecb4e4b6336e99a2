/*
 * Secondary rhythm: the daily mean of the Physical and Emotional rhythms.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class PassionBiorhythm : MeanBiorhythm
    {
        public PassionBiorhythm() : base("Passion", new PhysicalBiorhythm(), new EmotionalBiorhythm())
        {
        }
    }
}
