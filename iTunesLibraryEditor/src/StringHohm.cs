/*
 * A text hohm element. ReadBody parses its body, and Data decodes the text using the encoding code
 * stored in the file. Setting Data re-encodes the text as UTF-16BE, so the encoding code and byte
 * length written always match the bytes. The unknown bytes and any tail are carried through
 * unchanged.
 */
using System.Text;
using iTunesLibraryEditor.Exceptions;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// A hohm holding text. Body: encoding code, byte length, 8 unknown bytes, the text, and any
    /// bytes after it (kept as read).
    /// </summary>
    internal class StringHohm : BaseHohmElement
    {
        private int _encoding;
        private byte[] _unknown = new byte[8];
        private byte[] _data = new byte[0];
        private byte[] _tail = new byte[0];

        public StringHohm(HohmElementType type)
        {
            // A new element's header is the identifier, header length, element length, type and
            // data link id, 20 bytes in all, plus 4 rest-of-header bytes, for 24.
            _identifier = "hohm";
            _headerLength = 24;
            _restOfHeader = new byte[4];
            _encoding = (int)StringEncoding.UnicodeBE;
            Type = type;
        }

        /// <summary>
        /// Read as the stored encoding; a value set here is stored as UTF-16BE.
        /// </summary>
        public string Data
        {
            get
            {
                return GetEncoding().GetString(_data);
            }
            set
            {
                _encoding = (int)StringEncoding.UnicodeBE;
                _data = Encoding.BigEndianUnicode.GetBytes(value ?? string.Empty);
            }
        }

        private Encoding GetEncoding()
        {
            switch ((StringEncoding)_encoding)
            {
                case StringEncoding.Ascii:
                    return Encoding.ASCII;
                case StringEncoding.UnicodeBE:
                    return Encoding.BigEndianUnicode;
                case StringEncoding.Windows1252:
                    return Encoding.GetEncoding(1252);
                default:
                    // Any code not listed is decoded as UTF-8.
                    return Encoding.UTF8;
            }
        }

        protected override void ReadBody(EndianBinaryReader reader, int length)
        {
            _encoding = reader.ReadInt32();
            int dataLength = reader.ReadInt32();
            // The 16 fixed body bytes are the encoding, the length and 8 unknown bytes. A 40-byte
            // body therefore holds at most 24 text bytes, and a negative or larger length fails
            // instead of reading into the next element.
            if (dataLength < 0 || dataLength > length - 16)
            {
                throw new ParseException("String length " + dataLength + " exceeds its element.  Offset: " + reader.BaseStream.Position);
            }
            _unknown = reader.ReadBytes(8);
            _data = reader.ReadBytes(dataLength);
            // Example: a 40-byte body with 20 text bytes leaves 4 tail bytes, which are kept and
            // written back.
            _tail = reader.ReadBytes(length - 16 - dataLength);
        }

        protected override void WriteBody(EndianBinaryWriter writer)
        {
            writer.Write(_encoding);
            // The length is taken from the current bytes, so an edited value stays consistent with
            // what follows it.
            writer.Write(_data.Length);
            writer.Write(_unknown);
            writer.Write(_data);
            writer.Write(_tail);
        }

        protected override int GetBodyLength()
        {
            return 16 + _data.Length + _tail.Length;
        }
    }
}
