using System.Collections.Generic;

namespace RceBrokerUtils
{
    public static class LangUtils
    {
        /// <summary>
        /// Codes match without regard to case; ESP and SPA both map to 3082.
        /// </summary>
        static readonly Dictionary<string, int> Locales = new Dictionary<string, int>(System.StringComparer.OrdinalIgnoreCase)
        {
            { "CHS", 2052 },
            { "CHT", 1028 },
            { "CSY", 1029 },
            { "DEU", 1031 },
            { "ENU", 1033 },
            { "ESP", 3082 },
            { "SPA", 3082 },
            { "FRA", 1036 },
            { "HUN", 1038 },
            { "ITA", 1040 },
            { "JPN", 1041 },
            { "KOR", 1042 },
            { "PLK", 1045 },
            { "PTB", 1046 },
            { "RUS", 1049 },
            { "NLD", 1043 }
        };

        /// <summary>
        /// Translates the string code, for example ENU, into the numeric locale
        /// code, for example 1033.
        /// </summary>
        /// <param name="isoName">Three letter string identifying the locale</param>
        /// <param name="defaultLocale">Default if the code could not be translated</param>
        /// <returns>Translates the useless locale string code into the much more useful integer locale code</returns>
        public static int CultureNameToLocale(string isoName, int defaultLocale)
        {
            // A null code throws, as the dictionary rejects null keys.
            if (!Locales.TryGetValue(isoName, out var locale))
            {
                return defaultLocale;
            }
            else
            {
                return locale;
            }
        }
    }
}
