// Stand-in for the PodLib iPod library: the tracks of an iPod's iTunesDB, read and added through
// Debian's libgpod (GPod.Track); Tracks.Add copies the file onto the iPod with libgpod.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.IO;
using System.Linq;
using PodLib.Exceptions;
using G = GPod;

namespace PodLib.Parsers.iTunesDB
{
    // The iTunesDB media type flags.
    public enum MediaType
    {
        VideoNoVideo = 0,
        Audio = 0x1,
        Movie = 0x2,
        Podcast = 0x4,
        AudioPodcast = Podcast,
        VideoPodcast = 0x6,
        Audiobook = 0x8,
        MusicVideo = 0x20,
        TVShow = 0x40,
        Ringtone = 0x4000,
        iTunesU = 0x200000,
    }

    public class Track
    {
        private const int VideoFlags = (int)(MediaType.Movie | MediaType.MusicVideo | MediaType.TVShow);
        private readonly IPod _pod;
        private List<Artwork> _artwork;
        internal readonly G.Track Native;

        internal Track(IPod pod, G.Track native)
        {
            _pod = pod;
            Native = native;
        }

        public string Title => Native.Title ?? "";
        public string Artist => Native.Artist ?? "";
        public string Album => Native.Album ?? "";
        public string AlbumArtist => Native.AlbumArtist ?? "";
        public string Composer => Native.Composer ?? "";
        public string Genre => Native.Genre ?? "";
        public string Comment => Native.Comment ?? "";
        public string DescriptionText => Native.Description ?? "";
        public int TrackNumber => Native.TrackNumber;
        public int AlbumTrackCount => Native.Tracks;
        public int DiscNumber => Native.CDNumber;
        public int TotalDiscCount => Native.CDs;
        public int Year => Native.Year;
        public int Bitrate => Native.Bitrate;
        public bool IsCompilation => Native.Compilation;
        public TrackRating Rating => new TrackRating((int)Native.Rating);
        public TrackLength Length => new TrackLength(Native.TrackLength);

        public MediaType MediaType
        {
            get => (MediaType)Native.MediaType;
            set => Native.MediaType = (G.MediaType)value;
        }

        public bool IsVideo => ((int)Native.MediaType & VideoFlags) != 0;

        // Podcasts resume where they stopped and are left out of shuffle.
        public bool PodcastFlag
        {
            get => Native.RememberPlaybackPosition && Native.SkipWhenShuffling;
            set
            {
                Native.RememberPlaybackPosition = value;
                Native.SkipWhenShuffling = value;
            }
        }

        // The file's path inside the iPod folder, e.g. /iPod_Control/Music/F12/libgpod123.mp3.
        public string FilePath => (Native.IpodPath ?? "").Replace(':', Path.DirectorySeparatorChar);

        // The cover in each size stored on the iPod.
        public List<Artwork> Artwork
        {
            get
            {
                if (_artwork == null)
                {
                    var device = _pod.Db.Device;
                    var pixbufs = device.SupportsArtwork && Native.HasThumbnails ? Native.Artwork.Thumbnail.ToPixbufs(device) : null;
                    _artwork = (pixbufs ?? new Gdk.Pixbuf[0]).Select(p => new Artwork(p)).ToList();
                }
                return _artwork;
            }
        }

        // The same song: title, artist and album equal, ignoring case and outer spaces.
        internal bool IsSameSong(string title, string artist, string album)
        {
            return Same(Title, title) && Same(Artist, artist) && Same(Album, album);
        }

        private static bool Same(string a, string b)
        {
            return string.Equals(a.Trim(), (b ?? "").Trim(), StringComparison.OrdinalIgnoreCase);
        }
    }

    public class TrackList : ReadOnlyCollection<Track>
    {
        private readonly IPod _pod;
        private readonly Dictionary<IntPtr, Track> _byHandle;

        internal TrackList(IPod pod, List<Track> tracks) : base(tracks)
        {
            _pod = pod;
            _byHandle = tracks.ToDictionary(t => t.Native.Handle.Handle);
        }

        // Copies the file onto the iPod and adds it to the library (the master playlist).
        public Track Add(NewTrack newTrack)
        {
            string folder = _pod.FileSystem.DriveLetter;
            if (!IPod.IsIPodFolder(folder))
            {
                throw new IPodNotFoundException("The iPod at " + folder + " is not connected.");
            }
            Track existing = this.FirstOrDefault(t => t.IsSameSong(newTrack.Title, newTrack.Artist, newTrack.Album));
            if (existing != null)
            {
                throw new TrackAlreadyExistsException(existing);
            }
            long length = new FileInfo(newTrack.FilePath).Length;
            if (length > FreeSpace(folder))
            {
                throw new OutOfDiskSpaceException("Not enough space on the iPod at " + folder + " for " + newTrack.FilePath);
            }

            var native = new G.Track
            {
                Title = newTrack.Title,
                Artist = newTrack.Artist,
                Album = newTrack.Album,
                AlbumArtist = newTrack.AlbumArtist,
                Composer = newTrack.Composer,
                Genre = newTrack.Genre,
                Comment = newTrack.Comments,
                Description = newTrack.DescriptionText,
                TrackNumber = newTrack.TrackNumber,
                Tracks = newTrack.AlbumTrackCount,
                CDNumber = newTrack.DiscNumber,
                CDs = newTrack.TotalDiscCount,
                Year = newTrack.Year,
                Bitrate = newTrack.Bitrate,
                TrackLength = newTrack.Length,
                MediaType = newTrack.IsVideo ? G.MediaType.Movie : G.MediaType.Audio,
                TimeAdded = DateTime.Now,
            };
            _pod.Db.Tracks.Add(native);
            native.SetBorrowed(true);
            _pod.Db.MasterPlaylist.Tracks.Add(native);

            _pod.FileSystem.ReportProgress(length, 0);
            bool copied = false;
            try
            {
                copied = _pod.Db.CopyTrackToIPod(native, newTrack.FilePath);
            }
            finally
            {
                if (!copied)
                {
                    _pod.Db.MasterPlaylist.Tracks.Remove(native);
                    _pod.Db.Tracks.Remove(native);
                    native.SetBorrowed(false);
                }
            }
            if (!copied)
            {
                throw new IOException("Could not copy " + newTrack.FilePath + " onto the iPod.");
            }
            _pod.FileSystem.ReportProgress(length, length);

            if (_pod.Db.Device.SupportsArtwork && File.Exists(newTrack.ArtworkFile ?? ""))
            {
                native.ThumbnailsSet(newTrack.ArtworkFile);
            }
            var track = new Track(_pod, native);
            Items.Add(track);
            _byHandle[native.Handle.Handle] = track;
            return track;
        }

        internal Track Find(G.Track native)
        {
            _byHandle.TryGetValue(native.Handle.Handle, out Track track);
            return track;
        }

        // Free bytes on the mounted file system that holds the folder.
        private static long FreeSpace(string folder)
        {
            char sep = Path.DirectorySeparatorChar;
            DriveInfo drive = DriveInfo.GetDrives()
                .Where(d => (folder + sep).StartsWith(d.RootDirectory.FullName.TrimEnd(sep) + sep, StringComparison.Ordinal))
                .OrderByDescending(d => d.RootDirectory.FullName.Length)
                .FirstOrDefault();
            return drive?.AvailableFreeSpace ?? long.MaxValue;
        }
    }

    // One stored size of a track's cover.
    public class Artwork
    {
        private readonly Gdk.Pixbuf _pixbuf;

        internal Artwork(Gdk.Pixbuf pixbuf)
        {
            _pixbuf = pixbuf;
        }

        public int Width => _pixbuf.Width;

        public int Height => _pixbuf.Height;

        public Bitmap LoadFromFile()
        {
            return new Bitmap(new MemoryStream(_pixbuf.SaveToBuffer("png")));
        }
    }

    public class TrackRating
    {
        internal TrackRating(int value)
        {
            Value = value;
        }

        // 0 to 100, 20 for each star.
        public int Value { get; }

        // Stars in half steps with one decimal, e.g. 1.0 or 3.5.
        public decimal StarRating => Value / 10 * 0.5m;

        public override string ToString()
        {
            return StarRating.ToString();
        }
    }

    public class TrackLength
    {
        internal TrackLength(int milliSeconds)
        {
            MilliSeconds = milliSeconds;
        }

        // The whole length in milliseconds.
        public int MilliSeconds { get; }

        public override string ToString()
        {
            var span = TimeSpan.FromMilliseconds(MilliSeconds);
            return (int)span.TotalMinutes + ":" + span.Seconds.ToString("00");
        }
    }
}
