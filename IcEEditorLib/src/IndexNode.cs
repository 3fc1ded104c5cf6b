/*
 * One 8-byte index table entry: a big-endian start offset and a big-endian length, decoded on
 * construction and re-encoded in place when new values are supplied.
 */
using System;

namespace IcE.EditorLib
{
	public class IndexNode
	{
		private byte[] indexData;
		private int start = 0;
		private int len = 0;
		private int index = 0;
	
		public IndexNode(byte[] bytes,int index)
		{
			if(bytes.Length != 8)
			{
				throw new ArgumentOutOfRangeException("参数的长度错误,长度应为8!");
			}
			// The array is kept, not copied, so FillData rewrites the same bytes that Read later
			// writes out.
			this.indexData = bytes;
			this.start = bytes[0]*256*256*256 + bytes[1]*256*256 + bytes[2]*256 + bytes[3];
			this.len = bytes[4]*256*256*256 + bytes[5]*256*256 + bytes[6]*256 + bytes[7];
			this.index = index;
		}

		public void FillData(int start,int len)
		{
			this.start = start;
			this.len = len;
			FillData();
		}

		protected void FillData()
		{
			indexData[0] = (byte)((this.start & 0xff000000)/(16777216));
			indexData[1] = (byte)((this.start & 0x00ff0000)/(65536));
			indexData[2] = (byte)((this.start & 0x0000ff00)/256);
			indexData[3] = (byte)((this.start) & 0x000000ff);

			// The length's top byte is masked with 0x7f, so its highest bit is always written as
			// zero.
			indexData[4] = (byte)((this.len & 0x7f000000)/(16777216));
			indexData[5] = (byte)((this.len & 0x00ff0000)/(65536));
			indexData[6] = (byte)((this.len & 0x0000ff00)/256);
			indexData[7] = (byte)((this.len) & 0x000000ff);
		}

		/// <summary>
		/// 序列化资源节点
		/// </summary>
		/// <param name="stream"></param>
		public void Read(System.IO.Stream stream)
		{
			if(stream == null)
				throw new NullReferenceException("参数不能为空!");
			// Writes the current 8 bytes to the stream; nothing is read from it.
			stream.Write(this.indexData,0,this.indexData.Length);
		}

		public int Start
		{
			get
			{
				return this.start;
			}
		}

		public int Len
		{
			get
			{
				return this.len;
			}
		}

		public int Index
		{
			get
			{
				return this.index;
			}
		}
	}
}
