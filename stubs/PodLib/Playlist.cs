// Stand-in for the PodLib iPod library: the playlists of an iPod's iTunesDB, kept by Debian's
// libgpod (GPod.Playlist).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Linq;
using G = GPod;

namespace PodLib.Parsers.iTunesDB
{
    public class Playlist : IEnumerable<Track>
    {
        private readonly IPod _pod;
        internal readonly G.Playlist Native;

        internal Playlist(IPod pod, G.Playlist native)
        {
            _pod = pod;
            Native = native;
        }

        public string Name => Native.Name ?? "";
        public bool IsMaster => Native.IsMaster;
        public bool IsPodcastPlaylist => Native.IsPodcast;
        public bool IsSmartPlaylist => Native.IsSmartPlaylist;

        public List<Track> Tracks => Native.Tracks.Select(_pod.Wrap).Where(t => t != null).ToList();

        public BindingList<Track> BindingTrackList => new BindingList<Track>(Tracks);

        // True when the playlist holds the same song (title, artist and album), from any iPod.
        public bool ContainsTrack(Track track)
        {
            return Tracks.Any(t => t.IsSameSong(track.Title, track.Artist, track.Album));
        }

        // Adds a track of this iPod, once.
        public void AddTrack(Track track)
        {
            if (!Tracks.Contains(track))
            {
                Native.Tracks.Add(track.Native);
            }
        }

        public IEnumerator<Track> GetEnumerator()
        {
            return Tracks.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public class PlaylistList : ReadOnlyCollection<Playlist>
    {
        private readonly IPod _pod;

        internal PlaylistList(IPod pod, List<Playlist> playlists) : base(playlists)
        {
            _pod = pod;
        }

        // Nothing when no playlist has that name (ignoring case).
        public Playlist GetPlaylistByName(string name)
        {
            return this.FirstOrDefault(p => string.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase));
        }

        public Playlist Add(string name)
        {
            var native = new G.Playlist(name);
            _pod.Db.Playlists.Add(native);
            native.SetBorrowed(true);
            var playlist = new Playlist(_pod, native);
            Items.Add(playlist);
            return playlist;
        }
    }
}
