namespace selectionSetTools
{
    public class SSCommonMethods
    {
        /// <summary>
        /// Pick box sizes of ssGetAtPoint, from tiny to largest; each value is the number of the
        /// aCommon.Methods.screenAspectRatioNN size it uses (Tny is screenAspectRatio()).
        /// </summary>
        public enum pickboxSizes { Tny = 1, Sml, Med, Lrg, LSm, MSm, LSb, MSb, Suprs, Wtf }
    }

    /// <summary>
    /// Imported by 012_prideRa's optionCopyForm (using static), with no member called.
    /// </summary>
    public static class selectSS { }
}
