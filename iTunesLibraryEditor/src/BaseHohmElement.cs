using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// A "hohm" data element: 'hohm', header length, element length, type, data link id, the rest
    /// of the header, then a body. The body of a type this library does not decode is kept as
    /// read and written back unchanged.
    /// </summary>
    internal class BaseHohmElement : BaseElement
    {
        private byte[] _body = new byte[0];

        public HohmElementType Type { get; protected set; }

        public int DataLinkId { get; set; }

        internal override void Read(EndianBinaryReader reader)
        {
            ReadStandardHeader(reader);
            ValidateIdentifier("hohm");
            Type = (HohmElementType)reader.ReadInt32();
            DataLinkId = reader.ReadInt32();
            ReadToEndOfHeader(reader);
            ReadBody(reader, _elementLength - _headerLength);
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            _elementLength = GetElementLength();
            WriteStandardHeader(writer);
            writer.Write((int)Type);
            writer.Write(DataLinkId);
            WriteEndOfHeader(writer);
            WriteBody(writer);
        }

        internal override int GetElementLength()
        {
            return _headerLength + GetBodyLength();
        }

        protected virtual void ReadBody(EndianBinaryReader reader, int length)
        {
            _body = reader.ReadBytes(length);
        }

        protected virtual void WriteBody(EndianBinaryWriter writer)
        {
            writer.Write(_body);
        }

        protected virtual int GetBodyLength()
        {
            return _body.Length;
        }
    }
}
