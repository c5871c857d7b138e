// Stand-in for the PodLib iPod library: an iPod is a folder holding iPod_Control/iTunes/iTunesDB,
// read and written through Debian's libgpod (GPod.ITDB). The device search looks in the folders
// named by the PODLIB_DEVICE_FOLDERS setting in place of USB.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using PodLib.Exceptions;
using PodLib.IPodDevice;
using PodLib.Parsers.iTunesDB;
using G = GPod;

namespace PodLib
{
    public class IPod
    {
        internal readonly G.ITDB Db;

        public IPod(string folder)
        {
            folder = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar);
            if (!IsIPodFolder(folder))
            {
                throw new IPodNotFoundException("No iPod found at " + folder);
            }
            Db = new G.ITDB(folder);
            FileSystem = new DeviceFileSystem(this, folder);
            Tracks = new TrackList(this, Db.Tracks.Select(t => new Track(this, t)).ToList());
            Playlists = new PlaylistList(this, Db.Playlists.Select(p => new Playlist(this, p)).ToList());
        }

        public DeviceFileSystem FileSystem { get; }

        public TrackList Tracks { get; }

        public PlaylistList Playlists { get; }

        // libgpod keeps the iPod's name as the master playlist's name.
        public string Name => Db.MasterPlaylist.Name;

        public void SaveChanges()
        {
            if (!Db.Write())
            {
                throw new IOException("The iTunesDB on " + FileSystem.DriveLetter + " could not be written.");
            }
        }

        // Each listed folder, and each of its direct subfolders, that holds an iTunesDB is one iPod.
        public static List<IPod> GetConnectedIPods()
        {
            var pods = new List<IPod>();
            string setting = Environment.GetEnvironmentVariable("PODLIB_DEVICE_FOLDERS") ?? "";
            foreach (string folder in setting.Split(new[] { Path.PathSeparator }, StringSplitOptions.RemoveEmptyEntries))
            {
                if (!Directory.Exists(folder))
                {
                    continue;
                }
                var candidates = new List<string> { folder };
                candidates.AddRange(Directory.GetDirectories(folder).OrderBy(d => d, StringComparer.Ordinal));
                foreach (string candidate in candidates.Where(IsIPodFolder))
                {
                    pods.Add(new IPod(candidate));
                }
            }
            return pods;
        }

        internal static bool IsIPodFolder(string folder)
        {
            return File.Exists(Path.Combine(folder, "iPod_Control", "iTunes", "iTunesDB"));
        }

        internal Track Wrap(G.Track native)
        {
            return Tracks.Find(native);
        }
    }

    // A file to be put on an iPod, with the tags it gets there.
    public class NewTrack
    {
        public string FilePath { get; set; }
        public string ArtworkFile { get; set; }
        public bool IsVideo { get; set; }
        public string Title { get; set; }
        public string Artist { get; set; }
        public string Album { get; set; }
        public string AlbumArtist { get; set; }
        public string Composer { get; set; }
        public string Genre { get; set; }
        public string Comments { get; set; }
        public string DescriptionText { get; set; }
        public int TrackNumber { get; set; }
        public int AlbumTrackCount { get; set; }
        public int DiscNumber { get; set; }
        public int TotalDiscCount { get; set; }
        public int Year { get; set; }
        public int Bitrate { get; set; }

        // In milliseconds.
        public int Length { get; set; }
    }
}
