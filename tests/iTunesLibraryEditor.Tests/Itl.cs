/*
 * Builds test "iTunes Library.itl" files byte by byte and reads their sections back. The builders
 * nest: Hohm and RawHohm records go inside Htim tracks and Hpim playlists, List wraps them in a
 * counted list, and Hdsm wraps that in a section. Sections(comment) joins a fixed set of sections,
 * and Library zlib-wraps and encrypts them when asked, then puts the hdfm header in front.
 * Sections(file, version, zip) reverses Library: it decrypts everything after the header,
 * inflates, and asserts the Adler-32 trailer. Crypt uses the same byte count in both directions,
 * so a round trip returns the input.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace iTunesLibraryEditor.Tests
{
    /// <summary>
    /// Builds small "iTunes Library.itl" files from the format: a big-endian hdfm header, then hdsm
    /// sections, zlib compressed and AES-128 ECB encrypted (from version 10 only the first 100 KB).
    /// </summary>
    static class Itl
    {
        /// <summary>
        /// These are 16 ASCII bytes, a 128-bit AES key, used by Crypt to both encrypt and decrypt.
        /// </summary>
        static readonly byte[] Key = Encoding.ASCII.GetBytes("BHUILuilfghuila3");

        /// <summary>Joins parts: a string as ASCII, an int as 4 big-endian bytes, a byte, byte arrays.</summary>
        public static byte[] B(params object[] parts)
        {
            var ms = new MemoryStream();
            foreach (var p in parts)
            {
                // The checks run in this order: string, int, byte, byte[][] (flattened by
                // recursion), and anything else is cast to byte[], which throws for other types.
                // An int literal such as 0 is 4 bytes (00 00 00 00); only a value typed byte gives
                // 1 byte.
                byte[] b = p is string s ? Encoding.ASCII.GetBytes(s)
                    : p is int i ? new[] { (byte)(i >> 24), (byte)(i >> 16), (byte)(i >> 8), (byte)i }
                    : p is byte one ? new[] { one }
                    : p is byte[][] many ? B(many) : (byte[])p;
                ms.Write(b, 0, b.Length);
            }
            return ms.ToArray();
        }

        static byte[] Fill(int n, byte value) => Enumerable.Repeat(value, n).ToArray();

        public static byte[] Hohm(int type, string text, int encoding = 1)
        {
            var d = encoding == 1 ? Encoding.BigEndianUnicode.GetBytes(text) : Encoding.ASCII.GetBytes(text);
            // This writes a 24-byte header (tag, 24, total length, type, two zero ints), then
            // encoding, data length and 8 zero bytes, so the text starts at byte 40. Encoding 1 is
            // UTF-16 big-endian and any other value is ASCII; for example, "Rock" with 0 gives 44
            // bytes.
            return B("hohm", 24, 40 + d.Length, type, 0, 0, encoding, d.Length, new byte[8], d);
        }

        /// <summary>
        /// This record has no string subheader: the body follows the 24-byte header directly.
        /// </summary>
        public static byte[] RawHohm(int type, byte[] body) => B("hohm", 24, 24 + body.Length, type, 0, 0, body);

        /// <summary>A track with a 156-byte header: rating at 108, media kind at 144.</summary>
        public static byte[] Htim(int id, byte rating, params byte[][] hohms)
        {
            // The array holds bytes 20 to 155, after five ints (tag, 156, length, record count,
            // id). Fields not set here are 0x11, not zero. The rating goes at index 88 (offset
            // 108), and the big-endian int 1 goes at offsets 144 to 147.
            var h = Fill(156 - 20, 0x11);
            h[108 - 20] = rating;
            Array.Copy(B(1), 0, h, 144 - 20, 4);
            return B("htim", 156, 156 + hohms.Sum(x => x.Length), hohms.Length, id, h, hohms);
        }

        public static byte[] Hpim(byte[][] hohms, params int[] trackIds)
        {
            // Each hptm item is 32 bytes: tag, 32, 16 filler bytes, track id, and 4 filler bytes.
            var items = trackIds.Select(id => B("hptm", 32, Fill(16, 0x22), id, Fill(4, 0x33))).ToArray();
            // The 64 counts the header: five 4-byte fields plus 44 filler bytes.
            int len = 64 + hohms.Sum(x => x.Length) + items.Sum(x => x.Length);
            return B("hpim", 64, len, hohms.Length, items.Length, Fill(44, 0x44), hohms, items);
        }

        static byte[] Haim(int id, params byte[][] hohms) =>
            B("haim", 88, 88 + hohms.Sum(x => x.Length), hohms.Length, id, 0, 7, Fill(60, 0xAA), hohms);

        /// <summary>
        /// This is a 16-byte header (tag, 16, item count, 4 filler bytes) with no total length; the
        /// items follow.
        /// </summary>
        public static byte[] List(string id, params byte[][] items) => B(id, 16, items.Length, Fill(4, 0x55), items);

        /// <summary>
        /// The section's total length counts its own 20-byte header.
        /// </summary>
        public static byte[] Hdsm(int type, byte[] content) => B("hdsm", 20, 20 + content.Length, type, Fill(4, 0x66), content);

        /// <summary>Two tracks, three playlists (master, "Mix" with a dangling id 150, a smart one),
        /// the music folder, one album and a section of a type the library does not read.</summary>
        public static byte[] Sections(string comment = "")
        {
            // Track 100 carries the comment as a type-8 record, so the comment's length sets how
            // large the sections get. The "Mix" playlist refers to id 150, which no htim has.
            return B(
                Hdsm(1, List("htlm",
                    Htim(100, 60, Hohm(2, "Song One"), Hohm(4, "Band"), Hohm(3, "First"), Hohm(5, "Rock", 0),
                        Hohm(0xD, "/music/one.mp3"), Hohm(8, comment), RawHohm(0x69, Fill(10, 0x77))),
                    Htim(101, 0, Hohm(2, "Song Two"), Hohm(0xD, "/music/two.mp3")))),
                Hdsm(2, List("hplm",
                    Hpim(new[] { Hohm(0x64, "Library") }, 100, 101),
                    Hpim(new[] { Hohm(0x64, "Mix") }, 101, 150),
                    Hpim(new[] { Hohm(0x64, "Smart"), RawHohm(0x65, Fill(8, 0x88)) }))),
                Hdsm(4, Encoding.ASCII.GetBytes("file://localhost/C:/Music/iTunes%20Media/")),
                Hdsm(9, B("halm", 16, 1, Fill(4, 0x99), Haim(50, Hohm(300, "First"), Hohm(301, "Band")))),
                Hdsm(0x17, Fill(12, 0xBB)));
        }

        public static byte[] Library(string version, bool encrypt, bool zip, byte[] sections)
        {
            // The sections are compressed first and encrypted second; Sections(file, ...) undoes
            // these steps in reverse order.
            var payload = zip ? Zip(sections) : sections;
            if (encrypt)
            {
                payload = Crypt(payload, version, true);
            }
            // The header is 17 fixed bytes (four ints and the version-length byte), then the
            // version text, then 8 filler bytes; for example, "12.1" gives 29. The version length
            // is stored in one byte.
            int headerLength = 17 + version.Length + 8;
            return B("hdfm", headerLength, headerLength + payload.Length, 0x01020304, (byte)version.Length, version, Fill(8, 0xCC), payload);
        }

        /// <summary>The sections of a file: decrypted and, checking its Adler-32, inflated.</summary>
        public static byte[] Sections(byte[] file, string version, bool zip)
        {
            // This reads the big-endian header length that Library writes as the second field.
            int headerLength = (file[4] << 24) | (file[5] << 16) | (file[6] << 8) | file[7];
            var data = Crypt(file.Skip(headerLength).ToArray(), version, false);
            if (!zip)
            {
                return data;
            }
            var output = new MemoryStream();
            // The first 2 bytes are skipped because they are the zlib header written by Zip;
            // DeflateStream reads raw deflate data starting after them.
            using (var inflate = new DeflateStream(new MemoryStream(data, 2, data.Length - 2), CompressionMode.Decompress))
            {
                inflate.CopyTo(output);
            }
            var sections = output.ToArray();
            // The last 4 bytes are the big-endian Adler-32 of the uncompressed sections, which Zip
            // appends.
            Xunit.Assert.Equal(Adler(sections), data.Skip(data.Length - 4).ToArray());
            return sections;
        }

        static byte[] Zip(byte[] data)
        {
            var ms = new MemoryStream();
            // The bytes 0x78 0x9C form a zlib header, since DeflateStream writes only raw deflate
            // data. The stream is left open so that disposing the DeflateStream flushes it before
            // ms.ToArray runs.
            ms.Write(new byte[] { 0x78, 0x9C }, 0, 2);
            using (var deflate = new DeflateStream(ms, CompressionMode.Compress, true))
            {
                deflate.Write(data, 0, data.Length);
            }
            return B(ms.ToArray(), Adler(data));
        }

        static byte[] Adler(byte[] data)
        {
            // This is Adler-32 modulo 65521, with a starting at 1. For example, the single byte 1
            // gives a=2 and b=2, so the result is 00 02 00 02.
            int a = 1, b = 0;
            foreach (var d in data)
            {
                a = (a + d) % 65521;
                b = (b + a) % 65521;
            }
            return B((b << 16) | a);
        }

        static byte[] Crypt(byte[] data, string version, bool encrypt)
        {
            // From major version 10 on, at most 102400 bytes are encrypted; then n is rounded down
            // to a multiple of 16. For example, 100 bytes with version 9 encrypts 96 and leaves
            // the last 4 as they are. int.Parse throws if the text before the first '.' is not a
            // number.
            int n = int.Parse(version.Split('.')[0]) >= 10 ? Math.Min(102400, data.Length) : data.Length;
            n -= n % 16;
            using (var aes = Aes.Create())
            {
                aes.Mode = CipherMode.ECB;
                // With no padding, TransformFinalBlock needs a multiple of 16 bytes, which is why
                // n is rounded, and its output keeps the input length. ECB takes no IV, so null is
                // passed.
                aes.Padding = PaddingMode.None;
                var t = encrypt ? aes.CreateEncryptor(Key, null) : aes.CreateDecryptor(Key, null);
                return B(t.TransformFinalBlock(data, 0, n), data.Skip(n).ToArray());
            }
        }
    }
}
