/*
 * Primary sine rhythm named Emotional, repeating every 28 days.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class EmotionalBiorhythm : SineBiorhythm
    {
        public EmotionalBiorhythm() : base("Emotional", 28)
        {
        }
    }
}
