// Stand-in for the iTunes XML library export parser: a small working replacement, written from
// this program's calls, that reads "iTunes Music Library.xml" (an Apple plist) with System.Xml.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Xml;
using iTunesExport.Parser;

namespace iTunesExport
{
    public class LibraryParser
    {
        public List<Track> Tracks { get; } = new List<Track>();
        public List<Playlist> Playlists { get; } = new List<Playlist>();

        public LibraryParser(string xmlFilePath)
        {
            var settings = new XmlReaderSettings { DtdProcessing = DtdProcessing.Ignore, XmlResolver = null };
            var doc = new XmlDocument();
            using (var reader = XmlReader.Create(xmlFilePath, settings))
                doc.Load(reader);
            var root = (Dictionary<string, object>)ReadValue(doc.DocumentElement["dict"]);

            var byId = new Dictionary<long, Track>();
            if (root.TryGetValue("Tracks", out var tracks))
            {
                foreach (var value in ((Dictionary<string, object>)tracks).Values)
                {
                    var track = new Track((Dictionary<string, object>)value);
                    Tracks.Add(track);
                    byId[track.TrackId] = track;
                }
            }
            if (root.TryGetValue("Playlists", out var playlists))
            {
                foreach (Dictionary<string, object> dict in (List<object>)playlists)
                {
                    var playlist = new Playlist { Name = Track.Get<string>(dict, "Name") };
                    if (dict.TryGetValue("Playlist Items", out var items))
                    {
                        foreach (Dictionary<string, object> item in (List<object>)items)
                        {
                            if (byId.TryGetValue(Track.Get<long>(item, "Track ID"), out var track))
                                playlist.Tracks.Add(track);
                        }
                    }
                    Playlists.Add(playlist);
                }
            }
        }

        // A plist value: dict, array, integer, real, string, date, true/false; anything else as text.
        static object ReadValue(XmlElement e)
        {
            switch (e.Name)
            {
                case "dict":
                    var dict = new Dictionary<string, object>();
                    string key = null;
                    foreach (XmlNode n in e.ChildNodes)
                    {
                        if (!(n is XmlElement child))
                            continue;
                        if (child.Name == "key")
                            key = child.InnerText;
                        else if (key != null)
                            dict[key] = ReadValue(child);
                    }
                    return dict;
                case "array":
                    var list = new List<object>();
                    foreach (XmlNode n in e.ChildNodes)
                        if (n is XmlElement child)
                            list.Add(ReadValue(child));
                    return list;
                case "integer":
                    return long.Parse(e.InnerText, CultureInfo.InvariantCulture);
                case "real":
                    return double.Parse(e.InnerText, CultureInfo.InvariantCulture);
                case "date":
                    return DateTime.Parse(e.InnerText, CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal);
                case "true":
                    return true;
                case "false":
                    return false;
                default:
                    return e.InnerText;
            }
        }
    }
}

namespace iTunesExport.Parser
{
    public class Track
    {
        public long TrackId { get; set; }
        public string Name { get; set; }
        public string Artist { get; set; }
        public string AlbumArtist { get; set; }
        public string Album { get; set; }
        public string Genre { get; set; }
        public string Kind { get; set; }
        public string Composer { get; set; }
        public string Comments { get; set; }
        public int Year { get; set; }
        public int TrackNumber { get; set; }
        public int TrackCount { get; set; }
        public int DiscNumber { get; set; }
        public int DiscCount { get; set; }
        public long TotalTime { get; set; }
        public int BitRate { get; set; }
        public long Size { get; set; }
        public int Rating { get; set; }
        public string Location { get; set; }
        public string FilePath { get; set; }
        public bool HasVideo { get; set; }

        public Track(Dictionary<string, object> d)
        {
            TrackId = Get<long>(d, "Track ID");
            Name = Get<string>(d, "Name");
            Artist = Get<string>(d, "Artist");
            AlbumArtist = Get<string>(d, "Album Artist");
            Album = Get<string>(d, "Album");
            Genre = Get<string>(d, "Genre");
            Kind = Get<string>(d, "Kind");
            Composer = Get<string>(d, "Composer");
            Comments = Get<string>(d, "Comments");
            Year = (int)Get<long>(d, "Year");
            TrackNumber = (int)Get<long>(d, "Track Number");
            TrackCount = (int)Get<long>(d, "Track Count");
            DiscNumber = (int)Get<long>(d, "Disc Number");
            DiscCount = (int)Get<long>(d, "Disc Count");
            TotalTime = Get<long>(d, "Total Time");
            BitRate = (int)Get<long>(d, "Bit Rate");
            Size = Get<long>(d, "Size");
            Rating = (int)Get<long>(d, "Rating");
            Location = Get<string>(d, "Location");
            FilePath = ToFilePath(Location);
            HasVideo = Get<bool>(d, "Has Video") || Get<bool>(d, "Movie");
        }

        internal static T Get<T>(Dictionary<string, object> d, string key)
        {
            return d.TryGetValue(key, out var value) && value is T t ? t : default(T);
        }

        // "file://localhost/C:/My%20Music/a.mp3" -> C:\My Music\a.mp3 on Windows;
        // "file://localhost/Users/me/a.mp3" -> /Users/me/a.mp3 elsewhere; a host other than
        // localhost gives a network path (//host/share/...).
        static string ToFilePath(string url)
        {
            if (url == null || !url.StartsWith("file://", StringComparison.OrdinalIgnoreCase))
                return url;
            string path = url.Substring(7);
            if (path.StartsWith("localhost/", StringComparison.OrdinalIgnoreCase))
                path = path.Substring(9);
            else if (!path.StartsWith("/"))
                path = "//" + path;
            path = Uri.UnescapeDataString(path);
            if (Path.DirectorySeparatorChar == '\\')
            {
                if (path.Length > 2 && path[0] == '/' && path[2] == ':')
                    path = path.Substring(1);
                path = path.Replace('/', '\\');
            }
            return path;
        }
    }

    public class Playlist
    {
        public string Name { get; set; }
        public List<Track> Tracks { get; } = new List<Track>();
    }
}
