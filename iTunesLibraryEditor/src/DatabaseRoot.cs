/*
 * Reads and writes the whole library file: the outer header, then a payload split into sections
 * that hold tracks, playlists, albums and the music folder. The payload is decrypted and
 * decompressed only when it appears to need it. Read records whether it was encrypted and zipped.
 * Write rebuilds the sections and then zips and encrypts to match, unless told otherwise, so an
 * unedited library is written back in the form it was read. Bytes after the last section are kept
 * as a footer and written back after the sections. The typed properties each look up the first
 * section of their kind.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using iTunesLibraryEditor.Exceptions;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// The whole file: the big-endian "hdfm" header ('hdfm', header length, file length, an unknown
    /// number, the version string with a length byte, the rest of the header), then the payload.
    /// The payload is AES encrypted (from version 10 only its first 100 KB) and zlib compressed in
    /// libraries from recent versions; plain, it is a run of "hdsm" sections.
    /// </summary>
    class DatabaseRoot : BaseElement
    {
        private readonly iTunesLibrary _library;
        private readonly List<HdsmHeader> _sections = new List<HdsmHeader>();
        /// <summary>
        /// Read from the header only so it can be written back unchanged.
        /// </summary>
        private int _unknown;
        private byte[] _footer = new byte[0];

        public DatabaseRoot(iTunesLibrary library)
        {
            _library = library;
        }

        public string VersionString { get; private set; }

        public Version Version { get; private set; }

        public bool IsEncrypted { get; private set; }

        public bool IsZipped { get; private set; }

        #region IO
        internal override void Read(EndianBinaryReader reader)
        {
            ReadStandardHeader(reader);
            ValidateIdentifier("hdfm");
            _unknown = reader.ReadInt32();
            VersionString = reader.ReadString(reader.ReadByte());
            ReadToEndOfHeader(reader);
            Version = ParseVersion(VersionString);

            // The payload is everything from the end of the header up to the element length stored
            // in the header.
            byte[] payload = reader.ReadBytes(_elementLength - _headerLength);
            byte[] decrypted = DataEncryption.Decrypt(payload, Version);
            // A payload that only looks like sections or zlib data once decrypted was encrypted.
            IsEncrypted = IsPlain(decrypted);
            // When the decrypted bytes are not recognisable, the payload as read is used instead,
            // so an unencrypted file is parsed directly.
            byte[] data = IsEncrypted ? decrypted : payload;
            IsZipped = ZLib.IsZlib(data);
            if (IsZipped)
            {
                data = ZLib.Decompress(data);
            }

            var stream = new MemoryStream(data);
            var sectionReader = new EndianBinaryReader(new BigEndianBitConverter(), stream);
            // Sections are read while at least 12 bytes remain and the next four bytes spell hdsm.
            // The first position that fails either test ends the list, and everything from there
            // on becomes the footer.
            while (data.Length - stream.Position >= 12 && Encoding.ASCII.GetString(data, (int)stream.Position, 4) == "hdsm")
            {
                var section = new HdsmHeader(_library);
                section.Read(sectionReader);
                _sections.Add(section);
            }
            // With no sections, none of the payload was understood, so reading fails instead of
            // keeping all of it as footer.
            if (_sections.Count == 0)
            {
                throw new ParseException("No library sections found in " + VersionString + " library data");
            }
            _footer = sectionReader.ReadBytes((int)(data.Length - stream.Position));
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            Write(writer, null);
        }

        /// <summary>
        /// Writes the file; encrypted null keeps the encryption the file was read with.
        /// </summary>
        internal void Write(EndianBinaryWriter writer, bool? encrypted)
        {
            // The sections are serialised first because the header's length field depends on the
            // final payload size, which is known only after compression and encryption.
            var stream = new MemoryStream();
            var sectionWriter = new EndianBinaryWriter(new BigEndianBitConverter(), stream);
            foreach (var section in _sections)
            {
                section.Write(sectionWriter);
            }
            sectionWriter.Write(_footer);

            byte[] payload = stream.ToArray();
            // Compression comes before encryption, the reverse of the order Read undoes them in.
            if (IsZipped)
            {
                payload = ZLib.Compress(payload);
            }
            if (encrypted ?? IsEncrypted)
            {
                payload = DataEncryption.Encrypt(payload, Version);
            }

            // The stored length covers the header plus the payload in the form it is written,
            // compressed and encrypted.
            _elementLength = _headerLength + payload.Length;
            WriteStandardHeader(writer);
            writer.Write(_unknown);
            // The length byte is written before the text, matching how Read takes it.
            writer.Write((byte)VersionString.Length);
            writer.Write(VersionString);
            WriteEndOfHeader(writer);
            writer.Write(payload);
        }
        #endregion IO

        private static bool IsPlain(byte[] data)
        {
            return (data.Length >= 4 && Encoding.ASCII.GetString(data, 0, 4) == "hdsm") || ZLib.IsZlib(data);
        }

        /// <summary>
        /// The leading numbers of the version string ("12.1.0.71" or "10.0"); 0.0 if there are none.
        /// </summary>
        private static Version ParseVersion(string versionString)
        {
            var match = Regex.Match(versionString, @"^\d+(\.\d+){0,3}");
            if (!match.Success)
            {
                return new Version(0, 0);
            }
            // A lone "10" becomes "10.0" because System.Version needs at least a major and a minor
            // part.
            return new Version(match.Value.Contains(".") ? match.Value : match.Value + ".0");
        }

        private BaseElement GetChild(HdsmElementType type)
        {
            // Only the first section of each type is used. A missing section gives null, so
            // Tracks, Playlists and Albums can be null.
            var section = _sections.Find(s => s.Type == type);
            return section != null ? section.Child : null;
        }

        public TrackList Tracks
        {
            get { return (TrackList)GetChild(HdsmElementType.Tracks); }
        }

        public PlaylistList Playlists
        {
            get { return (PlaylistList)GetChild(HdsmElementType.Playlists); }
        }

        public AlbumList Albums
        {
            get
            {
                // Album data sits inside a container element, so the list is taken from that
                // container.
                var container = (AlbumListContainer)GetChild(HdsmElementType.Albums);
                return container != null ? container.AlbumList : null;
            }
        }

        public string MusicFolderLocation
        {
            get
            {
                // The music folder is the section's leftover bytes decoded as UTF-8.
                var section = _sections.Find(s => s.Type == HdsmElementType.MusicFolderLocation);
                return section != null ? section.Text : null;
            }
        }
    }
}
