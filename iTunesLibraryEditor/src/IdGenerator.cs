using System;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// Hands out ids for new tracks, above every id in use by the library's tracks, the tracks its
    /// playlists name and its albums, and random persistent ids.
    /// </summary>
    class IdGenerator
    {
        private int _lastId;
        private readonly Random _random = new Random();

        public IdGenerator(iTunesLibrary library)
        {
            foreach (Track track in library.Tracks)
            {
                _lastId = Math.Max(_lastId, track.Id);
            }
            foreach (Playlist playlist in library.Playlists)
            {
                _lastId = Math.Max(_lastId, playlist.GetLargestTrackId());
            }
            if (library.Albums != null)
            {
                foreach (AlbumItem album in library.Albums.GetEnumerator())
                {
                    _lastId = Math.Max(_lastId, album.Id);
                }
            }
        }

        public int GetNextId()
        {
            return ++_lastId;
        }

        public ulong GetNewPersistentId()
        {
            var bytes = new byte[8];
            _random.NextBytes(bytes);
            return BitConverter.ToUInt64(bytes, 0);
        }
    }
}
