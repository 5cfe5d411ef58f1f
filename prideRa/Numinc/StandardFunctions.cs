/*
 * Helpers for building incremented label text in the active AutoCAD drawing. GetLayerNames and
 * GetTextStyles lock the active document and read names from its layer and text style tables
 * inside a transaction. GetJustfication turns alignment labels into AttachmentPoint values, and
 * GetEntityCenter takes the middle of an extents box. IncrementText is the main incrementer: it
 * adds the step to whole integers; otherwise it lowercases the text, steps it through
 * StringHelpers.IncrementAlphaNumericValue once per unit, copies the original letter case back and
 * records the result in two static fields. IncrementString, intToBase and baseToInt are standalone
 * letter and base-N conversions.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace prideRa.Numinc
{
    public static class StandardFunctions
    {
        /// <summary>
        /// Collects the name of every record in the active drawing's layer table, in table order.
        /// MdiActiveDocument must not be null here, because its Database is read at once.
        /// </summary>
        public static List<string> GetLayerNames()
        {
            List<string> layerName = new List<string>();
            DocumentCollection acDocMgr = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager;
            Document acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database acCurDb = acDoc.Database;

            // The lock covers the whole transaction because the records below are opened ForWrite,
            // which AutoCAD allows from outside a command only while the document is locked.
            using (DocumentLock acLckDoc = acDoc.LockDocument())
            {
                using (Transaction tr = acDoc.TransactionManager.StartTransaction())
                {
                    foreach (ObjectId item in (tr.GetObject(acCurDb.LayerTableId, OpenMode.ForRead) as LayerTable))
                    {
                        LayerTableRecord layerInfo = tr.GetObject(item, OpenMode.ForWrite) as LayerTableRecord;
                        layerName.Add(layerInfo.Name);
                    }
                    tr.Commit();
                }

                // Sets the same document back as the active one while the lock is still held.
                acDocMgr.MdiActiveDocument = acDoc;

            }
            return layerName;
        }

        /// <summary>
        /// Works like GetLayerNames, but reads the text style table and opens each record ForRead;
        /// the names come back in table order.
        /// </summary>
        public static List<string> GetTextStyles()
        {
            List<string> textStyleNames = new List<string>();

            DocumentCollection acDocMgr = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager;
            Document acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database acCurDb = acDoc.Database;
            using (DocumentLock acLckDoc = acDoc.LockDocument())
            {
                using (Transaction tr = acDoc.TransactionManager.StartTransaction())
                {

                    foreach (ObjectId tsId in (SymbolTable)tr.GetObject(acCurDb.TextStyleTableId, OpenMode.ForRead))
                    {
                        TextStyleTableRecord textStyleTableRecord = (TextStyleTableRecord)tr.GetObject(tsId, OpenMode.ForRead);
                        textStyleNames.Add(textStyleTableRecord.Name);
                    }
                    tr.Commit();
                }
                acDocMgr.MdiActiveDocument = acDoc;

            }
            return textStyleNames;
        }

        /// <summary>
        /// Maps an alignment label to an AttachmentPoint by exact, case-sensitive comparison
        /// against each label in turn. The single words Left, Center, Right and Middle give
        /// baseline points, and pairs such as "Top-Right" give the matching corner or edge. Any
        /// other string, null included, keeps the BottomCenter default: "Middle-Center" gives
        /// MiddleCenter, while "middle-center" gives BottomCenter.
        /// </summary>
        public static AttachmentPoint GetJustfication(string justificationString)
        {
            AttachmentPoint MyAttachmentPoint = AttachmentPoint.BottomCenter;

            if (justificationString == "Left")
            {
                MyAttachmentPoint = AttachmentPoint.BaseLeft;
            }
            if (justificationString == "Center")
            {
                MyAttachmentPoint = AttachmentPoint.BaseCenter;
            }
            if (justificationString == "Right")
            {
                MyAttachmentPoint = AttachmentPoint.BaseRight;
            }
            if (justificationString == "Middle")
            {
                MyAttachmentPoint = AttachmentPoint.BaseMid;
            }
            if (justificationString == "Top-Left")
            {
                MyAttachmentPoint = AttachmentPoint.TopLeft;
            }
            if (justificationString == "Top-Center")
            {
                MyAttachmentPoint = AttachmentPoint.TopCenter;
            }
            if (justificationString == "Top-Right")
            {
                MyAttachmentPoint = AttachmentPoint.TopRight;
            }
            if (justificationString == "Middle-Left")
            {
                MyAttachmentPoint = AttachmentPoint.MiddleLeft;
            }
            if (justificationString == "Middle-Center")
            {
                MyAttachmentPoint = AttachmentPoint.MiddleCenter;
            }
            if (justificationString == "Middle-Right")
            {
                MyAttachmentPoint = AttachmentPoint.MiddleRight;
            }
            if (justificationString == "Bottom-Left")
            {
                MyAttachmentPoint = AttachmentPoint.BottomLeft;
            }
            if (justificationString == "Bottom-Center")
            {
                MyAttachmentPoint = AttachmentPoint.BottomCenter;
            }
            if (justificationString == "Bottom-Right")
            {
                MyAttachmentPoint = AttachmentPoint.BottomRight;
            }
            return MyAttachmentPoint;
        }

        /// <summary>
        /// Returns the midpoint of the box on every axis; for example, extents from (0,0,0) to
        /// (4,2,6) give (2,1,3).
        /// </summary>
        public static Point3d GetEntityCenter(Extents3d ext)
        {
            return new Point3d((ext.MinPoint.X + ext.MaxPoint.X) * 0.5,
                               (ext.MinPoint.Y + ext.MaxPoint.Y) * 0.5,
                               (ext.MinPoint.Z + ext.MaxPoint.Z) * 0.5);
        }

        public static void RotateEntities(List<Entity> entities, Point3d basePoint, Vector3d axis)
        {
        }

        /// <summary>
        /// Static state shared by all callers and written only by the non-integer path of
        /// IncrementText: isfirstrun becomes false after the first such call, and inputafterGlobal
        /// holds the characters of the latest result.
        /// </summary>
        public static bool isfirstrun = true;
        public static char[] inputafterGlobal;

        /// <summary>
        /// Returns input advanced by incrementVal steps. Text that int.TryParse accepts is handled
        /// as a number. Everything else goes through StringHelpers.IncrementAlphaNumericValue,
        /// which throws for any character outside a-z, A-Z and 0-9 unless the value is empty or
        /// whitespace.
        /// </summary>
        public static string IncrementText(string input, int incrementVal)
        {

            string val = "";
            var conType = ReturnTextType(input);
            // Numeric text gets the step added directly, so negative steps work: "9" with 1 gives
            // "10", and "-3" with 2 gives "-1". Leading zeros are lost, so "007" with 1 gives "8".
            // In the default unchecked context, the sum wraps around past int.MaxValue.
            if (conType == TextType.Integer)
            {
                int number;
                bool result = Int32.TryParse(input, out number);
                val = Convert.ToString(number + incrementVal);
            }
            else
            {
                var incremented = "";
                var arrayInput = input.ToCharArray();


                // Builds a lowercase copy, leaving digits and other characters as they are, so the
                // incrementer sees a single letter case; arrayInput keeps the original for
                // restoring case afterwards.
                char[] caseArray = new char[arrayInput.Length];
                for (int i = 0; i < arrayInput.Length; i++)
                {
                    if (char.IsDigit(arrayInput[i]))
                    {
                        caseArray[i] = arrayInput[i];
                    }
                    else if (char.IsUpper(arrayInput[i]))
                    {
                        caseArray[i] = char.ToLower(arrayInput[i]);
                    }
                    else
                    {
                        caseArray[i] = arrayInput[i];
                    }
                }
                input = new string(caseArray);

                // Applies one alphanumeric step per unit of incrementVal. With a step of zero or
                // less the loop never runs, incremented stays empty and the method returns an
                // empty string.
                for (int i = 0; i < incrementVal; i++)
                {
                    incremented = StringHelpers.IncrementAlphaNumericValue(input);
                    input = incremented;
                }

                var incArray = incremented.ToCharArray();
                // When the length is unchanged, each position takes the case of the original
                // character at the same position. For example, "AZ" is lowered to "az", stepped to
                // "ba" and restored to "BA", and "Ab" becomes "Ac".
                if (incArray.Length == arrayInput.Length)
                {
                    for (int i = 0; i < arrayInput.Length; i++)
                    {
                        if (char.IsDigit(arrayInput[i]))
                        {
                            incArray[i] = incArray[i];
                        }
                        else if (char.IsLower(arrayInput[i]))
                        {
                            incArray[i] = char.ToLower(incArray[i]);
                        }
                        else
                        {
                            incArray[i] = char.ToUpper(incArray[i]);
                        }
                    }
                }
                else
                {
                    // When a carry changed the length, positions are matched from the left. New
                    // positions past the original end are lowercased only if the original's last
                    // character was lowercase, and positions inside the original length are
                    // lowercased where the original was lowercase. Uppercase is not re-applied on
                    // this path, so those characters keep whatever case the increment produced.
                    for (int i = 0; i < incArray.Length; i++)
                    {

                        if (i >= arrayInput.Length)
                        {
                            if (char.IsLower(arrayInput[arrayInput.Length - 1]))
                            {
                                incArray[i] = char.ToLower(incArray[i]);
                            }
                            continue;
                        }
                        else
                        {
                            if (char.IsDigit(arrayInput[i]))
                            {
                                incArray[i] = incArray[i];
                            }
                            else if (char.IsLower(arrayInput[i]))
                            {
                                incArray[i] = char.ToLower(incArray[i]);
                            }
                        }
                        // A lowercase first character also lowercases every position inside the
                        // original length. So "zz" steps to "AAA" and comes back as "aaa", while
                        // "ZZ" stays "AAA".
                        if (char.IsLower(arrayInput[0]))
                        {
                            incArray[i] = char.ToLower(incArray[i]);
                        }
                    }

                }
                val = new string(incArray);
                // Only this branch updates the shared static fields; integer input leaves them as
                // they were.
                inputafterGlobal = incArray;
                isfirstrun = false;

            }
            return val;
        }

        /// <summary>
        /// Classifies input. It is Integer when int.TryParse accepts it (a sign and surrounding
        /// spaces are allowed), String when every character is a letter, and Alphanumeric for
        /// anything else, such as "A1", "A-B" or "1.5".
        /// </summary>
        public static TextType ReturnTextType(string input)
        {
            bool result = false;
            TextType tempType = TextType.String;

            int number = 0;
            result = int.TryParse(input, out number);

            if (result == true)
            {
                tempType = TextType.Integer;
            }
            if (result == false)
            {
                // All is true for an empty sequence, so "" is classed as String; null fails
                // TryParse and then throws ArgumentNullException here. The same result flag feeds
                // the check below, so Alphanumeric is chosen only when both tests failed.
                result = input.All(x => Char.IsLetter(x));
                {
                    if (result == true)
                    {
                        tempType = TextType.String;
                    }
                }
            }

            if (result == false)
            {
                tempType = TextType.Alphanumeric;
            }
            return tempType;
        }

        /// <summary>
        /// Converts a non-negative int to text in the given base by recursing on the quotient and
        /// appending the remainder digit. For example, intToBase(255, 16) is intToBase(15, 16) +
        /// "F", which is "FF". Digits exist only up to base 36. A negative input skips the base
        /// case and yields a negative remainder, so indexing the digit string throws
        /// IndexOutOfRangeException.
        /// </summary>
        public static string intToBase(int input, int @base)
        {
            string digitsInBase = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ";

            if (input < @base && input >= 0) return "" + digitsInBase[input];

            return intToBase(input / @base, @base) + digitsInBase[input % @base];
        }

        public static int baseToInt(string input, int @base)
        {
            string fullDigits = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ";
            string digitsInBase = fullDigits.Substring(0, @base);
            return (int)input.Select((char c, int i) => Math.Pow(@base, input.Length - (i + 1)) * digitsInBase.IndexOf(c)).Sum();
        }

        /// <summary>
        /// Steps an uppercase letter string like a spreadsheet column name. The last letter gets
        /// incrementVal added, carries move left through letters that went past 'Z', and a carry
        /// out of the first letter prepends "A". Input is uppercased first, so "az" with 1 gives
        /// "BA".
        /// </summary>
        public static string IncrementString(string input, int incrementVal)
        {
            // Null, empty or whitespace input returns this starting value.
            string ret = "A";

            if (!string.IsNullOrWhiteSpace(input))
            {
                bool carryOverflow = false;

                StringBuilder sb = new StringBuilder(input.ToUpper());
                for (int i = sb.Length - 1; i >= 0; i--)
                {
                    if (i == sb.Length - 1)
                    {
                        // The last character takes the whole step; positions further left only
                        // ever receive a carry or a borrow.
                        int increment = Convert.ToUInt16(sb[i]) + incrementVal;
                        if (increment > 'Z')
                        {
                            // Wraps into A-Z and carries the number of whole alphabets passed. For
                            // "AZ" with 1, increment is 91, so the last letter becomes 'A' + 26 %
                            // 26 = 'A', and the letter to its left gains 26 / 26 = 1 and becomes
                            // 'B', giving "BA".
                            sb[i] = (char)('A' + (increment - 'A') % 26);
                            if (i - 1 >= 0)
                            {
                                sb[i - 1] = (char)((Convert.ToUInt16(sb[i - 1]) + (increment - 'A') / 26)); // Next letter!
                            }
                            else
                            {
                                // With a single letter the carry count is dropped; only one "A" is
                                // prepended later, so "Z" with 1 gives "AA".
                                carryOverflow = true;
                            }
                        }
                        else
                        {
                            // A step of exactly -1 below 'A' borrows: the last letter becomes 'Z',
                            // the letter to its left drops by one, and the loop goes on so that
                            // letter can borrow in turn. "BA" with -1 gives "AZ". A lone "A" has
                            // nothing to borrow from and is left as the character just before 'A'.
                            if ((sb[i] == 'A') && incrementVal == -1)
                            {
                                sb[i] = (char)(sb[i] + incrementVal);
                                if (i - 1 >= 0)
                                {
                                    sb[i] = 'Z';
                                    sb[i - 1] = (char)(sb[i - 1] - 1);
                                }
                            }
                            else
                            {
                                // A result still in range needs no carry, so the scan stops here.
                                sb[i] = (char)increment;
                                break;
                            }
                        }
                    }
                    else
                    {
                        // A carry pushed this letter past 'Z', so it wraps to 'A' and passes one
                        // carry to the left. "ZZ" with 1 becomes "AA" here and then "AAA" through
                        // the overflow prefix.
                        if (Convert.ToUInt16(sb[i]) > 'Z')
                        {
                            sb[i] = 'A';
                            if (i - 1 >= 0)
                            {
                                sb[i - 1] = (char)((Convert.ToUInt16(sb[i - 1]) + 1)); // Next letter!
                            }
                            else
                            {
                                carryOverflow = true;
                            }
                        }
                        else if (sb[i] < 'A' && incrementVal == -1)
                        {
                            if (i - 1 >= 0)
                            {
                                sb[i] = 'Z';
                                sb[i - 1] = (char)(sb[i - 1] - 1);
                            }
                            else
                            {
                                sb.Remove(0, 1);
                            }
                        }
                        else
                        {
                            // Once a letter is in range, nothing further to the left can change.
                            break;   // Exit the for loop!
                        }
                    }
                }

                ret = sb.ToString();
                if (carryOverflow)
                {
                    ret = "A" + ret;
                }
            }

            return ret.ToUpper();
        }

    }

    public class StringHelpers
    {
        /// <summary>
        /// Advances a string of letters and digits by one step, odometer style. The rightmost
        /// character that is not 'z', 'Z' or '9' moves up by one within its own class, and every
        /// character to its right resets to the lowest of its class, so "a9z" becomes "b0a" and
        /// "x9" becomes "y0". Only when every character is 'z', 'Z' or '9' does the overflow
        /// handling below run, and that path may change the length and case.
        /// </summary>
        public static string IncrementAlphaNumericValue(string value)
        {
            //parsing empty textDefintion
            if (string.IsNullOrWhiteSpace(value))
            {
                return "";
            }

            // Anything other than ASCII letters and digits, including a space inside the text,
            // throws a plain Exception with this message.
            if (!Regex.IsMatch(value, @"^[a-zA-Z0-9]+$"))
            {
                throw new Exception("Invalid Character: Must be a-Z or 0-9");
            }

            char[] charAr = value.ToCharArray();
            // Scans from the right. The carry test reads the original value to the left of i,
            // which stays unchanged until a result is returned.
            for (int i = charAr.Length - 1; i >= 0; i--)
            {
                int j = Convert.ToInt32(charAr[i]);
                // A carry character with a steppable character to its left passes the carry on.
                if ((j == 122 || j == 90 || j == 57) && Regex.IsMatch(value.Substring(0, i), "[a-yA-Y0-8]"))
                {
                    continue;
                }
                // Reaching here means the character at i cannot pass its carry on, so every
                // character of value is 'z', 'Z' or '9'. The result is built from the whole value
                // and returned on the first pass of the inner loop.
                if (j == 122 || j == 90 || j == 57)//0-9 or Z or z
                {
                    string ret = "A";

                    bool carryOverflow = false;

                    StringBuilder sb = new StringBuilder(value.ToUpper());
                    for (int t = sb.Length - 1; t >= 0; t--)
                    {
                        if (t == sb.Length - 1)
                        {
                            // The last character is read uppercased, so 'z' and 'Z' both give 91
                            // and '9' gives 58; these two values choose the overflow shapes below.
                            int increment = Convert.ToUInt16(sb[t]) + 1;
                            if (increment > 90)  // 'Z'
                            {
                                // An uppercase 'Z' at the end restarts on the lowercased value and
                                // uppercases the answer, so "ZZ" is handled as "zz" and gives
                                // "AAA".
                                if (charAr[charAr.Length - 1] == 'Z')
                                {
                                    return StringHelpers.IncrementAlphaNumericValue(value.ToLower()).ToUpper();
                                }
                                // Here the value ends in 'z' and starts with 'Z' or '9'. Each 'z'
                                // becomes "a", and the last digit run read, plus one, goes in
                                // front, so "9z" returns "10" + "a" = "10a".
                                if (increment == 91 && charAr[0] != 'z')
                                {

                                    char[] charArray = value.ToCharArray();
                                    string front = "";
                                    string back = "";
                                    List<String> alphaArray = new List<String>();
                                    //for increment left side conversion(letter)
                                    for (int a = 0; a < charArray.Length; a++)
                                    {
                                        if (Char.IsLetter(charArray[a]))
                                        {
                                            var letter = Convert.ToString(charArray[a]);
                                            if (letter == "z")
                                            {
                                                alphaArray.Add("a");
                                            }
                                            else
                                            {
                                                // Stepping "Z" goes through the uppercase restart
                                                // and gives "AA". When the next character is 'z',
                                                // that result plus "a" is returned at once, so "Zz"
                                                // gives "AAa".
                                                front = StringHelpers.IncrementAlphaNumericValue(letter);

                                                if (charArray[a + 1] == 'z')
                                                {
                                                    back = "a";
                                                    return front + back;

                                                }
                                            }


                                        }
                                        //for increment right side conversion(number)
                                        if (Char.IsDigit(charArray[a]))
                                        {
                                            int number = (int)Char.GetNumericValue(charArray[a]);
                                            // Two adjacent digits are read as one number, and the
                                            // index skips the second, so "99z" gives "100a".
                                            if (Char.IsDigit(charArray[a + 1]))
                                            {
                                                number = Convert.ToInt32(Convert.ToString(charArray[a]) + Convert.ToString(charArray[a + 1]));
                                                a++;
                                            }
                                            back = Convert.ToString(number + 1);
                                        }

                                    }
                                    front = string.Join("", alphaArray);
                                    return back + front;

                                }

                                // Otherwise the value starts and ends with 'z' and becomes all
                                // uppercase 'A's, one longer than the input, so "zz" gives "AAA".
                                string[] repeatingA = new string[value.Length + 1];
                                for (int a = 0; a <= value.Length; a++)
                                {
                                    repeatingA[a] = new string('A', 1);
                                }
                                return string.Concat(repeatingA);
                            }


                            // A trailing '9' with a first character other than 'z': the letters
                            // alone are stepped recursively and followed by one '0' per digit, so
                            // "Z9" gives "AA" + "0" = "AA0".
                            if (increment == 58 && charAr[0] != 'z') //condition to break .. eg from 9 to 0a
                            {

                                char[] charArray = value.ToCharArray();
                                List<String> alphaArray = new List<String>();
                                List<String> numbArray = new List<String>();
                                for (int n = 0; n < charArray.Length; n++)
                                {
                                    if (Char.IsLetter(charArray[n]))
                                    {
                                        alphaArray.Add(Convert.ToString(charArray[n]));

                                    }
                                    if (Char.IsDigit(charArray[n]))
                                    {
                                        //first change the number to 0..
                                        numbArray.Add("0");
                                        //then increment alphabets..

                                    }
                                }
                                string front1 = StringHelpers.IncrementAlphaNumericValue(Convert.ToString(string.Join("", alphaArray)));
                                string back = string.Join("", numbArray);


                                return front1 + back;



                            }


                            // The remaining case is a trailing '9' with a leading 'z'. The result
                            // is one more 'A' than there are letters, followed by one '0' per
                            // digit, so "z9" gives "AA0".
                            char[] newArray = value.ToCharArray();
                            string letter1 = "";
                            List<char> alphaChar = new List<char>();
                            List<int> numInt = new List<int>();
                            for (int n = 0; n < newArray.Length; n++)
                            {
                                if (Char.IsLetter(newArray[n]))
                                {
                                    alphaChar.Add(newArray[n]);

                                }
                                if (Char.IsDigit(newArray[n]))
                                {
                                    numInt.Add((int)newArray[n]);
                                }
                            }

                            int numIndex = 0;
                            string[] alphaString = new string[alphaChar.Count + 1];
                            string[] numString = new string[numInt.Count];
                            // The body runs once when there is at least one letter, which always
                            // holds here because the first character is 'z'.
                            for (int m = 0; m < alphaChar.Count; m = alphaChar.Count)
                            {
                                for (int k = 0; k < alphaString.Length; k++)
                                {
                                    alphaString[k] = new string('A', 1);

                                }

                            }

                            foreach (var preface in numInt)
                            {
                                numString[numIndex] = "0";
                                numIndex++;
                            }

                            letter1 = string.Join("", alphaString);
                            var result = string.Join("", numString);
                            return letter1 + result;
                        }




                    }

                    ret = sb.ToString();
                    if (carryOverflow)
                    {
                        ret = "A" + ret;
                    }


                    return ret.ToUpper();


                }
                // The character at i is at most 'y', 'Y' or '8', so adding one keeps it in the
                // same class and case.
                charAr[i]++;//just increment the letter 
                // Every character right of i is 'z', 'Z' or '9', and each resets to 'a', 'A' or
                // '0' respectively.
                for (int z = i + 1; z < charAr.Length; z++)
                {
                    j = Convert.ToInt32(charAr[z]);
                    if (j >= 65 && j <= 90)//A-Z CAPS
                    {
                        charAr[z] = 'A';
                    }
                    else if (j >= 97 && j <= 122)//a-z LOWERCASE
                    {
                        charAr[z] = 'a';
                    }
                    else if (j >= 48 && j <= 57)//0-9 numbers
                    {
                        charAr[z] = '0';
                    }
                }

                return new string(charAr);
            }
            return null;
        }
    }
}
