/*
 * Row for day labels: None omits them, and Footer sits flush against the client bottom.
 */
namespace SelvoTro.BiorhythmControls.Core
{
    public enum DayLabelPosition
    {
        None,
        Top,
        Bottom,
        BelowMiddle,
        Footer
    }
}
