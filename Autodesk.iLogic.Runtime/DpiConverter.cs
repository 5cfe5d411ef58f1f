namespace Autodesk.iLogic.Runtime
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Converts values in Dpi units.  These result should be able to be placed on any control like a winform or other.
    /// The user does not need to worry about the screen resolution or the messiness related to it.
    /// </summary>
    public class DpiConverter
    {
        /// <summary>
        /// Physical dots per inch of the target surface; 96 means no scaling.
        /// </summary>
        private readonly double dpiX;
        private readonly double dpiY;

        private const double StandardDpi = 96;
        /// <summary>
        /// Pixels per DIP, equal to dpi / 96; for example 120 DPI gives 1.25.
        /// </summary>
        private readonly double dipToPixelsX;
        private readonly double dipToPixelsY;

        /// <summary>
        /// An object which converts between DIPs and platform independent values.
        /// </summary>
        /// <param name="c">A Control - probably a UserControl - but any control which has a Handle will do.</param>
        public DpiConverter(Control c)
        {
            // The Graphics object is only needed to read the DPI, so it is disposed at once; the
            // control needs a handle for this.
            using (var g = c.CreateGraphics())
            {
                this.dpiX = g.DpiX;
                this.dpiY = g.DpiY;
            }
            // Example: 144 DPI divided by 96 gives a factor of 1.5.
            this.dipToPixelsX = this.dpiX / StandardDpi;
            this.dipToPixelsY = this.dpiY / StandardDpi;
        }

        /// <summary>
        /// An object which converts between DIPs and platform independent values.  Constructed from an array.
        /// </summary>
        /// <param name="conversionFactors">An array containing the Dpi-X and the Dpi-Y
        /// factors in that order, which are elements 0 and 1 respectively.</param>
        public DpiConverter(double[] conversionFactors)
        {
            // The array must hold at least two elements, or indexing throws; values are pixels per
            // DIP, not DPI.
            this.dipToPixelsX = conversionFactors[0];
            this.dipToPixelsY = conversionFactors[1];
            // The DPI is rebuilt from the factor: a factor of 1.25 gives 120 DPI.
            this.dpiX = this.dipToPixelsX * StandardDpi;
            this.dpiY = this.dipToPixelsY * StandardDpi;
        }

        /// <summary>
        /// An object which converts between DIPs and platform independent values.  Standard-resoluton (96 DPI),
        /// so one DIP is one pixel.
        /// </summary>
        public DpiConverter()
        {
            this.dipToPixelsX = 1;
            this.dipToPixelsY = 1;
            this.dpiX = StandardDpi;
            this.dpiY = StandardDpi;
        }

        /// <summary>
        /// Converts Device-Independent-Dots (DIP) which will always be 96 per inch to a resolution of Dots Per Inch
        /// (DPI) that is custom tailored to a running system, say to a 120 DPI display monitor.
        /// Used to enable developers to work with platform independent values.  This allows user interfaces to appear
        /// consistent across a wide range of PCs and laptops.
        /// </summary>
        /// <param name="dip">The Device-Independent-Dots.  (Numbers that all developers normally use to work with).</param>
        /// <param name="dotsPerInch">The dots which represent one inch on the physical resolution of the machine.</param>
        /// <returns>The DIP value converted to pixels at the given resolution.</returns>
        public static int DipToPixels(int dip, double dotsPerInch)
        {
            // Truncates toward zero rather than rounding: 10 DIP at 120 DPI is 12.5, which becomes
            // 12.
            return (int)(dip * (dotsPerInch / StandardDpi));
        }

        /// <summary>
        /// Converts Device-Independent-Dots (DIP) which will always be 96 per inch to a resolution of Dots Per Inch
        /// (DPI) that is custom tailored to a running system, say to a 120 DPI display monitor.
        /// Used to enable developers to work with platform independent values.  This allows user interfaces to appear
        /// consistent across a wide range of PCs and laptops.  Float overload.
        /// </summary>
        /// <param name="dip">The Device-Independent-Dots.  (Numbers that all developers normally use to work with).</param>
        /// <param name="dotsPerInch">The dots which represent one inch on the physical resolution of the machine.</param>
        /// <returns>The DIP value converted to pixels at the given resolution.</returns>
        public static int DipToPixels(int dip, float dotsPerInch)
        {
            return DipToPixels(dip, (double)dotsPerInch);
        }

        /// <summary>
        /// Converts the X-Dimension in Device-Independent-Dots (DIP) which will always be 96 per inch
        /// to a resolution of Dots Per Inch (DPI) that is custom tailored to a running system,
        /// say to a 120 DPI display monitor.
        /// Used to enable developers to work with platform independent values.  This allows user interfaces to appear
        /// consistent across a wide range of PCs and laptops.
        /// </summary>
        /// <param name="dip">The Device-Independent-Dots.  (Numbers that all developers normally use to work with).</param>
        /// <returns>The DIP value converted to pixels at the horizontal resolution.</returns>
        public int DipToPixelsInX(int dip)
        {
            return DipToPixels(dip, this.dpiX);
        }

        /// <summary>
        /// Converts the Y-Dimension in Device-Independent-Dots (DIP) which will always be 96 per inch
        /// to a resolution of Dots Per Inch (DPI) that is custom tailored to a running system,
        /// say to a 120 DPI display monitor.
        /// Used to enable developers to work with platform independent values.  This allows user interfaces to appear
        /// consistent across a wide range of PCs and laptops.
        /// </summary>
        /// <param name="dip">The Device-Independent-Dots.  (Numbers that all developers normally use to work with).</param>
        /// <returns>The DIP value converted to pixels at the vertical resolution.</returns>
        public int DipToPixelsInY(int dip)
        {
            return DipToPixels(dip, this.dpiY);
        }

        /// <summary>
        /// Convert Dimensions on a system with a resolution different from 96 Dots Per Inch (DPI),
        /// so that the results are normalized to 96 DPI which is the standard for all Windows systems
        /// and is the basis for all scripts and programs written in windows.
        /// </summary>
        /// <param name="size">A Size struct from the host system with a configurable resolution.</param>
        /// <returns>The Size struct converted to Dots Per Inch 96.</returns>
        public Size SizeToDip(Size size)
        {
            // Divides by the factor and truncates: 125 pixels at factor 1.25 gives 100 DIP; a zero
            // factor gives infinity and an undefined int cast.
            return new Size((int)(size.Width / this.dipToPixelsX), (int)(size.Height / this.dipToPixelsY));
        }

        /// <summary>
        /// Convert Points on a system with a resolution different from 96 Dots Per Inch (DPI),
        /// so that the results are normalized to 96 DPI which is the standard for all Windows systems
        /// and is the basis for all scripts and programs written in windows.
        /// </summary>
        /// <param name="point">A Point struct from the host system with a configurable resolution.</param>
        /// <returns>The Point struct converted to Dots Per Inch 96.</returns>
        public Point PointToDip(Point point)
        {
            return new Point((int)(point.X / this.dipToPixelsX), (int)(point.Y / this.dipToPixelsY));
        }

        /// <summary>
        /// Convert Dimensions on a system with a resolution different from 96 Dots Per Inch (DPI),
        /// so that the results are normalized to 96 DPI which is the standard for all Windows systems
        /// and is the basis for all scripts and programs written in windows.  (The opposite conversion from 'ToDip'.)
        /// </summary>
        /// <param name="size">A Size struct normalized to Dots Per Inch 96.</param>
        /// <returns>The Size struct converted to the host system.</returns>
        public Size SizeFromDip(Size size)
        {
            // Multiplies then truncates, so a round trip through SizeToDip can lose a pixel.
            return new Size((int)(size.Width * this.dipToPixelsX), (int)(size.Height * this.dipToPixelsY));
        }

        /// <summary>
        /// Convert Points on a system with a resolution different from 96 Dots Per Inch (DPI),
        /// so that the results are normalized to 96 DPI which is the standard for all Windows systems
        /// and is the basis for all scripts and programs written in windows.  (The opposite conversion from 'ToDip'.)
        /// </summary>
        /// <param name="point">A Point struct normalized to Dots Per Inch 96.</param>
        /// <returns>The Point struct converted to the host system.</returns>
        public Point PointFromDip(Point point)
        {
            
            return new Point((int)(point.X * dipToPixelsX), (int)(point.Y * this.dipToPixelsY));
        }

        /// <summary>
        /// Actual pixels per DIP.
        /// </summary>
        public double[] DipToPixelsConversionFactors
        {
            get
            {
                // A new array each call, so callers cannot change the stored factors; it can feed
                // the array constructor.
                return new[] { this.dipToPixelsX, this.dipToPixelsY };
            }
        }
    }
}
