/*
 * Primary sine rhythm named Intellectual, repeating every 33 days.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class IntellectualBiorhythm : SineBiorhythm
    {
        public IntellectualBiorhythm() : base("Intellectual", 33)
        {
        }
    }
}
