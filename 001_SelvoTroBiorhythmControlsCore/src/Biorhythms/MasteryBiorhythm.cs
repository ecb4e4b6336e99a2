/*
 * Secondary rhythm: the daily mean of the Physical and Intellectual rhythms.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class MasteryBiorhythm : MeanBiorhythm
    {
        public MasteryBiorhythm() : base("Mastery", new PhysicalBiorhythm(), new IntellectualBiorhythm())
        {
        }
    }
}
