/*
 * Secondary rhythm: the daily mean of the Emotional and Intellectual rhythms.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class WisdomBiorhythm : MeanBiorhythm
    {
        public WisdomBiorhythm() : base("Wisdom", new EmotionalBiorhythm(), new IntellectualBiorhythm())
        {
        }
    }
}
