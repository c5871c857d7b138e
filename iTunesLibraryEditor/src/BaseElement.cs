/*
 * Base for every element of the library's binary layout, keeping the start offset, four-character
 * identifier, header length, element length and any unparsed header bytes. Subclasses read their
 * identifier and known header fields, then call ReadToEndOfHeader to keep the remainder. On write
 * they emit the same fields followed by WriteEndOfHeader, so unknown header bytes survive a round
 * trip.
 */
using System;
using iTunesLibraryEditor.Exceptions;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    public abstract class BaseElement
    {
        protected long _startOffset;
        protected byte[] _restOfHeader;
        protected string _identifier;
        protected int _headerLength;
        protected int _elementLength;

        #region IO
        internal abstract void Write(EndianBinaryWriter writer);

        internal virtual void Read(EndianBinaryReader reader)
        {
            _startOffset = reader.BaseStream.Position;
            _identifier = reader.ReadString(4);
        }

        /// <summary>
        /// Reads the common 12-byte start: the 4-character identifier, the header length and the
        /// element length.
        /// </summary>
        internal void ReadStandardHeader(EndianBinaryReader reader)
        {
            _startOffset = reader.BaseStream.Position;
            _identifier = reader.ReadString(4);
            _headerLength = reader.ReadInt32();
            _elementLength = reader.ReadInt32();
        }

        /// <summary>
        /// Captures whatever the subclass did not parse, e.g. start 1000, header length 88 and
        /// position 1028 leave 60 bytes. Having read past the header throws, and stopping exactly
        /// at its end leaves _restOfHeader unchanged.
        /// </summary>
        internal void ReadToEndOfHeader(EndianBinaryReader reader)
        {
            long remaining = _startOffset + _headerLength - reader.BaseStream.Position;
            if (remaining > 0)
            {
                _restOfHeader = reader.ReadBytes((int)remaining);
            }
            else if (remaining < 0)
            {
                throw new ParseException("Header buffer overrun.  Offset: " + reader.BaseStream.Position);
            }
        }

        internal void WriteStandardHeader(EndianBinaryWriter writer)
        {
            writer.Write(_identifier);
            writer.Write(_headerLength);
            writer.Write(_elementLength);
        }

        /// <summary>
        /// Subclasses that need a length must override this, since the base throws.
        /// </summary>
        internal virtual int GetElementLength()
        {
            throw new NotSupportedException();
        }

        internal void WriteEndOfHeader(EndianBinaryWriter writer)
        {
            writer.Write(_restOfHeader);
        }

        #endregion IO

        /// <summary>
        /// Throws ParseException naming the expected and found identifiers as text and hex, and
        /// returns true otherwise.
        /// </summary>
        protected bool ValidateIdentifier(string validIdentifier)
        {
            if (!string.Equals(_identifier, validIdentifier))
            {
                throw new ParseException(string.Format("{0} (0x{1}) expected, but {2} (0x{3}) found",
                    validIdentifier,
                    CharArrayToString(validIdentifier.ToCharArray()),
                    _identifier,
                    CharArrayToString(_identifier.ToCharArray())));
            }

            return true;
        }

        /// <summary>
        /// Each char becomes its code in uppercase hex, padded to two digits, so "haim" gives
        /// 6861696D.
        /// </summary>
        private string CharArrayToString(char[] chars)
        {
            string str = "";
            foreach (char c in chars)
            {
                string val = ((int)c).ToString("X");
                if (val.Length == 1)
                {
                    val = "0" + val;
                }

                str += val;
            }

            return str;
        }
    }
}
