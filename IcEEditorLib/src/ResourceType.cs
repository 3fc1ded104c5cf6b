/*
 * Names the three kinds of entry a Resource classifies.
 */
namespace IcE.EditorLib
{
	public enum ResourceType
	{
		PicNode = 0,
		TextNode = 1,
		BinNode = 2,
	}
}
