/*
 * Primary sine rhythm named Physical, repeating every 23 days.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class PhysicalBiorhythm : SineBiorhythm
    {
        public PhysicalBiorhythm() : base("Physical", 23)
        {
        }
    }
}
