/*
 * Secondary rhythm: the daily mean of the Intellectual and Intuitive rhythms.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class SuccessBiorhythm : MeanBiorhythm
    {
        public SuccessBiorhythm() : base("Success", new IntellectualBiorhythm(), new IntuitiveBiorhythm())
        {
        }
    }
}
