/*
 * Bundles the options for numbered text: prefix, middle and suffix strings with a flag for each
 * saying whether it is incremented, the step, an optional border (shape, side count, layer, offset
 * or fixed size) and the text layer, style, alignment and height. The DefaultValue attributes only
 * tell designers and serializers what counts as a default; they assign nothing, so a new instance
 * has null strings, false flags, BorderType.Circle, and zero for Increment and BorderOffset.
 */
using System.ComponentModel;

namespace prideRa.Numinc
{
	public class NumIncObj
	{
        [DefaultValue(null)]
        public string Prefix { get; set; }
        [DefaultValue(null)]
        public string Middle { get; set; }
        [DefaultValue(null)]
        public string Suffix { get; set; }
        [DefaultValue(1)]
        public int Increment { get; set; }
        [DefaultValue(false)]
        public bool PrefixIncrement { get; set; }
        [DefaultValue(false)]
        public bool MiddleIncrement { get; set; }
        [DefaultValue(false)]
        public bool SuffixIncrement { get; set; }
        [DefaultValue(false)]
        public bool IsBorderNeeded { get; set; }
        [DefaultValue(BorderType.None)]
        public BorderType BorderOption { get; set; }
        [DefaultValue(0)]
        public int PolygonSides { get; set; }
        [DefaultValue(null)]
        public string BorderLayer { get; set; }
        [DefaultValue(1)]
        public double BorderOffset { get; set; }
        [DefaultValue(0)]
        public double BorderFixedWidth { get; set; }
        [DefaultValue(0)]
        public double BorderFixedHeight { get; set; }
        [DefaultValue(false)]
        public bool IsBorderOffsetRequired { get; set; }
        [DefaultValue(false)]
        public bool IsBorderOfFixedWidth { get; set; }
        [DefaultValue(null)]
        public string TextLayer { get; set; }
        [DefaultValue(null)]
        public string TextStyle { get; set; }
        /// <summary>
        /// Alignment names such as "Top-Left" match the labels that GetJustfication turns into
        /// attachment points.
        /// </summary>
        [DefaultValue(null)]
        public string TextAlignment { get; set; }
        [DefaultValue(false)]
        public bool IsTextHeightByStyle { get; set; }
        [DefaultValue(0)]
        public double TextHeight { get; set; }
	}
}
