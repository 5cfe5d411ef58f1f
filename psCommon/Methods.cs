/*
 * Locates, reads and writes the INI files that configure the application, and derives install,
 * support-file and Documents paths from them. The static fields are initialised in the order
 * written when the class is first used. The folder fields come first, then the pointer file in the
 * ProgramData folder is read into psSymbolsPointerIni, and the att.ini, program-files and
 * support-file paths are parsed from those lines. The active and place files in the roaming folder
 * are read, or given default keys, during that same initialisation. Section lookups scan raw lines
 * for an exact header and take the first matching key after it, while numbered lists are read key
 * by key through Common.Ini. Several readers call FileDoesNotExistMsg, which ends the whole
 * process when a required file is absent.
 */
namespace psCommon
{
    using System;
    using System.Data;
    using System.IO;
    using System.Linq;
    using Common;
    using System.Windows.Forms;
    using System.Collections.Generic;
    using psCommon.Properties;
    using Microsoft.Win32;

    /// <summary>
    /// Every member is static, so the fields below are shared by all callers and computed once, in
    /// the order written, the first time the type is touched. A field initialiser may only rely on
    /// fields declared above it, because later ones are still null at that point.
    /// </summary>
    public class Methods
    {
        #region VARIABLES
        /// <summary>
        /// This settings value is the title prefix of error boxes and the folder name under
        /// Documents in the typicals, specials and zip paths.
        /// </summary>
        public static string psName = psCommon.Properties.Settings.Default.sProjectSymbols;
        /// <summary>
        /// getPmCompanyName reads pmName, which is a constant, so this works even though pmName is
        /// declared further down; a non-constant static field declared there would still be null
        /// here.
        /// </summary>
        public static string companyName = getPmCompanyName();
        /// <summary>
        /// The roaming and ProgramData folders are the per-user and machine-wide special folders
        /// plus the same folder name that pmName holds. The active and place files live in the
        /// first and the pointer file in the second.
        /// </summary>
        public static string roamingFolder = getRoamingFolder();
        public static string programDataFolder = getProgramDataFolder();
        public static string windowsTempFolder = getWindowsTempFolder();
        public static string windowsMyDocumentsFolder = getWindowsMyDocumentsFolder();
        public const string pmName = "LanleVel";
        public const string psSymbolsPointerFilename = "PSSymbolsPointer.ini";
        /// <summary>
        /// This is built from programDataFolder, which must already be set. If this line came
        /// first, string.Format would turn the null folder into empty text and the path would
        /// become just a backslash plus the file name.
        /// </summary>
        public static string psSymbolsPointerPathFilename = getPsSymbolsPointerPathFilename();
        /// <summary>
        /// This is read from PSSymbolsPointer.ini during type initialisation when that file
        /// exists, and stays null otherwise. Every getPsProgramFiles*, getPsEnterpriseSupportFiles
        /// and getPsCatalogsInstalledINI call returns null while it is null. The att.ini paths and
        /// the folder fields that are built from it during type initialisation are therefore null
        /// when the file is missing.
        /// </summary>
        public static string[] psSymbolsPointerIni = existPsSymbolsPointerIni() ? readPSSymbolsPointerIni() : null;
        public const string psSymbolsActiveFilename = "PSSymbolsActive.ini";
        /// <summary>
        /// This relies on roamingFolder set above, and the next line reads the file at this path.
        /// </summary>
        public static string psSymbolsActivePathFilename = getPsSymbolsActivePathFilename();
        /// <summary>
        /// This is a snapshot taken at type initialisation and never refreshed by this class.
        /// readActiveCatalogs and readXrfData parse this copy, whereas getActiveManufactureName,
        /// getActiveManufactureCode and getPsEnterpriseName read the file again on every call. When
        /// the file is missing, readPSSymbolsActiveIni writes NumEntries=0 keys and this stays null
        /// for the rest of the run.
        /// </summary>
        public static string[] psSymbolsActiveIni = readPSSymbolsActiveIni();
        public const string psPlaceAFilename = "PSPlaceA.ini";
        /// <summary>
        /// This calls getRoamingFolder directly rather than reading the roamingFolder field, so its
        /// value does not depend on field order.
        /// </summary>
        public static string psPlaceAPathFilename = getPsPlaceAPathFilename();
        /// <summary>
        /// Each att.ini path here comes from one section of the pointer file read above. When
        /// psSymbolsPointerIni is null, or the section has no key line, the path is null.
        /// </summary>
        public static string psAttR17PathFilename = getPsAttR17PathFilename();
        public static string psAttR18PathFilename = getPsAttR18PathFilename();
        public static string psAttR19PathFilename = getPsAttR19PathFilename();
        public static string psAttR19OEMPathFilename = getPsAttR19OEMPathFilename();
        public static string psAttR20PathFilename = getPsAttR20PathFilename();
        public static string psAttR20OEMPathFilename = getPsAttR20OEMPathFilename();
        public static string psAttR21PathFilename = getPsAttR21PathFilename();
        public static string psAttR21OEMPathFilename = getPsAttR21OEMPathFilename();

        public const string psAttIniFilename = "att.ini";
        /// <summary>
        /// The user-profile variable is expanded once at type initialisation. As a result,
        /// psAttR22PathFilename points into the current user's roaming folder and, unlike its
        /// neighbours, does not depend on the pointer file.
        /// </summary>
        public const string pathWithEnv = "%USERPROFILE%\\AppData\\Roaming\\LanleVel\\att.ini";
        public static string filePath = Environment.ExpandEnvironmentVariables(pathWithEnv);
        public static string psAttR22PathFilename = filePath;
        /// <summary>
        /// Unlike psAttR22PathFilename above it, this path and the ones after it are computed from
        /// the pointer file.
        /// </summary>
        public static string psAttR22OEMPathFilename = getPsAttR22OEMPathFilename();
        public static string psAttR23PathFilename = getPsAttR23PathFilename();
        public static string psAttR23OEMPathFilename = getPsAttR23OEMPathFilename();



        /// <summary>
        /// These folder values come from the pointer file and are each null when
        /// psSymbolsPointerIni is null, so these lines must stay below its declaration.
        /// </summary>
        public static string psProgramFiles2007 = getPsProgramFiles2007();
        public static string psEnterpriseSupportFiles = getPsEnterpriseSupportFiles();
        public static string psCatalogsInstalledINI = getPsCatalogsInstalledINI();
        public static string psSyladsSymbols = "aaa";
        public static string psProgramFiles2010 = getPsProgramFiles2010();
        public static string psProgramFiles2013 = getPsProgramFiles2013();
        public static string psProgramFilesOEM2013 = getPsProgramFilesOEM2013();
        public static string psProgramFiles2015 = getPsProgramFiles2015();
        public static string psProgramFilesOEM2015 = getPsProgramFilesOEM2015();
        public const string psSymbolsInstalledFilename = "PSSymbolsInstalled.ini";
        /// <summary>
        /// This starts null and nothing in this class assigns it, so callers must set it before
        /// using existPsSymbolsInstalled, getEnterpriseCatalogs, getEnterprisesInstalled,
        /// readPsSymbolsInstalledIni or getPsEnterpriseCode.
        /// </summary>
        public static string psSymbolsInstalledPathFilename = null;
        /// <summary>
        /// Both this line and the next call readPsPlaceAIni, so the place file is opened twice
        /// during initialisation and may have default keys written to it as a side effect.
        /// </summary>
        public static string psActiveEnterpriseName = getPsActiveEnterpriseName();
        public static string psActiveEnterpriseCode = getPsActiveEnterpriseCode();
        public static string sTypicals = psCommon.Properties.Settings.Default.sTypicals;
        public static string sSpecials = psCommon.Properties.Settings.Default.sSpecials;
        public static string sZip = psCommon.Properties.Settings.Default.sZip;
        public static string sFilesToCopy = psCommon.Properties.Settings.Default.sFilesToCopy;
        /// <summary>
        /// These paths are Documents, then psName, then a settings folder name, so sTypicals,
        /// sSpecials, sZip and sFilesToCopy above must be initialised first.
        /// </summary>
        public static string psTypicalsPath = getPsTypicalsPath();
        public static string psSpecialsPath = getPsSpecialsPath();
        public static string psZipCopyFilesPath = getPsZipCopyFilesPath();
        public static string psZipFilesPath = getPsZipFilesPath();
        /// <summary>
        /// This combines psEnterpriseSupportFiles and psActiveEnterpriseCode, both set above;
        /// string.Format turns a null part into empty text.
        /// </summary>
        public static string psActiveEnterpriseXrfPathFilename = getPsActiveEnterpriseXrfPathFilename();
        public static bool isValidAccessCode = false;
        /// <summary>
        /// This stays empty until a caller sets it. readZxfFile reads whatever path is here and
        /// ends the process when that path does not exist.
        /// </summary>
        public static string zxfPath = "";
        private static bool dev = registry.pmDebugMessagesValueGet();
        #endregion
        #region METHODS
        /// <summary>
        /// Returns true only when the att.ini path was derived (it is null without the pointer
        /// file) and a file exists there. existPsAttR18, existPsAttR19 and existPsAttR19OEM do the
        /// same for their own fields.
        /// </summary>
        public static bool existPsAttR17()
        {
            string str = psAttR17PathFilename;
            FileInfo fileInfo;
            // Check for valid, if not return false
            if (Common.valid.str(str))
            {
                fileInfo = new FileInfo(str);
                if (fileInfo.Exists)
                {
                    return true;
                }
            }
            return false;
        }

        public static bool existPsAttR18()
        {
            string str = psAttR18PathFilename;
            // Check for valid, if not return false
            FileInfo fileInfo;
            if (Common.valid.str(str))
            {
                fileInfo = new FileInfo(str);
                if (fileInfo.Exists)
                {
                    return true;
                }
            }
            return false;
        }

        public static bool existPsAttR19()
        {
            string str = psAttR19PathFilename;
            FileInfo fileInfo;
            // Check for valid, if not return false
            if (Common.valid.str(str))
            {
                fileInfo = new FileInfo(str);
                if (fileInfo.Exists)
                {
                    return true;
                }
            }
            return false;
        }

        public static bool existPsAttR19OEM()
        {
            string str = psAttR19OEMPathFilename;
            FileInfo fileInfo;
            // Check for valid, if not return false
            if (Common.valid.str(str))
            {
                fileInfo = new FileInfo(str);
                if (fileInfo.Exists)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Unlike the file-only checks, both overloads also require the roaming folder itself to
        /// exist, so a path elsewhere still fails when that folder is missing. readZxfFile also
        /// uses the overload that takes a path, to check the zxf file.
        /// </summary>
        public static bool existPsSymbolsActiveIni()
        {
            if (new DirectoryInfo(roamingFolder).Exists && File.Exists(psSymbolsActivePathFilename))
            {
                return true;
            }
            return false;
        }

        public static bool existPsSymbolsActiveIni(string psSActive)
        {
            if (new DirectoryInfo(roamingFolder).Exists && File.Exists(psSActive))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// This makes the same two-step check against the ProgramData folder. Type initialisation
        /// calls the parameterless form to decide whether psSymbolsPointerIni is read or left null.
        /// </summary>
        public static bool existPsSymbolsPointerIni()
        {
            if (new DirectoryInfo(programDataFolder).Exists && File.Exists(psSymbolsPointerPathFilename))
            {
                return true;
            }
            return false;
        }

        public static bool existPsSymbolsPointerIni(string psSPointer)
        {
            if (new DirectoryInfo(programDataFolder).Exists && File.Exists(psSPointer))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// The xrf path is always a string, because string.Format turns nulls into empty text. With
        /// no support folder and no code it is just ".xrf", which FileInfo resolves against the
        /// current directory.
        /// </summary>
        public static bool existPsActiveEnterpriseXrf()
        {
            if (new FileInfo(psActiveEnterpriseXrfPathFilename).Exists)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// This checks only the file and not the roaming folder; readPsPlaceAIni calls the overload
        /// that takes the path.
        /// </summary>
        public static bool existPsPlaceAIni()
        {
            if (File.Exists(psPlaceAPathFilename))
            {
                return true;
            }
            return false;
        }

        public static bool existPsPlaceAIni(string prideRaIni)
        {
            if (File.Exists(prideRaIni))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// This reads the psSymbolsInstalledPathFilename field, which starts null. The overload
        /// below applies the same two steps to a path the caller gives.
        /// </summary>
        public static bool existPsSymbolsInstalled()
        {
            string str = psSymbolsInstalledPathFilename;
            FileInfo fileInfo;
            if (Common.valid.str(str))
            {
                fileInfo = new FileInfo(str);
                if (fileInfo.Exists)
                {
                    return true;
                }
            }
            return false;
        }

        public static bool existPsSymbolsInstalled(string pssPath)
        {
            FileInfo fileInfo;
            if (Common.valid.str(pssPath))
            {
                fileInfo = new FileInfo(pssPath);
                if (fileInfo.Exists)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Returns null only when the caller says the file is missing. Otherwise it reads keys "1"
        /// to "7" of the given section and always returns seven elements. The file is not checked
        /// here, so pairing the flag with the matching existPsAtt* result is up to the caller.
        /// </summary>
        public static string[] getAttIniAttributes(bool doesFileExist, string attIniPathFilename, string category)
        {
            string[] result;
            if (doesFileExist == false)
            {
                return null;
            }
            else
            {
                string[] attributes = new string[0];
                for (int i = 1; i <= 7; i = checked(i + 1))
                {
                    // The value read is split on NUL and only the first piece is kept, so anything
                    // after a NUL is dropped. The array then grows by one slot per key.
                    string[] valueParts = Common.Ini.IniReadValue(attIniPathFilename, category, i.ToString()).Split((char)0);
                    attributes = (string[])Common.Methods.ResizeArray(attributes, attributes.Length + 1);
                    attributes[attributes.Length - 1] = valueParts[0];
                }
                result = attributes;
            }
            return result;
        }

        /// <summary>
        /// Returns {0, 0} unless every step succeeds. The file must exist and contain a line that
        /// is exactly ---CAT---, followed by a line with five comma fields. It must also contain a
        /// line that is exactly ---OPT---, preceded by a line with five fields, and all three
        /// numbers must be above zero. For example, a CAT line "a,b,c,d,12" and an OPT line
        /// "p,q,r,4,2" give {12, 6}.
        /// </summary>
        public static int[] getDefCatPnLengthAndOverall(string fileNameAndPath)
        {
            int[] numArray = new int[2];
            FileInfo fileInfo = new FileInfo(fileNameAndPath);
            // If the file name with the path matched what is passed in.
            if (fileInfo.Exists == true)
            {
                string[] SifContent = Common.Files.readFile(fileInfo.FullName);
                // If the SIF file content contains this string, we will process it.
                if (SifContent.Contains("---CAT---") == true)
                {
                    // Assign the array after this item "---CAT---" + 1 across the split as a string array.
                    string[] str = SifContent[Array.IndexOf(SifContent, "---CAT---") + 1].Split(new char[] { ',' });
                    if (str != null && str.Length == 5 && SifContent.Contains("---OPT---") == true)
                    {
                        // Assign this array as the index of before the ---OPT--- across the split as a string array.
                        string[] OPT = SifContent[Array.IndexOf(SifContent, "---OPT---") - 1].Split(new char[] { ',' });
                        if (OPT != null && OPT.Length == 5)
                        {
                            // Assign an Integer (org_num_parts) to the first split, 5th item as an integer
                            int org_num_parts = Convert.ToInt16(str[4]);
                            // Assign an Integer (num_parts) to the second split, 4th item as an integer
                            int num_parts = Convert.ToInt16(OPT[3]);
                            // Assign an Integer: (dxfCurveCalculations) to the second split, 5th item as an integer
                            int dxfCurveCalculations = Convert.ToInt16(OPT[4]);
                            // A zero or negative value leaves both slots at 0, which is the same
                            // result as for a missing file.
                            if (org_num_parts > 0 && num_parts > 0 && dxfCurveCalculations > 0)
                            {
                                // Assign the first split integer to the first element in the array.
                                numArray[0] = org_num_parts;
                                // Assign the sum of the second and third splits to the integer element in the array.
                                numArray[1] = num_parts + dxfCurveCalculations;
                            }
                        }
                    }
                }
            }
            // It returns the array.
            return numArray;
        }

        /// <summary>
        /// Scans the place file's lines for the [PSPlace] header. It then returns the text after
        /// the first '=' of the first later line that starts with ActiveMfgLongName= and has at
        /// least one character after it, so "ActiveMfgLongName=Example" gives "Example". The header
        /// flag is never cleared, so a match in a later section also counts, and null comes back
        /// when no line matches.
        /// </summary>
        public static string getPsActiveEnterpriseName()
        {
            // readPsPlaceAIni may write default keys before it returns the lines.
            string[] strArrays = readPsPlaceAIni();
            if (strArrays != null && strArrays.Length != 0)
            {
                string str = null;
                string str1 = "ActiveMfgLongName=";
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str2 = strArrays[i];
                    if (str2 == "[PSPlace]")
                    {
                        str = str2;
                    }
                    else if (str != null && str2.Contains("=") == true && str2.Length > str1.Length && str2.Substring(0, str1.Length) == str1)
                    {
                        return str2.Substring(checked(str2.IndexOf("=") + 1));
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// From the lines after [Active Enterprises], this collects the text after the first '-' of
        /// each key line longer than two characters, so "1=ABC-Name" adds "Name". The list is
        /// returned when a NumEntries line is reached, so only entries listed before it count, and
        /// without such a line the result is null. A line with no '-' is added whole, because
        /// IndexOf gives -1 and Substring(0) keeps everything.
        /// </summary>
        public static string[] getActiveManufactureName()
        {
            string[] strArrays = readPSSymbolsActiveIni();
            if (strArrays != null && strArrays.Length != 0)
            {
                string iss = null;
                List<string> strs = new List<string>();
                string str1 = "1=";
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str = strArrays[i];
                    if (str == "[Active Enterprises]")
                    {
                        iss = str;
                    }
                    else if (iss != null && str.Contains("=") == true && str.Length > str1.Length)
                    {
                        if (str.Contains("NumEntries=") == false)
                        {
                            strs.Add(str.Substring(checked(str.IndexOf("-") + 1)));
                        }
                        if (str.Contains("NumEntries=") == true)
                        {
                            return strs.ToArray();
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// This walks the file the same way as getActiveManufactureName, but each entry is the
        /// three characters after the first '=', so "1=ABC-Name" adds "ABC". A key line with fewer
        /// than three characters after '=' makes Substring throw ArgumentOutOfRangeException.
        /// </summary>
        public static string[] getActiveManufactureCode()
        {
            string[] strArrays = readPSSymbolsActiveIni();
            if (strArrays != null && strArrays.Length != 0)
            {
                string iss = null;
                List<string> strs = new List<string>();
                string str1 = "1=";
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str = strArrays[i];
                    if (str == "[Active Enterprises]")
                    {
                        iss = str;
                    }
                    else if (iss != null && str.Contains("=") == true && str.Length > str1.Length)
                    {
                        if (str.Contains("NumEntries=") == false)
                        {
                            strs.Add(str.Substring(checked(str.IndexOf("=") + 1), 3));
                        }
                        if (str.Contains("NumEntries=") == true)
                        {
                            return strs.ToArray();
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// This works like getPsActiveEnterpriseName with the ActiveMfg= prefix, but the length
        /// test is &gt;=, so "ActiveMfg=" with nothing after it returns an empty string.
        /// "ActiveMfgType=..." and "ActiveMfgLongName=..." do not match, because their tenth
        /// character is a letter, not '='.
        /// </summary>
        public static string getPsActiveEnterpriseCode()
        {
            string[] strArrays = readPsPlaceAIni();
            if (strArrays != null && strArrays.Length != 0)
            {
                string str = null;
                string str1 = "ActiveMfg=";
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str2 = strArrays[i];
                    if (str2 == "[PSPlace]")
                    {
                        str = str2;
                    }
                    else if (str != null && str2.Contains("=") == true && str2.Length >= str1.Length && str2.Substring(0, str1.Length) == str1)
                    {
                        return str2.Substring(checked(str2.IndexOf("=") + 1));
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// With support folder "D:\Support\" and code "ABC" this gives "D:\Support\ABC.xrf". No
        /// separator is added, so the folder value must already end with one.
        /// </summary>
        public static string getPsActiveEnterpriseXrfPathFilename()
        {
            return string.Format("{0}{1}.xrf", psEnterpriseSupportFiles, psActiveEnterpriseCode);
        }

        /// <summary>
        /// getPsProgramFiles2007 is called twice, once for the test and once to build the path, so
        /// the pointer lines are scanned twice. att.ini is appended directly to the folder value
        /// returned by validateStrEndsWthBackslash.
        /// </summary>
        public static string getPsAttR17PathFilename()
        {
            if (Common.valid.str(getPsProgramFiles2007()) == true)
            {
                return string.Format("{0}{1}", getPsProgramFiles2007(), "att.ini");
            }
            return null;
        }

        public static string getPsAttR18PathFilename()
        {
            if (Common.valid.str(getPsProgramFiles2010()) == true)
            {
                return string.Format("{0}{1}", getPsProgramFiles2010(), "att.ini");
            }
            return null;
        }

        /// <summary>
        /// Each remaining att.ini builder reads one pointer-file folder once, appends att.ini to
        /// it, and returns null when that folder was not found.
        /// </summary>
        public static string getPsAttR19PathFilename()
        {
            string psProgramFiles2013 = getPsProgramFiles2013();
            if (Common.valid.str(psProgramFiles2013) == true)
            {
                return string.Format("{0}{1}", psProgramFiles2013, "att.ini");
            }
            return null;
        }

        public static string getPsAttR19OEMPathFilename()
        {
            string psProgramFilesOEM2013 = getPsProgramFilesOEM2013();
            if (Common.valid.str(psProgramFilesOEM2013) == true)
            {
                return string.Format("{0}{1}", psProgramFilesOEM2013, "att.ini");
            }
            return null;
        }

        public static string getPsAttR20PathFilename()
        {
            string psProgramFiles2015 = getPsProgramFiles2015();
            if (Common.valid.str(psProgramFiles2015) == true)
            {
                return string.Format("{0}{1}", psProgramFiles2015, "att.ini");
            }
            return null;
        }

        public static string getPsAttR20OEMPathFilename()
        {
            string psProgramFilesOEM2015 = getPsProgramFilesOEM2015();
            if (Common.valid.str(psProgramFilesOEM2015) == true)
            {
                return string.Format("{0}{1}", psProgramFilesOEM2015, "att.ini");
            }
            return null;
        }

        /// <summary>
        /// The R21 builders read the [ProgramFiles2017] and [ProgramFilesOEM2017] sections.
        /// </summary>
        public static string getPsAttR21PathFilename()
        {
            string psProgramFiles2017 = getPsProgramFiles2017();
            if (Common.valid.str(psProgramFiles2017) == true)
            {
                return string.Format("{0}{1}", psProgramFiles2017, "att.ini");
            }
            return null;
        }

        public static string getPsAttR21OEMPathFilename()
        {
            string psProgramFilesOEM2017 = getPsProgramFilesOEM2017();
            if (Common.valid.str(psProgramFilesOEM2017) == true)
            {
                return string.Format("{0}{1}", psProgramFilesOEM2017, "att.ini");
            }
            return null;
        }

        public static string getPsAttR22OEMPathFilename()
        {
            string psProgramFilesOEM2018 = getPsProgramFilesOEM2018();
            if (Common.valid.str(psProgramFilesOEM2018) == true)
            {
                return string.Format("{0}{1}", psProgramFilesOEM2018, "att.ini");
            }
            return null;
        }

        public static string getPsAttR22PathFilename()
        {
            string psProgramFiles2018 = getPsProgramFiles2018();
            if (Common.valid.str(psProgramFiles2018) == true)
            {
                return string.Format("{0}{1}", psProgramFiles2018, "att.ini");
            }
            return null;
        }

        /// <summary>
        /// This reads the same [ProgramFilesOEM2018] section as getPsAttR22OEMPathFilename, so both
        /// return the same path; getPsAttR23PathFilename and getPsAttR22PathFilename likewise share
        /// [ProgramFiles2018].
        /// </summary>
        public static string getPsAttR23OEMPathFilename()
        {
            string psProgramFilesOEM2018 = getPsProgramFilesOEM2018();
            if (Common.valid.str(psProgramFilesOEM2018) == true)
            {
                return string.Format("{0}{1}", psProgramFilesOEM2018, "att.ini");
            }
            return null;
        }

        public static string getPsAttR23PathFilename()
        {
            string psProgramFiles2018 = getPsProgramFiles2018();
            if (Common.valid.str(psProgramFiles2018) == true)
            {
                return string.Format("{0}{1}", psProgramFiles2018, "att.ini");
            }
            return null;
        }

        /// <summary>
        /// Every pointer-section reader waits for its exact header line, takes the first later line
        /// containing '=', and passes the text after that '=' through validateStrEndsWthBackslash.
        /// For example, "Path=C:\Cat" under [PSCatalogsInstalledINI] passes "C:\Cat". The flag is
        /// never cleared, so a section with no key line yields the first key of the next section.
        /// Null is returned when the header is absent or psSymbolsPointerIni is null.
        /// </summary>
        public static string getPsCatalogsInstalledINI()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[PSCatalogsInstalledINI]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// With shortVersion true, the code is first turned into the enterprise's long name by
        /// getPsEnterpriseName, and that name is the section read; otherwise enterpriseCode itself
        /// is the section name. NumEntries sets how many numbered keys are read, so NumEntries 3
        /// reads keys 1, 2 and 3 and returns three values. Any failed step leaves the empty array,
        /// so the result is never null.
        /// </summary>
        public static string[] getEnterpriseCatalogs(string enterpriseCode, bool shortVersion)
        {
            string[] catalogs = new string[0];
            // Check for enterpriseName, return a string
            string iss;

            if (shortVersion) 
            {
                iss = getPsEnterpriseName(enterpriseCode);
            }
            else
            {
                iss = enterpriseCode;
            }
            if (Common.valid.str(iss) == true)
            {
                string str = psSymbolsInstalledPathFilename;
                // Get number of entries in the ini file
                string str1 = Common.Ini.IniReadValue(str, iss, "NumEntries");
                // The count is parsed only when the value read contains a NUL, and only the text
                // before the first NUL is used.
                if (str1.Contains('\0'.ToString()))
                {
                    string[] strArrays = str1.Split((char)0);
                    string strArrays1 = strArrays[0];
                    if (strArrays1 != null && strArrays1.Length > 0)
                    {
                        // Convert.ToInt16 throws on non-numeric or out-of-range text, and the +1
                        // turns the count into the loop's exclusive bound.
                        int num = checked(Convert.ToInt16(strArrays[0]) + 1);
                        for (int i = 1; i < num; i = checked(i + 1))
                        {
                            // Read each numbered entry of the section.
                            string[] valueParts = Common.Ini.IniReadValue(str, iss, i.ToString()).Split((char)0);
                            catalogs = (string[])Common.Methods.ResizeArray(catalogs, checked(catalogs.Length + 1));
                            catalogs[checked(catalogs.Length - 1)] = valueParts[0];
                        }
                    }
                }
            }
            return catalogs;
        }

        // Read the value in PSSymbolsInstalled.ini at the Installed Manufacturers Header under the "NumEntries" value.
        // Cycle through the file starting at line 1 and gathering the value for each file.
        // These are the codes for each manufacturer, return this list.

        public static string[] getEnterprisesInstalled()
        {
            // The caller must have set psSymbolsInstalledPathFilename. Unlike
            // getEnterpriseCatalogs, this method parses NumEntries without first checking the
            // value for a NUL.
            string str = psSymbolsInstalledPathFilename;
            string[] enterprises = new string[0];
            string[] strArrays = Common.Ini.IniReadValue(str, "Installed Manufacturers", "NumEntries").Split(new char[] { (char)0 });
            string str1 = strArrays[0];
            if (Common.valid.str(str1))
            {
                // For example, NumEntries 2 makes num 3, so keys 1 and 2 of Installed
                // Manufacturers are read and each value is cut at its first NUL.
                int num = checked(Convert.ToInt16(strArrays[0]) + 1);

                for (int i = 1; i < num; i = checked(i + 1))
                {
                    // Read each numbered entry of the section.
                    string[] valueParts = Common.Ini.IniReadValue(str, "Installed Manufacturers", i.ToString()).Split((char)0);
                    enterprises = (string[])Common.Methods.ResizeArray(enterprises, checked(enterprises.Length + 1));
                    enterprises[checked(enterprises.Length - 1)] = valueParts[0];
                }
            }
            return enterprises;
        }

        /// <summary>
        /// Read the value in PSSymbolsActive.ini at the Active Enterprises Header.
        /// Cycle through the file until you find our enterprise, 302=XYZ-404 for example.
        /// These are the long names for these codes, return this entry.
        /// </summary>
        /// <param name="enterpriseCode"></param>
        /// <returns>String Name of Manufacturer</returns>
        public static string getPsEnterpriseName(string enterpriseCode)
        {
            // Validate that this file is not null and is greater than length 0
            string[] psActiveIniFile = readPSSymbolsActiveIni();
            // The file is read again on every call rather than taken from psSymbolsActiveIni.
            if (psActiveIniFile != null && psActiveIniFile.Length != 0)
            {
                // Declare an iterator outside of loop scope.
                int iter = 0;
                // iter2 is the key number expected on the next line checked. The first line after
                // the header must contain "1=" plus the code, the second "2=" plus the code, and
                // so on, compared without regard to case. It is never reset, so a second header
                // continues the count.
                int iter2 = 1;
                foreach (string item in psActiveIniFile)
                {
                    // After this increment, iter is the index of the line below the current one,
                    // so the inner loop starts just under the header.
                    iter++;
                    // If the item is the header "Active Enterprise"
                    if (item == "[Active Enterprises]")
                    {
                        // cycle through the rest of the file.
                        for(int i = iter; i < psActiveIniFile.Length; i++)
                        {
                            // IndexOf matches anywhere in the line, so a shorter code also matches
                            // a longer one; for example, code "AB" matches "1=ABC-...".
                            if (psActiveIniFile[i].IndexOf(iter2 + "=" + enterpriseCode, StringComparison.OrdinalIgnoreCase) >= 0)
                            {
                                // find where the item looks like "302=XYZ-404" and get the index of the minus.
                                int startIndex = psActiveIniFile[i].IndexOf('-') + 2;
                                // Starting two past the '-' skips the dash and one more character,
                                // so "1=ABC- Name" returns "Name". With no '-' the start is 1 and
                                // all but the first character come back.
                                return psActiveIniFile[i].Substring(startIndex);
                            }
                            iter2++;
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// This uses getRoamingFolder, so the place file sits in the same folder as
        /// PSSymbolsActive.ini.
        /// </summary>
        public static string getPsPlaceAPathFilename()
        {
            return string.Format("{0}\\{1}", getRoamingFolder(), psPlaceAFilename);
        }

        /// <summary>
        /// Returns the same path as getRoamingFolder.
        /// </summary>
        public static string getApplicationDataFolder()
        {
            return string.Concat(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "\\LanleVel");
        }

        public static string getPmCompanyName()
        {
            return string.Format("{0}, Inc.", pmName);
        }

        /// <summary>
        /// Read the value in PSSymbolsInstalled.ini under the Installed Manufacturers Header.
        /// Cycle through the file until you match a value, using the short name.
        /// These are the codes for each manufacturer, return the associated code.
        /// </summary>
        /// <param name="enterpriseName">String Manufacturer Name</param>
        /// <returns>String Manufacturer Code</returns>
        public static string getPsEnterpriseCode(string enterpriseName)
        {
            // readPsSymbolsInstalledIni ends the process when psSymbolsInstalledPathFilename does
            // not name an existing file, so this method does not return in that case.
            string[] psInstallFile = readPsSymbolsInstalledIni();
            if (psInstallFile != null && psInstallFile.Length != 0)
            {
                // The name is upper-cased and wrapped, so "Name" is searched for as " - NAME]". A
                // null enterpriseName throws NullReferenceException here.
                string nameToFind = string.Format(" - {0}]", enterpriseName.ToUpper());
                foreach (string item in psInstallFile)
                {
                    // Substring(4) must equal the pattern exactly, so only a line with exactly
                    // four characters before it matches; "[ABC - NAME]" returns "ABC", the three
                    // characters after the bracket. The pattern has at least four characters, so
                    // once Contains succeeds Substring(4) stays in range. The comparison is
                    // case-sensitive, so the file must hold the name in capitals.
                    if (item.Contains(nameToFind) && item.Substring(4) == nameToFind)
                    {
                        return item.Substring(1, 3);
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// This uses the same section walk as getPsCatalogsInstalledINI, for [MfgSupportFiles]; the
        /// result becomes the folder part of the xrf path.
        /// </summary>
        public static string getPsEnterpriseSupportFiles()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[MfgSupportFiles]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsmBaseFilenameNew(string enterpriseCode, bool SMT)
        {
            if (SMT == false)
            {
                return string.Format("{0}", enterpriseCode);
            }
            return string.Format("{0}SMT", enterpriseCode);
        }

        /// <summary>
        /// Puts the first character of partNumber in front of the base name, so code "ABC", part
        /// "7X" and smt true give "7ABCSMT". An empty partNumber makes Substring throw
        /// ArgumentOutOfRangeException, and a null one throws NullReferenceException.
        /// </summary>
        public static string getPsmPartialFilename(string enterpriseCode, string partNumber, bool smt)
        {
            string str = getPsmBaseFilenameNew(enterpriseCode, smt);
            string firstChar = partNumber.Substring(0, 1);
            return string.Format("{0}{1}", firstChar, str);
        }

        /// <summary>
        /// Appends 2 to the partial name (getPsm3dFilename appends 3), so the example above becomes
        /// "7ABCSMT2".
        /// </summary>
        public static string getPsm2dFilename(string enterpriseCode, string partNumber, bool smt)
        {
            return string.Format("{0}2", getPsmPartialFilename(enterpriseCode, partNumber, smt));
        }

        public static string getPsm3dFilename(string enterpriseCode, string partNumber, bool smt)
        {
            return string.Format("{0}3", getPsmPartialFilename(enterpriseCode, partNumber, smt));
        }

        /// <summary>
        /// Reads [ProgramFiles2007] with the walk described at getPsCatalogsInstalledINI. The
        /// getPsProgramFiles* readers below differ only in the header they wait for.
        /// </summary>
        public static string getPsProgramFiles2007()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFiles2007]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFiles2010()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFiles2010]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFiles2013()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFiles2013]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFilesOEM2013()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFilesOEM2013]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFiles2015()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFiles2015]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFilesOEM2015()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFilesOEM2015]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFiles2017()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFiles2017]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFilesOEM2017()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFilesOEM2017]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFiles2018()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFiles2018]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        public static string getPsProgramFilesOEM2018()
        {
            if (psSymbolsPointerIni != null && psSymbolsPointerIni.Length != 0)
            {
                string str = null;
                string[] strArrays = psSymbolsPointerIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str1 = strArrays[i];
                    if (str1 == "[ProgramFilesOEM2018]")
                    {
                        str = str1;
                    }
                    else if (str != null && str1.Contains("=") == true)
                    {
                        return Common.Methods.validateStrEndsWthBackslash(str1.Substring(checked(str1.IndexOf("=") + 1)));
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// When psCatalogsInstalledINI fails the check, the error goes to Common.Methods.Message
        /// and null is returned, but the process keeps running.
        /// </summary>
        public static string getPsProgramFilesCADCAT()
        {
            if (Common.valid.str(psSymbolsInstalledFilename) == true)
            {
                if (Common.valid.str(psCatalogsInstalledINI) == true)
                {
                    return getPsProgramFilesCADCATValidate(psCatalogsInstalledINI, psSymbolsInstalledFilename);
                }
                else
                {
                    Common.Methods.Message(new Exception(string.Format("The {0} folder path for {1} is invalid.", psName, psSymbolsInstalledFilename)));
                }
            }
            else
            {
                Common.Methods.Message(new Exception(string.Format("The {0} code file name for psSymbolsInstalled.ini is invalid.", psName)));
            }
            return null;
        }

        /// <summary>
        /// folderString is itself used as a format string, with {0} replaced by tempPath (here the
        /// PSSymbolsInstalled.ini name), {1} by pmName and {2} by psName. For "D:\Cat\{2}", the
        /// folder checked is D:\Cat\ followed by psName, and the file looked for is that folder, a
        /// backslash and PSSymbolsInstalled.ini. A placeholder beyond {2} or an unmatched brace
        /// makes string.Format throw FormatException.
        /// </summary>
        public static string getPsProgramFilesCADCATValidate(string folderString, string tempPath)
        {
            string str = "{0}\\{1}";
            string arg = string.Format(folderString, tempPath, pmName, psName);
            if (Common.valid.folder(arg) == true)
            {
                string str1 = string.Format(str, arg, psSymbolsInstalledFilename);
                if (Common.valid.file(str1) == true)
                {
                    return str1;
                }
            }
            return null;
        }

        /// <summary>
        /// This reads the roamingFolder field, so it gives a proper path only after that field is
        /// set; type initialisation calls it after that point.
        /// </summary>
        public static string getPsSymbolsActivePathFilename()
        {
            return string.Format("{0}\\{1}", roamingFolder, psSymbolsActiveFilename);
        }

        public static string getPsSymbolsPointerPathFilename()
        {
            return string.Format("{0}\\{1}", programDataFolder, psSymbolsPointerFilename);
        }

        /// <summary>
        /// The Documents paths are joined with single backslashes and are not checked for existence
        /// here.
        /// </summary>
        public static string getPsTypicalsPath()
        {
            return string.Format("{0}\\{1}\\{2}", windowsMyDocumentsFolder, psName, sTypicals);
        }

        public static string getPsSpecialsPath()
        {
            return string.Format("{0}\\{1}\\{2}", windowsMyDocumentsFolder, psName, sSpecials);
        }

        public static string getPsZipCopyFilesPath()
        {
            return string.Format("{0}\\{1}\\{2}\\{3}", windowsMyDocumentsFolder, psName, sZip, sFilesToCopy);
        }

        public static string getPsZipFilesPath()
        {
            return string.Format("{0}\\{1}\\{2}", windowsMyDocumentsFolder, psName, sZip);
        }

        public static string getRoamingFolder()
        {
            return string.Concat(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "\\LanleVel");
        }

        public static string getProgramDataFolder()
        {
            return string.Concat(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "\\LanleVel");
        }

        public static string getWindowsMyDocumentsFolder()
        {
            return Environment.GetFolderPath(Environment.SpecialFolder.Personal);
        }

        public static string getWindowsTempFolder()
        {
            // GetTempPath returns a path ending in a directory separator.
            return System.IO.Path.GetTempPath();
        }

        /// <summary>
        /// This parses the psSymbolsActiveIni snapshot rather than the file. It takes every line
        /// whose key is one or two characters long, in any section, and keeps the text after '=',
        /// so "12=Cat" gives "Cat" and "1=" gives an empty entry. NumEntries keys and headers such
        /// as [Active Catalogs] are skipped, and null is returned when the snapshot is null or
        /// empty.
        /// </summary>
        public static string[] readActiveCatalogs()
        {
            if (psSymbolsActiveIni != null && psSymbolsActiveIni.Count() > 0)
            {
                string[] entries = new string[0];
                string[] strArrays = psSymbolsActiveIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str = strArrays[i];
                    // Lines too short to hold '=' at index 1 or 2, such as a blank line, are
                    // skipped.
                    if ((str.Length > 1 && str.Substring(1, 1) == "=") || (str.Length > 2 && str.Substring(2, 1) == "="))
                    {
                        entries = (string[])Common.Methods.ResizeArray(entries, checked(entries.Length + 1));
                        // Because index 1 is checked first, a line like "1==x" takes the
                        // one-character branch and keeps "=x".
                        if (str.Substring(1, 1) == "=")
                        {
                            entries[checked(entries.Length - 1)] = str.Substring(2, checked(str.Length - 2));
                        }
                        else if (str.Substring(2, 1) == "=")
                        {
                            entries[checked(entries.Length - 1)] = str.Substring(3, checked(str.Length - 3));
                        }
                    }
                }
                return entries;
            }
            return null;
        }

        /// <summary>
        /// Reads the file named by zxfPath line by line into a growing array. The existence check
        /// is the PSSymbolsActive.ini one, so the roaming folder must also exist.
        /// </summary>
        public static string[] readZxfFile()
        {
            string str = zxfPath;
            if (existPsSymbolsActiveIni(str))
            {
                try
                {
                    StreamReader streamReader = File.OpenText(str);
                    int num = 0;
                    string str1;
                    string[] strArrays = new string[0];
                    while ((str1 = streamReader.ReadLine()) != null)
                    {
                        // The array grows by one slot per line through ResizeArray, so num is
                        // always the index of the new last slot.
                        strArrays = (string[])Common.Methods.ResizeArray(strArrays, checked(strArrays.Length + 1));
                        strArrays[num] = str1;
                        num = checked(num + 1);
                    }
                    streamReader.Close();
                    return strArrays;
                }
                catch (FileNotFoundException fileNotFoundException)
                {
                    MessageBox.Show(fileNotFoundException.Message, string.Format("{0} Error", psName), MessageBoxButtons.OK, MessageBoxIcon.Hand);
                }
            }
            // This is reached both when the check fails and after the FileNotFoundException box.
            // The message names PSSymbolsActive.ini, not the zxf file, and then the process ends.
            FileDoesNotExistMsg(psSymbolsActiveFilename, str);
            return null;
        }

        /// <summary>
        /// The file exists only if the roaming folder exists too. When either is missing, this
        /// writes NumEntries=0 under [Active Catalogs] and [Active Enterprises] through IniFile and
        /// returns null instead of ending the process, so callers must handle null. A
        /// FileNotFoundException between the check and the open shows a box and also returns null;
        /// other I/O exceptions are not caught.
        /// </summary>
        public static string[] readPSSymbolsActiveIni()
        {
            string str = psSymbolsActivePathFilename;
            // The file exists only if the roaming LanleVel folder exists too.
            if (existPsSymbolsActiveIni(str))
            {
                try
                {
                    StreamReader streamReader = File.OpenText(str);
                    int num = 0;
                    string str1;
                    string[] strArrays = new string[0];
                    while ((str1 = streamReader.ReadLine()) != null)
                    {
                        strArrays = (string[])Common.Methods.ResizeArray(strArrays, checked(strArrays.Length + 1));
                        strArrays[num] = str1;
                        num = checked(num + 1);
                    }
                    streamReader.Close();
                    return strArrays;
                }
                catch (FileNotFoundException fileNotFoundException)
                {
                    MessageBox.Show(fileNotFoundException.Message, string.Format("{0} Error", psName), MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return null;
                }
            }
            else
            {
                IniFile attIni = new IniFile(psSymbolsActivePathFilename);
                attIni.WriteString("Active Catalogs", "NumEntries", "0");
                attIni.WriteString("Active Enterprises", "NumEntries", "0");
                return null;
            }
        }

        /// <summary>
        /// Writes the same value into Left, Right, Top and Bottom of eight dialog sections of the
        /// place file, plus IsReopt of Catalog Viewer DLL, which is 33 keys in all. The value is
        /// returned unchanged.
        /// </summary>
        public static int resetAllDialogPositions(int value)
        {
            IniFile prideRaAIni = new IniFile(psPlaceAPathFilename);
            prideRaAIni.WriteInteger("Catalog Viewer DLL", "Left", value);
            prideRaAIni.WriteInteger("Catalog Viewer DLL", "Right", value);
            prideRaAIni.WriteInteger("Catalog Viewer DLL", "Top", value);
            prideRaAIni.WriteInteger("Catalog Viewer DLL", "Bottom", value);
            prideRaAIni.WriteInteger("Catalog Viewer DLL", "IsReopt", value);
            prideRaAIni.WriteInteger("Replace Dialog", "Left", value);
            prideRaAIni.WriteInteger("Replace Dialog", "Right", value);
            prideRaAIni.WriteInteger("Replace Dialog", "Top", value);
            prideRaAIni.WriteInteger("Replace Dialog", "Bottom", value);
            prideRaAIni.WriteInteger("Prefs Dialog", "Left", value);
            prideRaAIni.WriteInteger("Prefs Dialog", "Right", value);
            prideRaAIni.WriteInteger("Prefs Dialog", "Top", value);
            prideRaAIni.WriteInteger("Prefs Dialog", "Bottom", value);
            prideRaAIni.WriteInteger("Option Dialog", "Left", value);
            prideRaAIni.WriteInteger("Option Dialog", "Right", value);
            prideRaAIni.WriteInteger("Option Dialog", "Top", value);
            prideRaAIni.WriteInteger("Option Dialog", "Bottom", value);
            prideRaAIni.WriteInteger("Sif Dialog", "Left", value);
            prideRaAIni.WriteInteger("Sif Dialog", "Right", value);
            prideRaAIni.WriteInteger("Sif Dialog", "Top", value);
            prideRaAIni.WriteInteger("Sif Dialog", "Bottom", value);
            prideRaAIni.WriteInteger("Scale Dialog", "Left", value);
            prideRaAIni.WriteInteger("Scale Dialog", "Right", value);
            prideRaAIni.WriteInteger("Scale Dialog", "Top", value);
            prideRaAIni.WriteInteger("Scale Dialog", "Bottom", value);
            prideRaAIni.WriteInteger("Part Number Dialog", "Left", value);
            prideRaAIni.WriteInteger("Part Number Dialog", "Right", value);
            prideRaAIni.WriteInteger("Part Number Dialog", "Top", value);
            prideRaAIni.WriteInteger("Part Number Dialog", "Bottom", value);
            prideRaAIni.WriteInteger("Wild Dialog", "Left", value);
            prideRaAIni.WriteInteger("Wild Dialog", "Right", value);
            prideRaAIni.WriteInteger("Wild Dialog", "Top", value);
            prideRaAIni.WriteInteger("Wild Dialog", "Bottom", value);
            return value;
        }

        /// <summary>
        /// Stores the value as Prefs/RememberPos in the place file and returns it.
        /// getRememberPosition reads it back with 0 as the default.
        /// </summary>
        public static int setRememberPosition(int value)
        {
            IniFile psAIni = new IniFile(psPlaceAPathFilename);
            psAIni.WriteInteger("Prefs", "RememberPos", value);
            return value;
        }

        public static int getRememberPosition()
        {
            int defaultValue = 0;
            IniFile psPIni = new IniFile(psPlaceAPathFilename);
            return psPIni.GetInteger("Prefs", "RememberPos", defaultValue);
        }

        /// <summary>
        /// Type initialisation calls this only after existPsSymbolsPointerIni has succeeded. If the
        /// file is missing on a direct call, or after the FileNotFoundException box, execution
        /// falls through to FileDoesNotExistMsg, which ends the process. An exception not caught
        /// here during type initialisation surfaces as TypeInitializationException.
        /// </summary>
        public static string[] readPSSymbolsPointerIni()
        {
            string str = psSymbolsPointerPathFilename;
            if (existPsSymbolsPointerIni(str))
            {
                try
                {
                    StreamReader streamReader = File.OpenText(str);
                    int num = 0;
                    string str1;
                    string[] strArrays = new string[0];
                    while ((str1 = streamReader.ReadLine()) != null)
                    {
                        strArrays = (string[])Common.Methods.ResizeArray(strArrays, checked(strArrays.Length + 1));
                        strArrays[num] = str1;
                        num = checked(num + 1);
                    }
                    streamReader.Close();
                    return strArrays;
                }
                catch (FileNotFoundException fileNotFoundException)
                {
                    MessageBox.Show(fileNotFoundException.Message, string.Format("{0} Error", psName), MessageBoxButtons.OK, MessageBoxIcon.Hand);
                }
            }
            FileDoesNotExistMsg(psSymbolsPointerFilename, str);
            return null;
        }

        /// <summary>
        /// From each line with exactly four comma-separated fields, this keeps the first two fields
        /// plus a trailing comma, so "A,B,C,D" becomes "A,B,"; other lines are dropped. The array
        /// starts as one null slot that the first match fills, so with no matching lines the result
        /// is a one-element array holding null. Any exception shows a box and returns what was
        /// gathered so far.
        /// </summary>
        public static string[] readXRF(string filePath)
        {
            string[] strArrays = new string[] { null };
            try
            {
                StreamReader streamReader = File.OpenText(filePath);
                while (true)
                {
                    string str = streamReader.ReadLine();
                    if (str == null)
                    {
                        streamReader.Close();
                        streamReader.Dispose();
                        break;
                    }
                    else
                    {
                        string[] array = str.Split(new char[] { ',' });
                        if (array.Count() == 4)
                        {
                            str = string.Format("{0},{1},", array[0], array[1]);
                            if (strArrays[0] == null)
                            {
                                strArrays[0] = str;
                            }
                            else
                            {
                                // On an array, LINQ's Count() equals Length, so the new line goes
                                // into the slot just added.
                                strArrays = (string[])Common.Methods.ResizeArray(strArrays, checked(strArrays.Count() + 1));
                                strArrays[strArrays.Count() - 1] = str;
                            }
                        }
                    }
                }
            }
            catch (Exception)
            {
                MessageBox.Show("The reading of the XDF file failed.", "XRF Creator", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            return strArrays;
        }


        /// <summary>
        /// This returns the same entries as readActiveCatalogs, parsed from the same
        /// psSymbolsActiveIni snapshot.
        /// </summary>
        public static string[] readXrfData()
        {
            DataTable dataTable = new DataTable("XrfData");
            if (psSymbolsActiveIni != null && psSymbolsActiveIni.Count() > 0)
            {
                string[] entries = new string[0];
                string[] strArrays = psSymbolsActiveIni;
                for (int i = 0; i < strArrays.Length; i = checked(i + 1))
                {
                    string str = strArrays[i];
                    // This uses the same rule as readActiveCatalogs. Keys of one or two characters
                    // become entries, and lines too short to hold such a key are skipped.
                    if ((str.Length > 1 && str.Substring(1, 1) == "=") || (str.Length > 2 && str.Substring(2, 1) == "="))
                    {
                        entries = (string[])Common.Methods.ResizeArray(entries, checked(entries.Length + 1));
                        if (str.Substring(1, 1) == "=")
                        {
                            entries[checked(entries.Length - 1)] = str.Substring(2, checked(str.Length - 2));
                        }
                        else if (str.Substring(2, 1) == "=")
                        {
                            entries[checked(entries.Length - 1)] = str.Substring(3, checked(str.Length - 3));
                        }
                    }
                }
                return entries;
            }
            return null;
        }

        /// <summary>
        /// If the place file exists but ActiveMfg is empty or absent, ActiveMfg is given the
        /// default before the lines are read, so getPsActiveEnterpriseCode then finds a value. If
        /// the file does not exist, four PSPlace keys are written first and the file is read
        /// afterwards. The IniFile is built before the existence check so that these writes come
        /// before the readFile call.
        /// </summary>
        public static string[] readPsPlaceAIni()
        {
            string prideRaA = psPlaceAPathFilename;
            IniFile prideRaAIni = new IniFile(psPlaceAPathFilename);
            if (existPsPlaceAIni(prideRaA))
            {
                if (string.IsNullOrEmpty(prideRaAIni.GetString("PSPlace", "ActiveMfg", "")))
                {
                    prideRaAIni.WriteString("PSPlace", "ActiveMfg", "HMI");
                    return Common.Files.readFile(prideRaA);
                }
                else
                {
                    return Common.Files.readFile(prideRaA);
                }
            }
            else
            {
                prideRaAIni.WriteString("PSPlace", "ActiveMfg", "HMI");
                prideRaAIni.WriteString("PSPlace", "ActiveMfgType", "MANY");
                prideRaAIni.WriteString("PSPlace", "PSInsertionScale", "1.0");
                prideRaAIni.WriteString("PSPlace", "OverwriteOpt", "0");
                prideRaA = psPlaceAPathFilename;
                return Common.Files.readFile(prideRaA);
            }
        }
        /// <summary>
        /// Reads psSymbolsInstalledPathFilename, which starts null. When that path does not name an
        /// existing file, FileDoesNotExistMsg ends the process, so the null return is not reached.
        /// </summary>
        public static string[] readPsSymbolsInstalledIni()
        {
            string str = psSymbolsInstalledPathFilename;
            if (existPsSymbolsInstalled(str))
            {
                return Common.Files.readFile(str);
            }
            else
            {
                FileDoesNotExistMsg(psSymbolsInstalledFilename, str);
                return null;
            }
        }

        /// <summary>
        /// Shows a blocking error box, then calls Environment.Exit(0), ending the whole process
        /// with exit code 0. Control does not return to the caller, so code after a call to this
        /// method does not run.
        /// </summary>
        public static void FileDoesNotExistMsg(string fileName, string fileLocation)
        {
            MessageBox.Show("Cannot find " + fileName + " file at this location: \r\n" + fileLocation + "\r\r\n ProjectSymbols will be terminated. \r\r\n Please call LanleVel for support.", "File does not exists", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            System.Environment.Exit(0);
        }
    }

    #endregion
}
