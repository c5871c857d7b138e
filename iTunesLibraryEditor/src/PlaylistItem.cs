/*
 * A single playlist entry: its header is read and written field by field, with the unknown bytes
 * and the rest of the header kept as read. The header is the whole element.
 */
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// A playlist entry ("hptm"): 'hptm', header length, 16 unknown bytes, the track id, and the
    /// rest of the header.
    /// </summary>
    class PlaylistItem : BaseElement
    {
        private byte[] _unknown = new byte[16];

        public PlaylistItem()
        {
        }

        /// <summary>
        /// Used for new entries. The 28 bytes are exactly the identifier, the header length, 16
        /// zero unknown bytes and the track id, so there is no rest of header.
        /// </summary>
        public PlaylistItem(int trackId)
        {
            _identifier = "hptm";
            _headerLength = 28;
            TrackId = trackId;
        }

        public int TrackId { get; private set; }

        internal override void Read(EndianBinaryReader reader)
        {
            base.Read(reader);
            ValidateIdentifier("hptm");
            _headerLength = reader.ReadInt32();
            _unknown = reader.ReadBytes(16);
            TrackId = reader.ReadInt32();
            ReadToEndOfHeader(reader);
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            writer.Write(_identifier);
            writer.Write(_headerLength);
            writer.Write(_unknown);
            writer.Write(TrackId);
            WriteEndOfHeader(writer);
        }

        internal override int GetElementLength()
        {
            return _headerLength;
        }
    }
}
