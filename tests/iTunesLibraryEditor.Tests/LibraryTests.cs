/*
 * Exercises the library editor end to end on generated files in a per-test temporary folder: each
 * test builds a library with the Itl helpers, opens it through Open, which clicks away the splash
 * form, then reads, changes, saves and reopens it, checking the results. Wav supplies real audio
 * files for adding tracks. Parallel runs are turned off because the splash counter is static and
 * Application.OpenForms is shared by the whole process.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using iTunesLibraryEditor.DataTypes;
using iTunesLibraryEditor.Exceptions;
using iTunesLibraryEditor.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace iTunesLibraryEditor.Tests
{
    public class LibraryTests : IDisposable
    {
        const string Version = "12.1.0.71";
        /// <summary>
        /// Static because Open is static; tests read it before and after an open to count splash
        /// forms.
        /// </summary>
        static int _splashes;
        /// <summary>
        /// xUnit builds a new instance for each test, so every test gets its own unique folder,
        /// which Dispose removes with all its contents.
        /// </summary>
        readonly string _dir = Path.Combine(Path.GetTempPath(), "itle-" + Guid.NewGuid().ToString("N"));

        public LibraryTests()
        {
            Directory.CreateDirectory(_dir);
        }

        public void Dispose()
        {
            Directory.Delete(_dir, true);
        }

        /// <summary>
        /// Files land in the test folder under the name given, by default the usual library file
        /// name; the full path is returned.
        /// </summary>
        string Write(byte[] file, string name = "iTunes Library.itl")
        {
            var path = Path.Combine(_dir, name);
            File.WriteAllBytes(path, file);
            return path;
        }

        string Fixture(bool zip = false) => Write(Itl.Library(Version, true, zip, Itl.Sections()));

        /// <summary>Opens as the program does; an unregistered copy shows the splash, which a timer
        /// on this thread answers with its OK button.</summary>
        static iTunesLibrary Open(string path)
        {
            // A Windows Forms timer raises Tick only through this thread's message loop, so it can
            // fire only while something inside the constructor pumps messages, such as a modal
            // splash.
            using (var timer = new Timer { Interval = 50 })
            {
                timer.Tick += (s, e) =>
                {
                    // ToList copies the open forms first, because clicking OK may close a splash
                    // and change OpenForms while it is being walked.
                    foreach (var splash in Application.OpenForms.OfType<SplashScreen>().ToList())
                    {
                        _splashes++;
                        splash.AcceptButton.PerformClick();
                    }
                };
                timer.Start();
                return new iTunesLibrary(path);
            }
        }

        /// <summary>A one-second silent WAV file, optionally tagged.</summary>
        string Wav(string name, string title = null)
        {
            var path = Path.Combine(_dir, name);
            // 16000 zero bytes at the byte rate below, 16000 per second, give exactly one second
            // of silence, which Change_AddsTrackPlaylistAndAlbum expects as 1000 ms.
            int n = 16000;
            // The format block is PCM, mono, 8000 Hz, byte rate 16000, block align 2 and 16 bits,
            // in little-endian order; the size fields start at zero and are patched next.
            File.WriteAllBytes(path, Itl.B("RIFF", 0, "WAVEfmt ", 0, new byte[] { 1, 0, 1, 0, 0x40, 0x1F, 0, 0, 0x80, 0x3E, 0, 0, 2, 0, 16, 0 }, "data", 0, new byte[n]));
            using (var f = new FileStream(path, FileMode.Open))
            {
                // Standard WAV offsets: 4 is the RIFF size, 36 plus data, so 16036; 16 is the fmt
                // chunk size; 40 is the data size.
                foreach (var (at, v) in new[] { (4, 36 + n), (16, 16), (40, n) })
                {
                    f.Position = at;
                    f.Write(BitConverter.GetBytes(v), 0, 4);
                }
            }
            if (title != null)
            {
                // Tags are written only when a title is given, so the untagged file tests the
                // fallback for a track title.
                using (var tagged = TagLib.File.Create(path))
                {
                    tagged.Tag.Title = title;
                    tagged.Tag.Performers = new[] { "Singer" };
                    tagged.Save();
                }
            }
            return path;
        }

        [Fact]
        public void Open_ReadsHeaderAndSections()
        {
            var path = Fixture();
            var library = Open(path);

            // The header's version string is parsed into a four-part Version.
            Assert.Equal(new Version(12, 1, 0, 71), library.Version);
            Assert.Equal(path, library.FilePath);
            Assert.True(library.IsCompatible);
            Assert.Equal(2, library.Tracks.Count);
            Assert.Equal(3, library.Playlists.Count);
            Assert.Equal(1, library.Albums.Count);
            Assert.Equal("file://localhost/C:/Music/iTunes%20Media/", library.MusicFolderLocation);
        }

        [Fact]
        public void Read_TracksPlaylistsAndAlbums()
        {
            var library = Open(Fixture());

            var one = library.Tracks.Find(t => t.Title == "Song One");
            Assert.Equal(new[] { "Band", "First", "Rock", "/music/one.mp3" }, new[] { one.Artist, one.Album, one.Genre, one.FilePath });
            Assert.Equal(3, one.Rating.Stars);
            Assert.Equal(MediaType.Audio, one.MediaType);
            // A track with no artist reads as an empty string, not null.
            Assert.Equal(string.Empty, library.Tracks[1].Artist);

            Assert.Equal(new[] { "Library", "Mix", "Smart" }, library.Playlists.Select(p => p.Name));
            Assert.Equal(new[] { true, false, false }, library.Playlists.Select(p => p.IsMaster));
            Assert.Equal(new[] { false, false, true }, library.Playlists.Select(p => p.IsSmartPlaylist));
            // The master playlist lists both tracks.
            Assert.Equal(2, library.Playlists[0].Tracks.Count);
            // "Mix" also names id 150, which no track has: only the known track is listed.
            Assert.Same(library.Tracks[1], library.Playlists.GetPlaylistByName("Mix").Tracks.Single());
            // Name lookup is case sensitive.
            Assert.Null(library.Playlists.GetPlaylistByName("mix"));

            Assert.Equal("First", library.Albums[0].Title);
            Assert.Equal("Band", library.Albums[0].Artist);
        }

        [Fact]
        public void Change_AddsTrackPlaylistAndAlbum()
        {
            var library = Open(Fixture());
            var wav = Wav("new.wav", "Tagged");

            var track = library.Tracks.Add(wav);
            Assert.Equal(new[] { "Tagged", "Singer", wav }, new[] { track.Title, track.Artist, track.FilePath });
            Assert.Equal(1000u, track.Length.MilliSeconds);
            // The fixture's Mix playlist refers to id 150, so new ids must start above it.
            Assert.True(track.Id > 150, "a new id must not take one a playlist already names");
            Assert.True(library.Playlists[0].ContainsTrack(track));
            // Without tags, the title falls back to the file name without its extension.
            Assert.Equal("untagged", library.Tracks.Add(Wav("untagged.wav")).Title);

            var playlist = library.Playlists.Add("New");
            playlist.AddTrack(track);
            Assert.True(playlist.ContainsTrack(track));
            Assert.Same(playlist, library.Playlists.GetPlaylistByName("New"));

            var album = library.Albums.Add("Artist", "Album");
            Assert.Equal(2, library.Albums.Count);
            library.Albums.Remove(album);
            Assert.Equal(1, library.Albums.Count);
        }

        [Fact]
        public void Change_SamePathInAnyCase_IsRefused()
        {
            var library = Open(Fixture());

            // Paths are compared without regard to case, so this matches /music/one.mp3 and the
            // add leaves the count unchanged.
            var ex = Assert.Throws<TrackAlreadyExistsException>(() => library.Tracks.Add("/MUSIC/One.mp3"));

            Assert.Equal("Song One", ex.ExistingTrack.Title);
            Assert.Equal(2, library.Tracks.Count);
        }

        [Fact]
        public void Save_UnchangedIsIdentical_ChangesReadBack()
        {
            var path = Fixture();
            var original = File.ReadAllBytes(path);
            var library = Open(path);
            // Saving with no changes must write back the same bytes as were read.
            library.SaveChanges();
            Assert.Equal(original, File.ReadAllBytes(path));

            var one = library.Tracks[0];
            one.Title = "Renamed ü";
            // A null comment is saved and read back as an empty string.
            one.Comment = null;
            one.Rating = new ITunesRating(4);
            one.Year = 1999;
            one.IsCompilation = true;
            one.MediaType = MediaType.iTunesU;
            library.Playlists.Add("Saved").AddTrack(library.Tracks.Add(Wav("saved.wav")));
            library.SaveChanges();

            var reopened = Open(path);
            var again = reopened.Tracks[0];
            Assert.True(reopened.IsCompatible);
            Assert.Equal(new object[] { "Renamed ü", "", 4, 1999, true, MediaType.iTunesU },
                new object[] { again.Title, again.Comment, again.Rating.Stars, again.Year, again.IsCompilation, again.MediaType });
            Assert.Equal("saved", reopened.Playlists.GetPlaylistByName("Saved").Tracks.Single().Title);
            // The added track joins the master playlist as well as Saved, so it goes from 2 to 3.
            Assert.Equal(3, reopened.Playlists[0].Tracks.Count);
        }

        [Fact]
        public void License_StaysUnregistered_AndSplashShows()
        {
            License.Set("26.SD", "26.SDZ9IX9L8S62SC1QL7WRNOS3");
            Assert.False(License.IsValid());
            License.Set(null, null);
            Assert.False(License.IsValid());

            int before = _splashes;
            var library = Open(Fixture());
            // An unregistered copy shows exactly one splash per open.
            Assert.Equal(before + 1, _splashes);
            Assert.Equal(2, library.Tracks.Count);
        }

        [Fact]
        public void Save_IncompatibleLibrary_IsRefused()
        {
            // Bytes past the length the header gives are not written back, so the file does not
            // read back the same.
            var path = Write(Itl.B(Itl.Library(Version, true, false, Itl.Sections()), new byte[] { 1, 2, 3 }));
            var original = File.ReadAllBytes(path);
            var library = Open(path);

            Assert.False(library.IsCompatible);
            // Assert.Throws matches the exact type, so SaveChanges must throw Exception itself and
            // leave the file untouched.
            Assert.Throws<Exception>(() => library.SaveChanges());
            Assert.Equal(original, File.ReadAllBytes(path));
        }

        [Fact]
        public void Save_EncryptedZipped_RoundTrips()
        {
            var sections = Itl.Sections();
            var library = Open(Fixture(zip: true));
            Assert.True(library.IsCompatible);
            Assert.Equal("Song One", library.Tracks[0].Title);

            var copy = Path.Combine(_dir, "copy.itl");
            // The sections are read back with the fixture's version and compared with those the
            // fixture was built from.
            library.SaveChanges(copy, null);
            Assert.Equal(sections, Itl.Sections(File.ReadAllBytes(copy), Version, true));

            var plain = Path.Combine(_dir, "plain.itl");
            library.SaveChanges(plain, false);
            var bytes = File.ReadAllBytes(plain);
            // 0x78 is the usual first byte of a zlib stream, so at this offset the saved payload
            // is readable as-is.
            Assert.Equal(0x78, bytes[17 + Version.Length + 8]);
            var reopened = Open(plain);
            // A file saved plain must reopen and save again with the same sections.
            reopened.SaveChanges(copy, true);
            Assert.Equal(sections, Itl.Sections(File.ReadAllBytes(copy), Version, true));
        }

        [Theory]
        [InlineData("9.2.1")]
        [InlineData("12.1.0.71")]
        public void Open_LargePayload_DecryptsAsTheVersionRequires(string version)
        {
            // Over 100 KB: version 10 and later encrypt only the first 102400 bytes, older ones all.
            var comment = new string('x', 60000) + "end";
            // The trailing "end" puts the last bytes past the 102400-byte boundary, so a wrong
            // decryption there would show in the comment read back.
            var path = Write(Itl.Library(version, true, false, Itl.Sections(comment)));
            var library = Open(path);

            Assert.True(library.IsCompatible);
            Assert.Equal(comment, library.Tracks[0].Comment);
        }

        [Fact]
        public void Dates_AndLengths_Convert()
        {
            var epoch = new DateTime(1904, 1, 1);
            var date = new DateTime(2010, 5, 6, 7, 8, 9);
            // Time stamps count seconds from 1904-01-01, and zero prints as an empty string.
            Assert.Equal(epoch, new ITunesDateTime(0).DateTime);
            Assert.Equal("", new ITunesDateTime(0).ToString());
            Assert.Equal((uint)(date - epoch).TotalSeconds, new ITunesDateTime(date).TimeStamp);
            // Fractions of a second are dropped, so 9.9 s reads back as 9 s.
            Assert.Equal(date, new ITunesDateTime(new ITunesDateTime(date.AddMilliseconds(900)).TimeStamp).DateTime);
            // Dates before the epoch clamp to 0, and dates past the 32-bit range, which ends in
            // 2040, clamp to uint.MaxValue.
            Assert.Equal(0u, new ITunesDateTime(new DateTime(1900, 1, 1)).TimeStamp);
            Assert.Equal(uint.MaxValue, new ITunesDateTime(new DateTime(2100, 1, 1)).TimeStamp);

            Assert.Equal("2:05", new ITunesTrackLength(125000).ToString());
            // 3725999 ms is 1 h 2 min 5.999 s; the fraction is dropped and hours appear only when
            // nonzero.
            Assert.Equal("1:02:05", new ITunesTrackLength(3725999).ToString());
        }

        [Fact]
        public void Backup_AndLock()
        {
            var path = Fixture();
            var library = Open(path);
            library.Backup();
            File.WriteAllBytes(path + ".backup", new byte[0]);
            File.WriteAllBytes(path + ".original", new byte[0]);
            // A second backup rewrites .backup from the current file but leaves an existing
            // .original as it is.
            library.Backup();
            Assert.Equal(File.ReadAllBytes(path), File.ReadAllBytes(path + ".backup"));
            Assert.Empty(File.ReadAllBytes(path + ".original"));

            library.AcquireLock();
            // While the lock is held, no one else can open the file for writing.
            Assert.Throws<IOException>(() => File.Open(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite).Dispose());
            library.Tracks[0].Title = "Locked";
            library.SaveChanges();
            // Saving under the lock keeps the lock in place afterwards.
            Assert.Throws<IOException>(() => File.Open(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite).Dispose());
            library.ReleaseLock();
            File.Open(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite).Dispose();
            Assert.Equal("Locked", Open(path).Tracks[0].Title);

            // A save that cannot write, here to a file another program holds, reaches the caller.
            using (File.Open(path, FileMode.Open, FileAccess.Read, FileShare.Read))
            {
                // The holder allows only reads, so the library's write fails with an IOException
                // that reaches the caller.
                Assert.Throws<IOException>(() => library.SaveChanges());
            }
        }
    }
}
