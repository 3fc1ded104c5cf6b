/*
 * Tests the resource loader and writer against byte images built in memory: an index table of
 * big-endian start and length pairs, followed by the entries. Each image goes through a
 * MemoryStream into Resource, and the tests check which node kind each entry becomes and what it
 * decodes to. The round-trip test replaces a picture and a text, collects what Resource.Read puts
 * into a fresh stream, and loads those bytes again. The last two tests check that bad input is
 * refused and how BinNode renders its bytes.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Text;
using IcE.EditorLib;
using Xunit;

public class ResourceTests
{
    // Builds a resource file: the index table (start, length; big-endian), then the entries back to back.
    static byte[] BuildResource(params byte[][] entries)
    {
        var file = new List<byte>();
        // Each index row takes 8 bytes, so the first entry starts right after the table; with
        // three entries it starts at 24.
        int start = entries.Length * 8;
        foreach (byte[] entry in entries)
        {
            file.AddRange(BigEndian(start));
            file.AddRange(BigEndian(entry.Length));
            start += entry.Length;
        }
        foreach (byte[] entry in entries)
            file.AddRange(entry);
        return file.ToArray();
    }

    static byte[] BigEndian(int value)
    {
        // Most significant byte first: 300 becomes 0, 0, 1, 44.
        return new[] { (byte)(value >> 24), (byte)(value >> 16), (byte)(value >> 8), (byte)value };
    }

    // A picture entry: 4-byte header with 12-bit width and height, then A,R,G,B per pixel, row by row.
    static byte[] Picture(int width, int height, params Color[] pixels)
    {
        // Width and height share three bytes: the high 8 bits of width, then width's low nibble
        // with height's top 4 bits, then height's low byte; a 2×2 picture gives 4, 0, 0x20, 2.
        var data = new List<byte> { 4, (byte)(width >> 4), (byte)(((width & 15) << 4) | (height >> 8)), (byte)height };
        foreach (Color c in pixels)
            data.AddRange(new[] { (byte)0, c.R, c.G, c.B });
        return data.ToArray();
    }

    // A text entry: the language count, one offset per language, then null-terminated big-endian UTF-16.
    static byte[] Text(params string[] texts)
    {
        // The count takes one byte, so at most 255 languages fit.
        var data = new List<byte> { 0, (byte)texts.Length };
        int offset = 0;
        foreach (string t in texts)
        {
            // Offsets are 16-bit byte counts from the start of the string area; each string takes
            // two bytes per character plus a two-byte terminator, so "one", "two", "three" give 0,
            // 8, 16.
            data.AddRange(new[] { (byte)(offset >> 8), (byte)offset });
            offset += (t.Length + 1) * 2;
        }
        foreach (string t in texts)
            data.AddRange(Encoding.BigEndianUnicode.GetBytes(t + "\0"));
        return data.ToArray();
    }

    static readonly byte[] Binary = { 1, 2, 3, 4, 5 };

    static Resource Load(byte[] file)
    {
        return new Resource(new MemoryStream(file));
    }

    static byte[] Write(Resource resource)
    {
        var stream = new MemoryStream();
        resource.Read(stream);
        return stream.ToArray();
    }

    [Fact]
    public void EntriesLoadIntoTheirNodeKinds()
    {
        // Bytes 4-7 of the last entry read as text offsets far past its end.
        byte[] farOffsets = { 1, 2, 3, 4, 0xFF, 0xFF, 0xFF, 0xFF, 9, 9 };
        Resource resource = Load(BuildResource(Picture(1, 1, Color.Red), Text("one", "two", "three"), Binary, farOffsets));

        Assert.IsType<PicNode>(resource[0]);
        Assert.Equal(new[] { "one", "two", "three" }, ((TextNode)resource[1]).LangsString);
        Assert.Equal(Binary, Assert.IsType<BinNode>(resource[2]).NodeData);
        // Out-of-range text offsets do not stop loading; the entry keeps its raw bytes as a
        // BinNode.
        Assert.Equal(farOffsets, Assert.IsType<BinNode>(resource[3]).NodeData);
    }

    [Fact]
    public void PictureDecodesToItsPixels()
    {
        // Pixels fill row by row, so the third colour lands at (0,1).
        Resource resource = Load(BuildResource(Picture(2, 2, Color.Red, Color.Lime, Color.Blue, Color.FromArgb(10, 20, 30)), Binary));

        Bitmap bitmap = ((PicNode)resource[0]).BitMap;
        Assert.Equal(new Size(2, 2), bitmap.Size);
        Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(0, 0).ToArgb());
        Assert.Equal(Color.Lime.ToArgb(), bitmap.GetPixel(1, 0).ToArgb());
        Assert.Equal(Color.Blue.ToArgb(), bitmap.GetPixel(0, 1).ToArgb());
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), bitmap.GetPixel(1, 1).ToArgb());
    }

    [Fact]
    public void ReplacedPictureAndTextAreWrittenAndLoadBack()
    {
        Resource resource = Load(BuildResource(Picture(1, 1, Color.Red), Text("one", "two", "three"), Binary));
        var bitmap = new Bitmap(3, 2);
        bitmap.SetPixel(2, 1, Color.Yellow);
        ((PicNode)resource[0]).ReplaceBitmapAndNodeData(bitmap);
        ((TextNode)resource[1]).ReplaceText(new[] { "uno", "dos", "tres, longer" });

        // Writing and then loading checks that the replacements survive serialization, not just
        // memory.
        Resource reloaded = Load(Write(resource));

        Bitmap picture = ((PicNode)reloaded[0]).BitMap;
        Assert.Equal(new Size(3, 2), picture.Size);
        Assert.Equal(Color.Yellow.ToArgb(), picture.GetPixel(2, 1).ToArgb());
        Assert.Equal(new[] { "uno", "dos", "tres, longer" }, ((TextNode)reloaded[1]).LangsString);
        // The untouched binary entry must come back byte for byte.
        Assert.Equal(Binary, reloaded[2].NodeData);
    }

    [Fact]
    public void BadInputIsRefused()
    {
        byte[] file = BuildResource(Picture(1, 1, Color.Red), Text("one", "two", "three"));
        byte[] badHeader = (byte[])file.Clone();
        // This changes the high byte of the first entry's start, turning 16 into 0x01000010, far
        // past the file's end.
        badHeader[0] = 1;
        Assert.ThrowsAny<Exception>(() => Load(badHeader));

        Resource resource = Load(file);
        // Growing one pixel past 320×240 in either direction must raise OverflowException.
        Assert.Throws<OverflowException>(() => ((PicNode)resource[0]).ReplaceBitmapAndNodeData(new Bitmap(321, 240)));
        Assert.Throws<OverflowException>(() => ((PicNode)resource[0]).ReplaceBitmapAndNodeData(new Bitmap(320, 241)));
        // This node was loaded with three languages, so supplying two is out of range.
        Assert.Throws<ArgumentOutOfRangeException>(() => ((TextNode)resource[1]).ReplaceText(new[] { "one", "two" }));
    }

    [Fact]
    public void BinNodeShowsHexAndAscii()
    {
        var node = new BinNode(new byte[] { 0x41, 0x00, 0xAB }, 3);

        Assert.Equal("4100 AB", node.HexString);
        // The zero byte is expected as a dot and 0xAB as the character U+00AB.
        Assert.Equal("A .  \u00AB ", node.AscString);
        // With 0 as the second argument, no space is expected between the bytes.
        Assert.Equal("4142", new BinNode(new byte[] { 0x41, 0x42 }, 0).HexString);
    }
}
