/*
 * Holds one resource entry as raw bytes plus its position in the index table; subclasses
 * reinterpret or replace nodeData, and Length follows whichever array is current.
 */
using System;
using System.IO;
namespace IcE.EditorLib
{
	public abstract class BaseNode
	{
		protected byte[] nodeData;
		private int index = 0;

		public BaseNode(byte[] data,int index)
		{
			this.nodeData = data;
			this.index = index;
		}

		public virtual byte[] NodeData
		{
			get
			{
				return this.nodeData;
			}
		}

		/// <summary>
		/// 序列化资源节点
		/// </summary>
		/// <param name="stream"></param>
		public virtual void Read(System.IO.Stream stream)
		{
			if(stream == null)
				throw new NullReferenceException("参数不能为空!");
			stream.Write(this.nodeData,0,this.nodeData.Length);
		}

		public virtual int Length
		{
			get
			{
				return nodeData.Length;
			}
		}

		public int Index
		{
			get
			{
				return this.index;
			}
		}

		public virtual string Name
		{
			get
			{
				// Zero-padded to three digits, e.g. index 7 gives "007"; an index above 999 makes
				// Int2String throw.
				return Common.Int2String(index);
			}
		}
	}
}
