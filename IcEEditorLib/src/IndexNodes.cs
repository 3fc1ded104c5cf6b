/*
 * Decodes the index table at the start of a resource file into IndexNode entries and, before
 * saving, recomputes offsets so entries lie back to back after the table.
 */
using System;

namespace IcE.EditorLib
{
	public class IndexNodes
	{
		private IndexNode[] indexNodes = null;
		private int indexNodeCount = 0;
		public IndexNodes(byte[] data)
		{
			// Bytes 2–3 are the low half of entry 0's start; BuildIndex puts entry 0 right after
			// the table, so they equal the table size.
			int IndexLen = data[2]*256 + (data[3]);
			this.indexNodeCount = IndexLen / 8;
			if(IndexLen < 0 || this.indexNodeCount < 0)
			{
				throw new Exception("非法的MiniPlayer固件资源文件.");
			}
			this.indexNodes = new IndexNode[this.indexNodeCount];
			FillIndex(data);
		}

		private void FillIndex(byte[] data)
		{
			byte[] singlenodedata;
			//拷贝索引数据
			for(int i=0;i<indexNodeCount;++i)
			{
				singlenodedata = new byte[8];
				for(int j=0;j<8;++j)
				{
					singlenodedata[j] = data[i*8 + j];
				}
				indexNodes[i] = new IndexNode(singlenodedata,i);
			}
		}

		public void BuildIndex(BaseNode[] nodes)
		{
			// Lengths 10, 20, 30 with a 24-byte table give starts 24, 34, 54; nodes needs at least
			// IndexNodeCount items.
			int Currposition = this.indexNodeCount * 8;
			for(int i = 0;i < this.indexNodeCount;++i)
			{
				this.indexNodes[i].FillData(Currposition,nodes[i].Length);
				Currposition += nodes[i].Length;
			}
		}

		public int IndexNodeCount
		{
			get
			{
				return this.indexNodeCount;
			}
		}

		public IndexNode this[int index]
		{
			get
			{
				return indexNodes[index];
			}
		}

		/// <summary>
		/// 序列化资源节点
		/// </summary>
		/// <param name="stream"></param>
		public void Read(System.IO.Stream stream)
		{
			if(stream == null)
				throw new NullReferenceException("参数不能为空!");
			foreach(IndexNode item in this.indexNodes)
			{
				item.Read(stream);
			}
		}
	}
}
