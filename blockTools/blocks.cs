namespace blockTools
{
    /// <summary>
    /// Imported by 012_prideRa's optionCopyForm (using static), with no member called.
    /// </summary>
    public static class blocks { }
}
