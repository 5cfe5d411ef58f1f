/*
 * Lists the border shapes that NumIncObj.BorderOption can select, including None.
 */
namespace prideRa.Numinc
{
	public enum BorderType
	{
		Circle,
		Rectangle,
		Polygon,
		Slot,
		None,
	}
}
