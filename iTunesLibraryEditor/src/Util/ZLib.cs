using System.IO;
using System.IO.Compression;

namespace iTunesLibraryEditor.Util
{
    /// <summary>
    /// zlib streams (RFC 1950): a 2-byte header, raw deflate data and a big-endian Adler-32 of the
    /// uncompressed bytes.
    /// </summary>
    internal static class ZLib
    {
        /// <summary>
        /// True when data starts with a zlib header: deflate with a 32K window, no preset
        /// dictionary, and a check value that makes the first two bytes a multiple of 31.
        /// </summary>
        public static bool IsZlib(byte[] data)
        {
            return data.Length > 2 && data[0] == 0x78 && (data[1] & 0x20) == 0 && ((data[0] << 8) | data[1]) % 31 == 0;
        }

        public static byte[] Decompress(byte[] data)
        {
            using (var input = new DeflateStream(new MemoryStream(data, 2, data.Length - 2), CompressionMode.Decompress))
            using (var output = new MemoryStream())
            {
                input.CopyTo(output);
                return output.ToArray();
            }
        }

        public static byte[] Compress(byte[] data)
        {
            var output = new MemoryStream();
            output.WriteByte(0x78);
            output.WriteByte(0x9C);
            using (var deflate = new DeflateStream(output, CompressionMode.Compress, true))
            {
                deflate.Write(data, 0, data.Length);
            }
            uint a = 1, b = 0;
            foreach (byte d in data)
            {
                a = (a + d) % 65521;
                b = (b + a) % 65521;
            }
            output.Write(new BigEndianBitConverter().GetBytes((b << 16) | a, 4), 0, 4);
            return output.ToArray();
        }
    }
}
