/*
 * Secondary rhythm: the daily mean of the Physical and Intuitive rhythms.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class PerceptionBiorhythm : MeanBiorhythm
    {
        public PerceptionBiorhythm() : base("Perception", new PhysicalBiorhythm(), new IntuitiveBiorhythm())
        {
        }
    }
}
