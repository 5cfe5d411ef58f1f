namespace Autodesk.InventorBuilder
{
    /// <summary>
    /// Define constants for use in C# (VersionInfo.cs).
    /// VersionInfo.h is backward compatability with existing code.
    /// </summary>
    internal static class VersionInfo
    {
        /// <summary>
        /// This is the version that gets built into a DLL,
        /// and are the norm - to define 4 numbers.
        /// </summary>
        public const string AssemblyVersion = "30.0.15000.0000";

        /// <summary>
        /// Product version number is year plus minor version 
        /// where minor usually 0 such as 2019.0, but occasionally 
        /// the minor is 1 such as 2023.1, and it can also be 
        /// 2 or 4+ making a prerelease update with equally numbered interim release.
        /// </summary>
        public const string ProductVersionYear = "2026";
        /// <summary>
        /// Must stay equal to the first field of AssemblyVersion.
        /// </summary>
        public const string ProductVersionNumberMajor = "30";

        /// <summary>
        /// Copyright char is U+00A9 and for C# we convert to unicode hex: \u00A9
        /// but the Copyright date should track the world, not the product version.
        /// </summary>
        public const string CopyRightFrom1996 = "Copyright © 1996-2025 Autodesk, Inc.";
        public const string CopyRightFrom1997 = "Copyright © 1997-2025 Autodesk, Inc.";
        public const string CopyRightFrom1998 = "Copyright © 1998-2025 Autodesk, Inc.";
        public const string CopyRightFrom1999 = "Copyright © 1999-2025 Autodesk, Inc.";

        public const string CopyRightFrom2000 = "Copyright © 2000-2025 Autodesk, Inc.";
        public const string CopyRightFrom2001 = "Copyright © 2001-2025 Autodesk, Inc.";
        public const string CopyRightFrom2002 = "Copyright © 2002-2025 Autodesk, Inc.";
        public const string CopyRightFrom2003 = "Copyright © 2003-2025 Autodesk, Inc.";

        public const string CopyRightFrom2004 = "Copyright © 2004-2025 Autodesk, Inc.";
        public const string CopyRightFrom2005 = "Copyright © 2005-2025 Autodesk, Inc.";
        public const string CopyRightFrom2006 = "Copyright © 2006-2025 Autodesk, Inc.";
        public const string CopyRightFrom2007 = "Copyright © 2007-2025 Autodesk, Inc.";

        public const string CopyRightFrom2008 = "Copyright © 2008-2025 Autodesk, Inc.";
        public const string CopyRightFrom2009 = "Copyright © 2009-2025 Autodesk, Inc.";
        public const string CopyRightFrom2010 = "Copyright © 2010-2025 Autodesk, Inc.";
        public const string CopyRightFrom2011 = "Copyright © 2011-2025 Autodesk, Inc.";

        public const string CopyRightFrom2012 = "Copyright © 2012-2025 Autodesk, Inc.";
        public const string CopyRightFrom2013 = "Copyright © 2013-2025 Autodesk, Inc.";
        public const string CopyRightFrom2014 = "Copyright © 2014-2025 Autodesk, Inc.";
        public const string CopyRightFrom2015 = "Copyright © 2015-2025 Autodesk, Inc.";

        public const string CopyRightFrom2016 = "Copyright © 2016-2025 Autodesk, Inc.";
        public const string CopyRightFrom2017 = "Copyright © 2017-2025 Autodesk, Inc.";
        public const string CopyRightFrom2018 = "Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2019 = "Copyright © 2025 Autodesk, Inc.";

        public const string CopyRightFrom2020 = "Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2021 = "Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2022 = "Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2023 = "Copyright © 2025 Autodesk, Inc.";

        public const string CopyRightFrom2024 = "Copyright © 2025 Autodesk, Inc.";
        public const string CopyRightFrom2025 = "Copyright © 2025 Autodesk, Inc.";
    }
}
