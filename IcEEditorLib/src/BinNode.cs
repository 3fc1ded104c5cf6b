/*
 * Shows an entry that is neither picture nor text as hex and character text.
 */
namespace IcE.EditorLib
{
	public class BinNode:BaseNode
	{
		private string hexstring = string.Empty;
		private string ascstring = string.Empty;

		public BinNode(byte[] data,int index):base(data,index)
		{
		}

		public string HexString
		{
			get
			{
				// Cached after first use; an empty node simply recomputes it.
				if(hexstring == string.Empty)
					hexstring = Common.Byte2HexString(nodeData);
				return hexstring;
			}
		}

		public string AscString
		{
			get
			{
				if(ascstring == string.Empty)
					ascstring = Common.Bytes2AsciiString(nodeData);
				return ascstring;
			}
		}
	}
}
