using System.Text;
using iTunesLibraryEditor.Exceptions;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// A section ("hdsm"): 'hdsm', header length, section length, section type, the rest of the
    /// header, then the section's content. Tracks, playlists and albums are read as elements; the
    /// music folder location is the text that fills the section; any other content is kept as read.
    /// </summary>
    class HdsmHeader : BaseElement
    {
        private int _blockType;
        private BaseElement _child;
        private byte[] _data = new byte[0];

        public HdsmHeader(iTunesLibrary library)
        {
            Library = library;
        }

        public iTunesLibrary Library { get; private set; }

        public int HeaderLength
        {
            get { return _headerLength; }
        }

        internal HdsmElementType Type
        {
            get { return (HdsmElementType)_blockType; }
        }

        internal BaseElement Child
        {
            get { return _child; }
        }

        internal string Text
        {
            get { return Encoding.UTF8.GetString(_data); }
        }

        internal override void Read(EndianBinaryReader reader)
        {
            ReadStandardHeader(reader);
            ValidateIdentifier("hdsm");
            _blockType = reader.ReadInt32();
            ReadToEndOfHeader(reader);

            switch (Type)
            {
                case HdsmElementType.Tracks:
                    _child = new TrackList(Library);
                    break;
                case HdsmElementType.Playlists:
                    _child = new PlaylistList(Library);
                    break;
                case HdsmElementType.Albums:
                    _child = new AlbumListContainer(this);
                    break;
            }
            if (_child != null)
            {
                _child.Read(reader);
            }

            long remaining = _startOffset + _elementLength - reader.BaseStream.Position;
            if (remaining < 0)
            {
                throw new ParseException("Section overrun.  Offset: " + reader.BaseStream.Position);
            }
            _data = reader.ReadBytes((int)remaining);
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            _elementLength = GetElementLength();
            WriteStandardHeader(writer);
            writer.Write(_blockType);
            WriteEndOfHeader(writer);
            if (_child != null)
            {
                _child.Write(writer);
            }
            writer.Write(_data);
        }

        /// <summary>
        /// The album container counts this header in its own length.
        /// </summary>
        internal override int GetElementLength()
        {
            int len = _child is AlbumListContainer ? _child.GetElementLength() : _headerLength + (_child != null ? _child.GetElementLength() : 0);
            return len + _data.Length;
        }
    }
}
