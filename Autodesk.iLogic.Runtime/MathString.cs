using System;
using Microsoft.VisualBasic;

namespace Autodesk.iLogic.Runtime
{
    // These functions have no specific connection to Inventor.
    // They could be used in non-Inventor VB programs just as well.

    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    public static class MathString
    {
        /// <summary>
        /// Tries to simplify numbers to a common Inch/Metric fraction. 
        /// Handles values to 1/128 when value has decimal points
        /// </summary>
        public static string FormatAsFraction(double rVal, int numberOfDecimals)
        {
            const double epsn = 1.0E-7;

            // The sign is removed here and restored on every return path, e.g. -0.5 gives "-1/2".
            bool isNegative = false;
            if (rVal < 0)
            {
                isNegative = true;
                rVal = -rVal;
            }

            double whole = Math.Round(rVal);
            // Values within 1e-7 of an integer print as that integer, e.g. 2.99999999 gives "3".
            if (Math.Abs(rVal - whole) < epsn)
            {
                return FormatWithSign(isNegative, Convert.ToString(whole));
            }

            double wholeIntegerPart = Math.Floor(rVal);
            double fractionalPart = rVal - wholeIntegerPart;

            // Denominators are tried smallest first (2, 4 … 128), so the fraction comes out in
            // lowest terms. Example: 0.75 fails at 2 (1.5) and succeeds at 4, giving "3/4"; 2.375
            // gives "2 3/8".
            double denominator = 2;
            do
            {
                double numerator = fractionalPart * denominator;
                double roundedNumerator = Math.Round(numerator);
                if (Math.Abs(numerator - roundedNumerator) < epsn)
                {
                    string wholeWhenExists = System.Convert.ToString(wholeIntegerPart) + " ";
                    if (wholeIntegerPart == 0)
                    {
                        wholeWhenExists = string.Empty;
                    }
                    string result = wholeWhenExists + System.Convert.ToString(roundedNumerator) + "/" + System.Convert.ToString(denominator);
                    return FormatWithSign(isNegative, result);
                }
                denominator = denominator * 2;
            } while (denominator <= 128);

            // Nothing fits up to 1/128, so the rounded decimal is used, e.g. 0.3 gives "0.3".
            // Convert.ToString uses the current culture's decimal separator.
            string numberResult = System.Convert.ToString(Math.Round(rVal, numberOfDecimals));
            return FormatWithSign(isNegative, numberResult);
        }

        /// <summary>
        /// Tries to simplify numbers to a common Inch/Metric fraction. 
        /// Handles values to 1/128 when value has decimal points
        /// </summary>
        public static string FormatAsFraction(double rVal)
        {
            return FormatAsFraction(rVal, numberOfDecimals: 3);
        }

        /// <summary>
        /// Rounds  a decimal value to a fractional value specified by the parameter
        /// </summary>
        /// <param name="rVal">Double-precision floating-point number value</param>
        /// <param name="fractionFactor">Specifies precision of the fraction</param>
        /// <param name="roundingMethod">Defines how to round input value</param>
        /// <returns>String version of the result</returns>
        public static string RoundToFraction(double rVal, double fractionFactor, RoundingMethod roundingMethod)
        {
            // Given fractionFactor is a decimal value, we check if it equals 0.5, 0.25, 0.125, 0.0625, 0.03125, 0.015625 or 0.0078125
            // These values represent fractional precision of specified decimal value (for example 0.25 = 1/4), other values are not
            // supported by RoundToFraction method.
            var factor = Math.Round(fractionFactor, 7);
            // The factor is rounded to 7 places first, so 0.12500000001 is accepted. Only 1/2
            // through 1/128 pass.
            if (factor != 0.5 && factor != 0.25 && factor != 0.125 && factor != 0.0625 && factor != 0.03125 && factor != 0.015625 && factor != 0.0078125)
            {
                throw new ArgumentException(
                    string.Format(
                        System.Globalization.CultureInfo.CurrentCulture,
                        Resources.ExceptionMsgs.RoundToFractionInvalid,
                        nameof(RoundToFraction),
                        fractionFactor));
            }

            // Define result
            double result = rVal;

            // Round-up input value as some of the calculation methods return value with small inaccuracy
            // We do this so the following round functions won't give incorrect result 
            double valueToRound = Math.Round(rVal, 7);

            // Based on rounding method we calculate a new value, we divide by our factorvalue, then either round/round up/round down input value to closest 0.5 value, then multiply the value with our factor
            switch (roundingMethod)
            {
                // Any other RoundingMethod leaves the result as rVal, unrounded.
                case RoundingMethod.Round:
                    {
                        // Math.Round defaults to round-half-to-even: 0.375 with factor 0.25 is 1.5
                        // steps and rounds to 2 (0.5); 0.125 is 0.5 steps and rounds to 0.
                        result = Math.Round(valueToRound / factor) * factor;
                        break;
                    }
                case RoundingMethod.RoundUp:
                    {
                        result = Math.Ceiling(valueToRound / factor) * factor;
                        break;
                    }
                case RoundingMethod.RoundDown:
                    {
                        result = Math.Floor(valueToRound / factor) * factor;
                        break;
                    }
            }

            // Convert the end result to string defining a fraction, number of decimals is 3 and we do not want end result to be larger than 1/128 (128 gives a maximum of 1/128)
            return FormatAsFraction(result);
        }

        private static string FormatWithSign(bool isNegative, string number)
        {
            if (isNegative)
            {
                return "-" + number;
            }
            return number;
        }

        /// <summary>
        /// Null or empty gives 0. Any comma makes the string parse with fr-FR, where comma is the
        /// decimal separator ("1,5" gives 1.5). Otherwise the invariant culture is used ("1.5").
        /// Unparseable text throws FormatException.
        /// </summary>
        public static double CDblAny(string numericString)
        {
            if (String.IsNullOrEmpty(numericString))
                return 0.0;

            if (numericString.IndexOf(',') >= 0)
            {
                // ReSharper disable SpecifyACultureInStringConversionExplicitly
                return Double.Parse(
                    numericString,
                    System.Globalization.CultureInfo.GetCultureInfoByIetfLanguageTag("fr-FR"));
                // ReSharper restore SpecifyACultureInStringConversionExplicitly
            }
            else
            {
                return Double.Parse(
                    numericString,
                    System.Globalization.CultureInfo.InvariantCulture.NumberFormat);
            }
        }
    }
}
