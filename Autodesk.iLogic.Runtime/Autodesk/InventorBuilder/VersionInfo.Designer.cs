namespace Autodesk.InventorBuilder
{
    #region Version in Strings
    /// <summary>
    /// Version info for AssemblyBuilders.dll
    /// </summary>
    internal static class VersionInfo
    {
        /// <summary>Assembly Version int he format Major.Minor.Build.Rev (using hyphen)</summary>
        public const string AssemblyVersion = "30.0.15000.0000";

        /// <summary>Version year, part of the file version and file description</summary>
        public const string ProductVersionYear = "2026";

        /// <summary>Version number for OLE Server (see Rev), part of the file version</summary>
        public const string ProductVersionNumberMajor = "30";

        /// <summary>Constant copyright string from 1996 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom1996 = "Copyright © 1996-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 1997 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom1997 = "Copyright © 1997-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 1998 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom1998 = "Copyright © 1998-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 1999 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom1999 = "Copyright © 1999-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2000 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2000 = "Copyright © 2000-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2001 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2001 = "Copyright © 2001-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2002 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2002 = "Copyright © 2002-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2003 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2003 = "Copyright © 2003-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2004 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2004 = "Copyright © 2004-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2005 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2005 = "Copyright © 2005-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2006 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2006 = "Copyright © 2006-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2007 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2007 = "Copyright © 2007-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2008 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2008 = "Copyright © 2008-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2009 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2009 = "Copyright © 2009-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2010 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2010 = "Copyright © 2010-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2011 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2011 = "Copyright © 2011-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2012 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2012 = "Copyright © 2012-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2013 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2013 = "Copyright © 2013-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2014 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2014 = "Copyright © 2014-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2015 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2015 = "Copyright © 2015-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2016 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2016 = "Copyright © 2016-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2017 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2017 = "Copyright © 2017-2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2018 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2018 = "Copyright © 2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2019 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2019 = "Copyright © 2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2020 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2020 = "Copyright © 2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2021 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2021 = "Copyright © 2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2022 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2022 = "Copyright © 2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2023 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2023 = "Copyright © 2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2024 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2024 = "Copyright © 2025 Autodesk, Inc.";

        /// <summary>Constant copyright string from 2025 to current year; but refer to user Help-About for actual coverage.</summary>
        public const string CopyRightFrom2025 = "Copyright © 2025 Autodesk, Inc.";
    }
    #endregion
}
