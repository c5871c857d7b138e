using System.IO;
using System.Text;

namespace iTunesLibraryEditor.Util
{
    /// <summary>
    /// Writes numbers and four-letter identifiers to a stream in the converter's byte order.
    /// </summary>
    internal class EndianBinaryWriter
    {
        private readonly EndianBitConverter _converter;

        public EndianBinaryWriter(EndianBitConverter converter, Stream stream)
        {
            _converter = converter;
            BaseStream = stream;
        }

        public Stream BaseStream { get; private set; }

        /// <summary>
        /// Writes the characters only, with no length: used for element identifiers.
        /// </summary>
        public void Write(string value)
        {
            Write(Encoding.ASCII.GetBytes(value));
        }

        /// <summary>
        /// A null array writes nothing, so an element with no leftover header bytes writes none.
        /// </summary>
        public void Write(byte[] value)
        {
            if (value != null)
            {
                BaseStream.Write(value, 0, value.Length);
            }
        }

        public void Write(byte value)
        {
            BaseStream.WriteByte(value);
        }

        public void Write(int value)
        {
            Write(_converter.GetBytes(value, 4));
        }

        public void Write(ulong value)
        {
            Write(_converter.GetBytes(unchecked((long)value), 8));
        }

        public void Close()
        {
            BaseStream.Close();
        }
    }
}
