/*
 * Dash pattern of a curve, copied from each shape into its paint data.
 */
namespace SelvoTro.BiorhythmControls.Core
{
    public enum ChartLineStyle
    {
        Solid,
        Dash,
        DashDot,
        DashDotDot,
        Dot
    }
}
