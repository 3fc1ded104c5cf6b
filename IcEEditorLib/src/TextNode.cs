/*
 * Wraps a text entry: a header of one 2-byte count and one 2-byte offset per language, then the
 * strings as big-endian UTF-16, each ended by a zero char. Strings are decoded lazily, and
 * replacing them rebuilds both the string area and the header.
 */
using System;

namespace IcE.EditorLib
{
	public class TextNode:BaseNode
	{
		private int langsCount = 0;
		private string[] langs = null;
		public TextNode(byte[] data,int index):base(data,index)
		{
			if(data.Length < 2)
				throw new ArgumentOutOfRangeException("参数长度不符!");
			langsCount = data[0]*16 + (data[1]);
		}

		public void FillString()
		{
			byte[] strs = new byte[this.Length-this.StrStart];
			for(int i=0;i<this.Length-this.StrStart;++i)
			{
				strs[i] = nodeData[this.StrStart + i];
			}
			string str = Common.Bytes2UnicodeString(strs);
			// Example: "Hi\0OK\0" drops its last char and splits into "Hi" and "OK".
			this.langs = str.Substring(0,str.Length - 1).Split(new char[]{'\0'});//去掉最后一个字符串末尾的‘\0’
		}

		public void ReplaceText(string[] LangsStr)
		{
			if(LangsStr.Length != this.LangsCount)
				throw new ArgumentOutOfRangeException("语言数与当前的不同!");
			langs = LangsStr;
			string tempstring = string.Join("\0",langs);
			tempstring += "\0";
			byte[] tempbytes = Common.UnicodeString2Bytes(tempstring);
			// Header bytes stay zero here and are filled by BuildNodeIndex.
			this.nodeData = new byte[this.StrStart + tempbytes.Length];
			for(int i = this.StrStart;i<this.nodeData.Length;++i)
			{
				nodeData[i] = tempbytes[i-this.StrStart];
			}
			BuildNodeIndex(LangsStr);
		}

		protected void BuildNodeIndex(string[] langsstr)
		{
			int linkindex = 0;
			nodeData[0] = 0x0;
			nodeData[1] = (byte)LangsCount;
			for(int i = 1; i<= LangsCount;++i)
			{
				nodeData[i*2] = (byte)((linkindex/256)&0x00ff);
				nodeData[i*2 + 1] = (byte)(linkindex & 0xff);
				// Offsets are relative to StrStart: "Hi" and "OK" give offsets 0 and 6.
				linkindex += (langsstr[i-1].Length + 1)*2;//加1是为了提供最后用于分隔的‘\0’
			}		
		}

		public int LangsCount
		{
			get
			{
				return this.langsCount;
			}
		}

		public int StrStart
		{
			get
			{
				// Two languages give a 6-byte header.
				return (this.LangsCount)*2 + 2;
			}
		}

		public string[] LangsString
		{
			get
			{
				if(this.langs == null)
				{
					FillString();
				}
				return this.langs;
			}
		}



	}
}
