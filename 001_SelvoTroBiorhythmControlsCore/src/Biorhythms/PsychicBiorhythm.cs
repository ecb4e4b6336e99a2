/*
 * Secondary rhythm: the daily mean of the Emotional and Intuitive rhythms.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class PsychicBiorhythm : MeanBiorhythm
    {
        public PsychicBiorhythm() : base("Psychic", new EmotionalBiorhythm(), new IntuitiveBiorhythm())
        {
        }
    }
}
