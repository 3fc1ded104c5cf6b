/*
 * Wraps a picture entry: a 4-byte header holding 12-bit width and height, then 4 bytes per pixel
 * row by row. The Bitmap is built lazily from these bytes, and replacing it rebuilds the bytes, so
 * Length and the next saved index change with it.
 */
using System;
using System.Drawing;

namespace IcE.EditorLib
{
	public class PicNode:BaseNode
	{
		private int width = 0;
		private int height = 0;

		private Bitmap bitmap = null;

		public PicNode(byte[] data,int index):base(data,index)
		{
			if(data.Length < 4)
				throw new ArgumentOutOfRangeException("参数长度不符!");
			//宽和高各占12位
			this.width = nodeData[1]*16 + ((nodeData[2] & 240) / 16);
			this.height = (nodeData[2] & 15)*256 + (nodeData[3]);
		}

		public void CreateBitmap()
		{
			bitmap = new Bitmap(this.width,this.height,System.Drawing.Imaging.PixelFormat.Format32bppRgb);
			DrawBitmap();
		}
		
		private void DrawBitmap()
		{
			int pointIndex = 4;
			System.Drawing.Color color;
			for(int i = 0;i < this.height;++i)
			{
				for(int j = 0; j < this.width; ++j)
				{
					// Pixel bytes are taken as alpha, red, green, blue in that order.
					color = System.Drawing.Color.FromArgb(
						this.nodeData[pointIndex++]
						,this.nodeData[pointIndex++]
						,this.nodeData[pointIndex++]
						,this.nodeData[pointIndex++]);
					bitmap.SetPixel(j,i,color);
				}
			}
		}

		public void ReplaceBitmapAndNodeData(Bitmap bitmap)
		{
			// The size check runs before any field changes, so a rejected bitmap leaves the node
			// untouched.
			if(bitmap.Width > 320 || bitmap.Height > 240)
				throw new OverflowException("图片太大,请将图片限制在320X240内");
			this.bitmap = bitmap;
			this.width = bitmap.Width;
			this.height = bitmap.Height;
			FromBitmapUpdateNodeData();
		}

		private void FromBitmapUpdateNodeData()
		{
			this.nodeData = new byte[PicLength + 4];
			this.nodeData[0] = 0x04;
			// 320x240 encodes as 0x14, 0x00, 0xF0, the same bytes IsPicNode and the constructor
			// decode back to 320 and 240.
			this.nodeData[1] = (byte)((width & 0xff0) / 16);
			this.nodeData[2] = (byte)((width & 0x00f)*16 + ((height&0x00fff0) / 256));
			this.nodeData[3] = (byte)(height & 0x0000ff);
			int pointIndex = 4;
			for(int i = 0; i < this.height;++i)
			{
				for(int j = 0; j < this.width;++j)
				{
					// The first byte of each pixel is written as zero, followed by red, green and
					// blue.
					this.nodeData[pointIndex++] = 0x0;
					this.nodeData[pointIndex++] = bitmap.GetPixel(j,i).R;
					this.nodeData[pointIndex++] = bitmap.GetPixel(j,i).G;
					this.nodeData[pointIndex++] = bitmap.GetPixel(j,i).B;
				}
			}
		}

		public Bitmap BitMap
		{
			get
			{
				if(this.bitmap == null)
					CreateBitmap();
				return bitmap;
			}
		}

		public int Width
		{
			get
			{
				return width;
			}
		}

		public int Height
		{
			get
			{
				return height;
			}
		}

		public int PicLength
		{
			get
			{
				return width * height * 4;
			}
		}
	}
}
