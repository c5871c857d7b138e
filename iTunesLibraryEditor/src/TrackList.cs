using System;
using iTunesLibraryEditor.Exceptions;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// The library's tracks ("htlm").
    /// </summary>
    public class TrackList : ElementList<Track>
    {
        internal TrackList(iTunesLibrary library)
            : base(library, "htlm")
        {
        }

        internal override Track CreateItem()
        {
            return new Track();
        }

        public Track Find(Predicate<Track> match)
        {
            return _items.Find(match);
        }

        /// <summary>
        /// Adds the file as a new track (tags read with TagLib) and puts it in the master playlist.
        /// A file already in the library, compared without regard to case, is refused with
        /// TrackAlreadyExistsException.
        /// </summary>
        public Track Add(string filePath)
        {
            var existing = Find(t => string.Equals(t.FilePath, filePath, StringComparison.OrdinalIgnoreCase));
            if (existing != null)
            {
                throw new TrackAlreadyExistsException(existing);
            }

            var track = new Track();
            track.Create(Library, filePath);
            _items.Add(track);

            var master = Library.Playlists.Count > 0 ? Library.Playlists[0] : null;
            if (master != null && master.IsMaster)
            {
                master.AddTrack(track);
            }
            return track;
        }
    }
}
