/*
 * Primary sine rhythm named Intuitive, repeating every 38 days.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class IntuitiveBiorhythm : SineBiorhythm
    {
        public IntuitiveBiorhythm() : base("Intuitive", 38)
        {
        }
    }
}
