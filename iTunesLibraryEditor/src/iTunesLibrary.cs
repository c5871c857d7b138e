using System;
using System.IO;
using System.Collections.Generic;
using System.Linq;
using System.Diagnostics;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// A reader/writer for iTunes "iTunes Library.itl" music library databases.
    /// http://itunes.apple.com/us/app/itunes/id284935183
    /// 
    /// Construct by specifying a file path (probably %UserProfile%\Music\iTunes\iTunes Library.itl), or no arguments for same.
    /// You can modify the viewed items via the Tracks and Playlists properties, which return List objects.
    /// SaveChanges() to update the database with your changes.
    /// </summary>
    public class iTunesLibrary
    {
        #region Fields & Properties
        DatabaseRoot            _root;
        FileStream              _fileLock;
        public string           FilePath { get; private set; }
        public bool             IsCompatible { get; private set; }
        internal IdGenerator    IdGenerator { get; set; }
        #endregion

        #region Constructors
        /// <summary>
        /// Opens the iTunes library "iTunes Library.itl" from the default location.
        /// </summary>
        public iTunesLibrary()
            : this(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), @"iTunes\iTunes Library.itl"))
        {
        }

        /// <summary>
        /// Opens the iTunes library located at the given file path.
        /// </summary>
        public iTunesLibrary(string filePath)
        {
            // Initialize TagLib custom FileType resolver delegates for .m4b and .aif 
            TagLibTypeResolvers.Initialize();

            FilePath = filePath;

            // read Big-Endian files
            var bfr = new EndianBinaryReader(new BigEndianBitConverter(), new FileStream(filePath, FileMode.Open));
            // The root is read before compatibility is tested, because TestCompatibility writes
            // this root back out for comparison.
            try
            {
                _root = new DatabaseRoot(this);
                _root.Read(bfr);
            }
            finally
            {
                bfr.Close();
            }

            // test for write compatibility
            IsCompatible = TestCompatibility(filePath);

            // report info
            Trace.WriteLine("Library loaded: " + filePath + ", Version: " + _root.VersionString + ", Tracks: " + Tracks.Count + ", Compatible: " + IsCompatible);

            // initialize playlists
            _root.Playlists.ResolveTracks(_root.Tracks);

            // Created after playlists resolve their tracks, so it starts from the fully loaded
            // library.
            IdGenerator = new IdGenerator(this);

            if (!License.IsValid())
            {
                Trace.WriteLine("iTunes LibraryEditor: Unregistered");
                var splash = new Forms.SplashScreen(this);
                splash.ShowDialog();
            }
            else
            {
                Trace.WriteLine("iTunes LibraryEditor: Registered");
            }
        }
        #endregion

        #region Methods
        /// <summary>
        /// Write the library to the given path.
        /// </summary>
        public void SaveChanges()
        {
            // Null leaves the encryption choice to the root, keeping what was read.
            SaveChanges(FilePath, null/*use original setting*/);
        }

        /// <summary>
        /// Write the library to the given path.
        /// </summary>
        public void SaveChanges(string filePath, bool? encrypted)
        {
            // don't write the file if it's incompatible to avoid corrupting
            if(!IsCompatible)
            {
                // Refuses to write when the re-serialised library did not match the file at load
                // time, so an unsupported layout is never written back.
                throw new Exception("iTunes library " + filePath + " is not compatible");
            }

            // The lock is released before writing because it holds write access without
            // FileShare.Write, so the FileMode.Create stream below would fail against it; it is
            // re-taken at the end only if it was held on entry.
            bool locked = (_fileLock != null);
            ReleaseLock();
            var success = false;

            try
            {
                // FileMode.Create truncates the existing library before anything is written, so a
                // failure partway through leaves a partial file on disk.
                using (var file = new FileStream(filePath, FileMode.Create, FileAccess.Write))
                {
                    var bew = new EndianBinaryWriter(new BigEndianBitConverter(), file);
                    _root.Write(bew, encrypted);
                    bew.Close();
                }

                Trace.WriteLine("iTunes Library " + filePath + " saved");
                success = true;
            }
            catch (Exception ex)
            {
                Trace.WriteLine("Error writing .itl to: " + filePath + " " + ex);
            }

            // A failed first write is retried once with the same path and settings; each exception
            // is traced, and if the retry fails too, the caller gets an IOException once the lock
            // state is restored.
            if (!success)
            {
                try
                {
                    using (var file = new FileStream(filePath, FileMode.Create, FileAccess.Write))
                    {
                        var bew = new EndianBinaryWriter(new BigEndianBitConverter(), file);
                        _root.Write(bew, encrypted);
                        bew.Close();
                    }

                    Trace.WriteLine("iTunes Library " + filePath + " saved");
                    success = true;
                }
                catch (Exception ex)
                {
                    Trace.WriteLine("Error writing .itl to: " + filePath + " " + ex);
                }
            }

            if (!success)
            {
                Trace.WriteLine("Faled to save .itl");
            }
            
            // Runs whether or not the save succeeded, restoring the caller's lock state.
            if(locked)
                AcquireLock();

            if (!success)
                throw new IOException("Failed to save .itl to: " + filePath);
        }

        public Version Version { get { return _root.Version; } }

        public TrackList Tracks { get { return _root.Tracks; } }

        public PlaylistList Playlists { get { return _root.Playlists; } }

        public AlbumList Albums { get { return _root.Albums; } }

        public string MusicFolderLocation { get { return _root.MusicFolderLocation; } }
        #endregion

        #region Utility
        /// <summary>
        /// Locks the library file on disk by opening the file with FileShare.Read, so any changes iTunes makes will cause a crash prompt.
        /// iTunes must be closed when calling this, or this will fail and throw an exception.
        /// </summary>
        public void AcquireLock()
        {
            // Calling this again while the lock is held does nothing.
            if (_fileLock == null)
            {
                // Opened for write sharing reads only, so other writers are refused while the lock
                // is held.
                _fileLock = File.Open(FilePath, FileMode.Open, FileAccess.Write, FileShare.Read);
            }
        }

        /// <summary>
        /// Unlocks the library file by closing the open file handle.
        /// </summary>
        public void ReleaseLock()
        {
            if (_fileLock != null)
            {
                _fileLock.Close();
                _fileLock = null;
            }
        }

        /// <summary>
        /// Creates an ".orginal" and/or ".backup" file alongside the original file to indicate a backup.
        /// </summary>
        public void Backup()
        {
            var dir = Path.GetDirectoryName(FilePath);
            // The ".original" copy is made only once and never overwritten, keeping the earliest
            // state; ".backup" is replaced on every call.
            if (!File.Exists(Path.Combine(dir, "iTunes Library.itl.original")))
            {
                File.Copy(FilePath, Path.Combine(dir, "iTunes Library.itl.original"));
            }
            File.Copy(FilePath, Path.Combine(dir, "iTunes Library.itl.backup"), true/*overwrite existing*/);
        }

        /// <summary>
        /// Calls Helpers.TestCompatibility, also handling the .itl file being zipped (not yet written).
        /// </summary>
        internal bool TestCompatibility(string dbFilePath)
        {
            // A zipped library is treated as compatible without the round-trip comparison below.
            if(_root.IsZipped)
            {
                return true;
            }
            // Serialises the just-read root to a temp file and compares it with the file on disk;
            // a format this code does not reproduce exactly is marked incompatible.
            var tempPath = Path.GetTempFileName();
            var file = new FileStream(tempPath, FileMode.Create, FileAccess.Write);
            var bew = new EndianBinaryWriter(new BigEndianBitConverter(), file);
            _root.Write(bew);
            bew.Close();
            return Helpers.TestCompatibility(dbFilePath, tempPath);
        }
        #endregion
    }
}
