/*
 * Static helpers for the resource format: big-endian conversions between bytes, numbers and UTF-16
 * text, display formatting of raw bytes, and the checks Resource uses to decide whether an entry
 * is a picture, a text or a plain binary entry.
 */
using System;

namespace IcE.EditorLib
{
	public abstract class Common
	{
		/// <summary>
		/// Writes two hex digits per byte and a space after every second byte, then trims a
		/// trailing space: {0x0A,0xFF,0x03} gives "0AFF 03" and {0x0A,0xFF} gives "0AFF".
		/// </summary>
		public static string Byte2HexString(byte[] bytes)
		{
			if(bytes == null || bytes.Length <= 0)
				return string.Empty;
			System.Text.StringBuilder bs = new System.Text.StringBuilder();
			string s;
			int i = 0;
			for(int j=0;j<bytes.Length;++j)
			{
				s = System.Convert.ToString(bytes[j],16);
				if(s.Length == 1)
					bs.Append("0");
				bs.Append(s.ToUpper());
				if(i == 1)
				{
					bs.Append(" ");
					i = 0;
				}
				else
					++i;
			}
			if(i == 0)
				bs.Remove(bs.Length -1,1);
			return bs.ToString();
		}

		public static long FourBytes2Long(byte[] bytes)
		{
			if(bytes == null || bytes.Length != 4)
				throw new ArgumentOutOfRangeException("字节数组长度不符,要求长度为4,实际长度为" + bytes.Length);
			// Big-endian: {0,0,1,2} gives 258.
			return (long)bytes[0]*256*256*256 + bytes[1]*256*256 + bytes[2]*256 + bytes[3];
		}

		public static byte[] UnicodeString2Bytes(string str)
		{
			if(str == string.Empty)
				throw new ArgumentNullException("输入字符串不能为空!");
			byte[] bytes = new byte[str.Length*2];

			for(int i = 0;i<str.Length;++i)
			{//根据unicode的存储方式，这里必须是高位在前
				bytes[i*2] = (byte)(str[i] / 256);
				bytes[i*2 + 1] = (byte)(str[i] & 255);
			}
			return bytes;
		}

		public static string Bytes2UnicodeString(byte[] bytes)
		{
			if(bytes == null || bytes.Length == 0)
				return string.Empty;
			if(bytes.Length%2 != 0)
				throw new ArgumentException("参数的长度不对,参数长度必须为偶数,实际参数长度为:{0}" + bytes.Length);
			System.Text.StringBuilder unicodeStr = new System.Text.StringBuilder();
			char c;
			for(int i = 0; i < bytes.Length; )
			{
				// Pairs are read high byte first, matching UnicodeString2Bytes, so 0x00,0x48 gives
				// 'H'.
				c = (char)(bytes[i++]*256 + bytes[i++]);
				unicodeStr.Append(c);
			}
			return unicodeStr.ToString();
		}

		public static string Bytes2AsciiString(byte[] bytes)
		{
			if(bytes == null || bytes.Length == 0)
				return string.Empty;
			System.Text.StringBuilder ascstr = new System.Text.StringBuilder();
			for(int i=0;i<bytes.Length ;++i)
			{//替换不可显示的字符
				if(bytes[i] == 0x00 ||bytes[i] == 0x0d || bytes[i] == 0x0a || bytes[i] == 0xb || bytes[i] == 0x07 || bytes[i] == 0x09 || bytes[i] == 0x0c)
				{
					ascstr.Append('.');
				}
				else
				{
					ascstr.Append((char)bytes[i]);
				}
				ascstr.Append(' ');
				// Each byte is followed by a space and every second byte by an extra one:
				// {0x41,0x0A,0x42} gives "A .  B ".
				if(i != 0 && (i+1)%2 == 0)
				{//插入空格为大小端存储标志
					ascstr.Append(' ');
				}
			} 
			return ascstr.ToString();
		}

		public static string Int2String(int val)
		{
			if(val >=1000 || val < 0)
			{
				throw new ArgumentOutOfRangeException("整数长度不符,要求长度为3以内!,且不能为负数.");
			}
			string strVal = val.ToString();
			if(strVal.Length == 1)
			{
				strVal = "00" + strVal;
			}
			else if(strVal.Length == 2)
			{
				strVal = "0" + strVal;
			}
			return strVal;
		}

		public static bool IsTextNode(byte[] data)
		{
			if(data.Length < 8)
				return false;
			int LanguageLen = data[1];
			int firstLangStart = data[4] * 256 + data[5];
			int secondLangStart = data[6]*256+data[7];

			// The header size is (LanguageLen + 1) * 2; adding it to the big-endian offsets in
			// bytes 4–5 and 6–7 gives positions whose two preceding bytes must be zero. With
			// LanguageLen 3 the header is 8 bytes, so offset 10 gives position 18 and bytes 16 and
			// 17 are checked.
			int firstLangEndIndex = (LanguageLen + 1) * 2 + firstLangStart;
			int secondLangEndIndex = (LanguageLen + 1) * 2 + secondLangStart;
			// Offsets past the end of the entry cannot belong to a text entry.
			if(firstLangEndIndex > data.Length || secondLangEndIndex > data.Length)
				return false;
			//如果最后两个字节是0的话，就认为是文本节点
			if(data[firstLangEndIndex - 2] == 0 && data[firstLangEndIndex-1] == 0
				&& data[secondLangEndIndex - 2] == 0 && data[secondLangEndIndex-1] == 0)
				return true;
			return false;
		}

		public static bool IsPicNode(byte[] data)
		{
			if(data.Length < 4)
				return false;
			//宽和高各占12位
			int width = data[1]*16 + (( data[2] & 240) / 16);
			int height = (data[2] & 15)*256 + (data[3]);
			//比较图片尺寸
			if(width * height * 4 + 4 == data.Length)
				return true;
			return false;
		}

		public static bool IsBinNode(byte[] data)
		{
			return !IsPicNode(data) && !IsTextNode(data);
		}
	}
}
