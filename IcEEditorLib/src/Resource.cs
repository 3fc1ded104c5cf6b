/*
 * Loads a whole resource file: checks a few header bytes, decodes the index table, then slices
 * each entry out and classifies it as picture, text or binary. Saving rebuilds the index from the
 * current entry lengths and writes the table followed by every entry in order.
 */
using System;

namespace IcE.EditorLib
{
	public class Resource
	{

		private IndexNodes indexNodes = null;

		private BaseNode[] resNodes = null;

		/// <summary>
		/// 读取资源文件
		/// 为确保资源的完整性，要求构造函数接收的为生成的数据流
		/// </summary>
		/// <param name="stream"></param>
		public Resource(System.IO.Stream stream)
		{
			if(stream == null)
				throw new NullReferenceException("参数对象不能为空!");
			byte[] resdata = new byte[stream.Length];
			stream.Read(resdata,0,(int)stream.Length);
			// Bytes 0, 1, 4 and 8 are the top bytes of entry 0's start and length and of entry 1's
			// start, all required to be zero.
			if(resdata[0] != 0x00 || resdata[1] !=0x00 || resdata[4] != 0x00 || resdata[8] != 0x00)
			{
				throw new Exception("非法的MiniPlayer固件资源文件.");
			}
			//初始化索引节点
			indexNodes = new IndexNodes(resdata);
			resNodes = new BaseNode[indexNodes.IndexNodeCount];
			//按索引节点取得所有节点数据
			UseIndexNodesInitResNodes(resdata);
			stream.Close();
		}

		public IndexNodes IndexNodeS
		{
			get
			{
				return indexNodes;
			}
		}

		protected void UseIndexNodesInitResNodes(byte[] resdata)
		{
			byte[] singlenodedata = null;
			IndexNode tempindexnode;
			for(int i = 0;i < indexNodes.IndexNodeCount; ++i)
			{//使用索引初始化节点对象
				tempindexnode = indexNodes[i];
				singlenodedata = new byte[tempindexnode.Len];
				//拷贝数据
				for(int j = 0;j < singlenodedata.Length;++j)
				{
					singlenodedata[j] = resdata[tempindexnode.Start + j];
				}
				//初始化
				if(Common.IsPicNode(singlenodedata))
				{
					// Picture is tested first, so an entry matching both checks becomes a PicNode.
					resNodes[i] = new PicNode(singlenodedata,i);
				}
				else if(Common.IsTextNode(singlenodedata))
				{
					resNodes[i] = new TextNode(singlenodedata,i);
				}
				else
				{
					resNodes[i] = new BinNode(singlenodedata,i);
				}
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
			// Offsets are recomputed first because edited pictures or texts may have changed
			// length.
			indexNodes.BuildIndex(resNodes);
			indexNodes.Read(stream);
			foreach(BaseNode item in resNodes)
			{
				item.Read(stream);
			}
			stream.Close();
		}

		public BaseNode this[int index]
		{
			get
			{
				return resNodes[index];
			}
		}
	}
}
