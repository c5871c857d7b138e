/*
 * Reads the library stream: ReadBytes fills a buffer of exactly the size asked, and the number and
 * string readers decode those bytes through the converter passed in, so a big-endian converter
 * yields big-endian values.
 */
using System.IO;
using System.Text;

namespace iTunesLibraryEditor.Util
{
    /// <summary>
    /// Reads numbers and four-letter identifiers from a stream in the converter's byte order.
    /// </summary>
    internal class EndianBinaryReader
    {
        private readonly EndianBitConverter _converter;

        public EndianBinaryReader(EndianBitConverter converter, Stream stream)
        {
            _converter = converter;
            BaseStream = stream;
        }

        public Stream BaseStream { get; private set; }

        public byte[] ReadBytes(int count)
        {
            var buffer = new byte[count];
            int read = 0;
            // Stream.Read may return fewer bytes than asked, so the loop keeps reading. A return
            // of 0 means the stream has ended, and a short read then throws rather than giving a
            // partly zero buffer.
            while (read < count)
            {
                int n = BaseStream.Read(buffer, read, count - read);
                if (n == 0)
                {
                    throw new EndOfStreamException("Unexpected end of library data at offset " + BaseStream.Position);
                }
                read += n;
            }
            return buffer;
        }

        public string ReadString(int length)
        {
            // ASCII decoding turns any byte above 0x7F into '?'.
            return Encoding.ASCII.GetString(ReadBytes(length));
        }

        public byte ReadByte()
        {
            return ReadBytes(1)[0];
        }

        public int ReadInt32()
        {
            return _converter.ToInt32(ReadBytes(4), 0);
        }

        public ulong ReadUInt64()
        {
            return _converter.ToUInt64(ReadBytes(8), 0);
        }

        public void Close()
        {
            BaseStream.Close();
        }
    }
}
