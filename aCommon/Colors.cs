/*
 * Builds AutoCAD Color objects from user-supplied strings or numbers, accepting only index values
 * from 1 to 255. The five-argument createColor picks an ACI color or an RGB color and falls back
 * to index 1 when the input cannot be used; the single-value overloads return null instead. Every
 * path funnels through isValidColorNumber, whose string form parses to short and then defers to
 * the numeric range check.
 */
using Autodesk.AutoCAD.Colors;
using Common;

namespace aCommon {
    public class Colors {
        public static Color createColor(string colorMethod, string colorIndex, string colorR, string colorG, string colorB) {
            Color newColor;
            if (colorMethod != null) {
                // The index wins only when the method text equals the ByAci enum name and the
                // index passes; an ACI request with a bad index falls through to the RGB test.
                if (colorMethod == ColorMethod.ByAci.ToString() && isValidColorNumber(colorIndex) == true) {
                    newColor = Color.FromColorIndex(ColorMethod.ByAci, System.Convert.ToInt16(colorIndex));
                } else if (isValidColorNumber(colorR) == true && isValidColorNumber(colorG) == true && isValidColorNumber(colorB) == true) {
                    newColor = Color.FromRgb(System.Convert.ToByte(colorR), System.Convert.ToByte(colorG), System.Convert.ToByte(colorB));
                } else {
                    newColor = Color.FromColorIndex(ColorMethod.ByAci, 1);
                }
            } else {
                newColor = Color.FromColorIndex(ColorMethod.ByAci, 1);
            }
            return newColor;
        }
        public static Color createColor(string colorIndex) {
            Color newColor = null;
            if (isValidColorNumber(colorIndex) == true) {
                newColor = Color.FromColorIndex(ColorMethod.ByAci, System.Convert.ToInt16(colorIndex));
            }
            return newColor;
        }
        public static Color createColor(short colorIndex) {
            Color newColor = null;
            if (isValidColorNumber(colorIndex) == true) {
                newColor = Color.FromColorIndex(ColorMethod.ByAci, System.Convert.ToInt16(colorIndex));
            }
            return newColor;
        }
        public static bool isValidColorNumber(string colorNumber) {
            // Text that is not a whole number within short range is rejected.
            short parsedNumber;
            if (valid.str(colorNumber) == true && short.TryParse(colorNumber, out parsedNumber) == true && isValidColorNumber(parsedNumber) == true) {
                return true;
            }
            return false;
        }
        public static bool isValidColorNumber(int colorNumber) {
            if (colorNumber > 0 && colorNumber < 256) {
                return true;
            }
            return false;
        }
        public static bool isValidColorNumber(short colorNumber) {
            if (colorNumber > 0 && colorNumber < 256) {
                return true;
            }
            return false;
        }
    }
}
