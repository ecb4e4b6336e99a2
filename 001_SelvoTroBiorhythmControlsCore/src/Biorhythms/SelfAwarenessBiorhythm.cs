/*
 * Primary sine rhythm named Self-Awareness, repeating every 48 days.
 */
namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public class SelfAwarenessBiorhythm : SineBiorhythm
    {
        public SelfAwarenessBiorhythm() : base("Self-Awareness", 48)
        {
        }
    }
}
