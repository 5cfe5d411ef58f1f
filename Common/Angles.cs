using System;

namespace Common
{
    public static class Angles
    {
        public const double radians090 = Math.PI / 2.0;
        public const double radians180 = Math.PI;
        public const double radians270 = Math.PI * 1.5;
        public const double radians360 = Math.PI * 2.0;

        /// <summary>
        /// Degrees to radians, or radians to degrees when radiansToDegrees is true.
        /// </summary>
        public static double Degrees_Radians_Conversion(double angle, bool radiansToDegrees = false)
        {
            if (radiansToDegrees)
                return angle * 180.0 / Math.PI;
            return angle * Math.PI / 180.0;
        }
    }
}
