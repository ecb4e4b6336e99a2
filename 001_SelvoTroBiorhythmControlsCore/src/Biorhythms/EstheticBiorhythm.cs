/*
 * Primary sine rhythm named Esthetic, repeating every 43 days.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class EstheticBiorhythm : SineBiorhythm
    {
        public EstheticBiorhythm() : base("Esthetic", 43)
        {
        }
    }
}
