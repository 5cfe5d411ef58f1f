namespace Autodesk.InventorBuilder
{
    internal static class VersionInfo
    {
        /// <summary>
        /// Feeds the leading part of AssemblyVersion through constant string interpolation, so
        /// changing it changes the version as well.
        /// </summary>
        public const string ProductVersionNumberMajor = "30";
        /// <summary>
        /// A plain string kept beside the major number; AssemblyVersion does not draw on it.
        /// </summary>
        public const string ProductVersionYear = "2026";

        /// <summary>
        /// Interpolation of const strings is resolved at compile time, which gives
        /// "30.0.15000.0000" from the major number above.
        /// </summary>
        public const string AssemblyVersion = $"{ProductVersionNumberMajor}.0.15000.0000";
        public const string CopyRightFrom1996 = $"Copyright © 1996-2025 Autodesk, Inc.";
        public const string CopyRightFrom1997 = $"Copyright © 1997-2025 Autodesk, Inc.";
        public const string CopyRightFrom1998 = $"Copyright © 1998-2025 Autodesk, Inc.";
        public const string CopyRightFrom1999 = $"Copyright © 1999-2025 Autodesk, Inc.";
        public const string CopyRightFrom2000 = $"Copyright © 2000-2025 Autodesk, Inc.";
        public const string CopyRightFrom2001 = $"Copyright © 2001-2025 Autodesk, Inc.";
        public const string CopyRightFrom2002 = $"Copyright © 2002-2025 Autodesk, Inc.";
        public const string CopyRightFrom2003 = $"Copyright © 2003-2025 Autodesk, Inc.";
        public const string CopyRightFrom2004 = $"Copyright © 2004-2025 Autodesk, Inc.";
        public const string CopyRightFrom2005 = $"Copyright © 2005-2025 Autodesk, Inc.";
        public const string CopyRightFrom2006 = $"Copyright © 2006-2025 Autodesk, Inc.";
        public const string CopyRightFrom2007 = $"Copyright © 2007-2025 Autodesk, Inc.";
        public const string CopyRightFrom2008 = $"Copyright © 2008-2025 Autodesk, Inc.";
        public const string CopyRightFrom2009 = $"Copyright © 2009-2025 Autodesk, Inc.";
        public const string CopyRightFrom2010 = $"Copyright © 2010-2025 Autodesk, Inc.";
        public const string CopyRightFrom2011 = $"Copyright © 2011-2025 Autodesk, Inc.";
        public const string CopyRightFrom2012 = $"Copyright © 2012-2025 Autodesk, Inc.";
        public const string CopyRightFrom2013 = $"Copyright © 2013-2025 Autodesk, Inc.";
        public const string CopyRightFrom2014 = $"Copyright © 2014-2025 Autodesk, Inc.";
        public const string CopyRightFrom2015 = $"Copyright © 2015-2025 Autodesk, Inc.";
        public const string CopyRightFrom2016 = $"Copyright © 2016-2025 Autodesk, Inc.";
        public const string CopyRightFrom2017 = $"Copyright © 2017-2025 Autodesk, Inc.";
        /// <summary>
        /// From this constant on, each string carries a single year instead of a range, so these
        /// constants all hold the same text.
        /// </summary>
        public const string CopyRightFrom2018 = $"Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2019 = $"Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2020 = $"Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2021 = $"Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2022 = $"Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2023 = $"Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2024 = $"Copyright © 2025 Autodesk, Inc.";
		public const string CopyRightFrom2025 = $"Copyright © 2025 Autodesk, Inc.";
    }
}
