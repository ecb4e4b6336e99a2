/*
 * Primary sine rhythm named Spiritual, repeating every 53 days.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class SpiritualBiorhythm : SineBiorhythm
    {
        public SpiritualBiorhythm() : base("Spiritual", 53)
        {
        }
    }
}
