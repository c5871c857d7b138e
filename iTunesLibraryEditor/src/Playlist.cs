/*
 * Reads and writes a playlist: its counted hohm elements, then its counted track entries, taking
 * both counts from the current lists on write. After reading, ResolveTracks links each entry's id
 * to a library track to fill Tracks, and AddTrack keeps the entries and Tracks in step. Create
 * fills a blank header for a new playlist before its name is set. That header carries a random
 * persistent id from the library's id generator.
 */
using System.Collections.Generic;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// A playlist ("hpim"): 'hpim', header length, element length, hohm count, item count, the rest
    /// of the header, then the hohm elements (name, smart rules) and the "hptm" items, each naming
    /// a track by id.
    /// </summary>
    public class Playlist : ItemElement
    {
        /// <summary>
        /// The header bytes read before the rest-of-header block: identifier, header length,
        /// element length, hohm count and item count, four bytes each.
        /// </summary>
        private const int HeaderStart = 20;
        /// <summary>
        /// The persistent id is 8 bytes long, so it ends exactly at the default header length:
        /// 0x1B8 + 8 = 0x1C0.
        /// </summary>
        private const int PersistentIdOffset = 0x1B8;
        private const int DefaultHeaderLength = 0x1C0;

        private readonly List<PlaylistItem> _items = new List<PlaylistItem>();
        private readonly List<Track> _tracks = new List<Track>();

        internal Playlist()
        {
        }

        #region IO
        internal override void Read(EndianBinaryReader reader)
        {
            ReadStandardHeader(reader);
            ValidateIdentifier("hpim");
            int countOfChildren = reader.ReadInt32();
            int countOfItems = reader.ReadInt32();
            ReadToEndOfHeader(reader);
            ReadChildren(reader, countOfChildren);

            for (int i = 0; i < countOfItems; i++)
            {
                var item = new PlaylistItem();
                item.Read(reader);
                _items.Add(item);
            }
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            // The length is recomputed before the header is written, so added names, hohms and
            // entries are counted.
            _elementLength = GetElementLength();
            WriteStandardHeader(writer);
            writer.Write(_children.Count);
            writer.Write(_items.Count);
            WriteEndOfHeader(writer);
            WriteChildren(writer);
            foreach (var item in _items)
            {
                item.Write(writer);
            }
        }

        internal override int GetElementLength()
        {
            int len = _headerLength + GetChildrenLength();
            foreach (var item in _items)
            {
                len += item.GetElementLength();
            }
            return len;
        }
        #endregion IO

        internal void Create(iTunesLibrary library, string name)
        {
            _identifier = "hpim";
            _headerLength = DefaultHeaderLength;
            // The block covers header bytes 20 up to 0x1C0 and is all zero apart from the
            // persistent id.
            _restOfHeader = new byte[DefaultHeaderLength - HeaderStart];
            // The id is placed at index 0x1B8 - 20 = 420 of the block, in big-endian order.
            new BigEndianBitConverter().CopyBytes((long)library.IdGenerator.GetNewPersistentId(), 8, _restOfHeader, PersistentIdOffset - HeaderStart);
            Name = name;
        }

        /// <summary>
        /// Links the items to the library's tracks; an item naming no known track stays in the
        /// file but is not listed.
        /// </summary>
        internal void ResolveTracks(Dictionary<int, Track> tracks)
        {
            // Clearing first lets a repeated call rebuild the list instead of doubling it.
            _tracks.Clear();
            foreach (var item in _items)
            {
                Track track;
                if (tracks.TryGetValue(item.TrackId, out track))
                {
                    _tracks.Add(track);
                }
            }
        }

        internal int GetLargestTrackId()
        {
            int id = 0;
            foreach (var item in _items)
            {
                // An empty playlist gives 0.
                id = System.Math.Max(id, item.TrackId);
            }
            return id;
        }

        public string Name
        {
            get { return GetString(HohmElementType.PlaylistName); }
            set { SetString(HohmElementType.PlaylistName, value); }
        }

        /// <summary>
        /// The library's own list of all tracks: the first playlist of the file.
        /// </summary>
        public bool IsMaster { get; internal set; }

        public bool IsSmartPlaylist
        {
            get { return HasChild(HohmElementType.SmartPlaylistRule) || HasChild(HohmElementType.SmartPlaylistData); }
        }

        public List<Track> Tracks
        {
            get { return _tracks; }
        }

        public bool ContainsTrack(Track track)
        {
            return _tracks.Contains(track);
        }

        public void AddTrack(Track track)
        {
            // The entry is what gets written and the Track is what Tracks shows, so both are added
            // together. A track that is already present gets a second entry; callers check
            // ContainsTrack first.
            _items.Add(new PlaylistItem(track.Id));
            _tracks.Add(track);
        }
    }
}
