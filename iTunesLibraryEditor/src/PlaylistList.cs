using System.Collections.Generic;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// The library's playlists ("hplm"); the first is the master list of all tracks.
    /// </summary>
    public class PlaylistList : ElementList<Playlist>
    {
        internal PlaylistList(iTunesLibrary library)
            : base(library, "hplm")
        {
        }

        internal override Playlist CreateItem()
        {
            return new Playlist { IsMaster = _items.Count == 0 };
        }

        /// <summary>
        /// The first playlist with exactly this name, or null.
        /// </summary>
        public Playlist GetPlaylistByName(string name)
        {
            return _items.Find(p => p.Name == name);
        }

        public Playlist Add(string name)
        {
            var playlist = new Playlist();
            playlist.Create(Library, name);
            _items.Add(playlist);
            return playlist;
        }

        internal void ResolveTracks(TrackList tracks)
        {
            var byId = new Dictionary<int, Track>();
            foreach (var track in tracks)
            {
                byId[track.Id] = track;
            }
            foreach (var playlist in _items)
            {
                playlist.ResolveTracks(byId);
            }
        }
    }
}
