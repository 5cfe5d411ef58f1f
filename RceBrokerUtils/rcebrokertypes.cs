/*
 * Plain classes with public fields that serve as XML shapes for data passed between this library
 * and the host. RceBroker reads TranslationInfo and RevitPositioningInfo, and writes
 * TranslationInfo, through XmlStringSerializer.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace RceBrokerUtils
{
    public class IdWithName
    {
        public Int64 Id;
        public string Name;
    }

    public class RevitDocumentStatistics
    {
        public long FileSize = 0;
        public int MajorVersion = 0;
        public int Language = 0;
        public int ViewsCount = 0;
        public int ElementsCount = 0;
        public bool IsRvtZip = false;
        public int FilesCount = 0;
    }

    public class Revit3DViewStatistics
    {
        public int ElementsCount;
        public List<IdWithName> Categories;
    }

    public class ExcludedCategories
    {
        public List<IdWithName> Categories = new List<IdWithName>();
    }

    public class TranslationInfo
    {
        public int ClientVersion;
        public int ClientAtfVersion;
        public int ClientAsmVersion;
        public int RevitVersion;
        public int RevitAtfVersion;
        public int RevitAsmVersion;
        /// <summary>
        /// Both hold Base64 file contents, or null when CreateTranslationInfo finds no file.
        /// </summary>
        public string Snapshot;
        public string ModelingSettings;
    }

    public sealed class RevitPoint
    {
        public double X, Y, Z;
        /// <summary>
        /// XmlSerializer needs a public parameterless constructor to create instances while
        /// parsing.
        /// </summary>
        public RevitPoint()
        {
        }
    }

    public sealed class RevitPositioningInfo
    {
        /// <summary>
        /// These points stay null unless the parsed XML supplies them, as in the default info
        /// returned when no result file exists.
        /// </summary>
        public RevitPoint ProjectBasePoint = null;
        public RevitPoint SurveyPoint = null;
        public RevitPositioningInfo()
        {
        }
    }
}
