namespace dictionaryTools
{
    /// <summary>
    /// Imported by 012_prideRa's optionCopyForm (using static getDictionary / modifyDictionary),
    /// with no member called.
    /// </summary>
    public class dictionaryManualEntries
    {
        public static class getDictionary { }
        public static class modifyDictionary { }
    }
}
