/*
 * Models one track record: fixed numeric fields sit at set offsets in the byte array
 * _restOfHeader, and text fields sit in hohm child elements. Read takes the standard header,
 * checks 'htim', reads the child count, then the remaining header bytes and the children. Write
 * follows the same order after recomputing the element length. Create fills a fresh record from a
 * media file, with ids from the library's IdGenerator and tags and audio properties from TagLib.
 * Property edits change the bytes that Write later emits.
 */
using System;
using System.IO;
using iTunesLibraryEditor.DataTypes;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// A track ("htim"): 'htim', header length, element length, hohm count, then header fields at
    /// fixed offsets from the element start, then the hohm elements (title, artist, path...).
    /// </summary>
    public class Track : ItemElement
    {
        // Field offsets from the start of the element, as the public notes on the format give them.
        private const int IdOffset = 16;
        private const int BlockTypeOffset = 20;
        private const int DateModifiedOffset = 32;
        private const int FileSizeOffset = 36;
        private const int LengthOffset = 40;
        private const int TrackNumberOffset = 44;
        private const int TrackCountOffset = 48;
        /// <summary>
        /// Year, bit rate, sample rate and the compilation flag are 2-byte fields. Disc number,
        /// disc count and rating are single bytes, and the persistent id is 8 bytes. The rest are 4
        /// bytes, as the properties and Create use them.
        /// </summary>
        private const int YearOffset = 54;
        private const int BitRateOffset = 58;
        private const int SampleRateOffset = 60;
        private const int CompilationOffset = 82;
        private const int DiscNumberOffset = 104;
        private const int DiscCountOffset = 106;
        private const int RatingOffset = 108;
        private const int DateAddedOffset = 120;
        private const int PersistentIdOffset = 128;
        private const int MediaTypeOffset = 144;

        // _restOfHeader holds the header from just after the hohm count.
        private const int HeaderStart = 16;
        /// <summary>
        /// A new track's header is 156 bytes, so _restOfHeader gets 156 - 16 = 140 bytes. The last
        /// field, MediaType at offset 144, ends at index 128 + 4 = 132, inside that array.
        /// </summary>
        private const int DefaultHeaderLength = 156;

        private static readonly EndianBitConverter Converter = new BigEndianBitConverter();

        internal Track()
        {
        }

        #region IO
        internal override void Read(EndianBinaryReader reader)
        {
            // The hohm child count sits between the standard header and the field block, so it
            // must be read in exactly this order, before the rest of the header.
            ReadStandardHeader(reader);
            ValidateIdentifier("htim");
            int countOfChildren = reader.ReadInt32();
            ReadToEndOfHeader(reader);
            ReadChildren(reader, countOfChildren);
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            // Recomputed before the standard header is written, because that header carries the
            // element length and children may have changed since reading.
            _elementLength = GetElementLength();
            WriteStandardHeader(writer);
            writer.Write(_children.Count);
            WriteEndOfHeader(writer);
            WriteChildren(writer);
        }

        internal override int GetElementLength()
        {
            return _headerLength + GetChildrenLength();
        }
        #endregion IO

        /// <summary>
        /// Makes a new track for the file, with a fresh id, reading its tags and properties with
        /// TagLib. A title missing from the tags is taken from the file name.
        /// </summary>
        internal void Create(iTunesLibrary library, string filePath)
        {
            _identifier = "htim";
            _headerLength = DefaultHeaderLength;
            // The new array is zero-filled, so every field that Create does not set, such as
            // rating or the compilation flag, starts at 0.
            _restOfHeader = new byte[DefaultHeaderLength - HeaderStart];
            SetNumber(IdOffset, 4, library.IdGenerator.GetNextId());
            SetNumber(BlockTypeOffset, 4, 1);
            // The 64-bit id is cast to long only to fit SetNumber. All 8 bytes are written, so the
            // top bit survives and PersistentId reads the same ulong back.
            SetNumber(PersistentIdOffset, 8, (long)library.IdGenerator.GetNewPersistentId());

            using (var file = TagLib.File.Create(filePath))
            {
                var tag = file.Tag;
                // An empty or missing title falls back to the file name, so C:\Music\song.mp3 gets
                // the title song.
                Title = string.IsNullOrEmpty(tag.Title) ? Path.GetFileNameWithoutExtension(filePath) : tag.Title;
                Artist = tag.FirstPerformer;
                Album = tag.Album;
                AlbumArtist = tag.FirstAlbumArtist;
                Genre = tag.FirstGenre;
                Composer = tag.FirstComposer;
                Comment = tag.Comment;
                Year = (int)tag.Year;
                TrackNumber = (int)tag.Track;
                AlbumTrackCount = (int)tag.TrackCount;
                // Disc number and disc count are stored in single bytes, so values above 255 keep
                // only their low byte; 300 becomes 44.
                DiscNumber = (int)tag.Disc;
                TotalDiscCount = (int)tag.DiscCount;

                var properties = file.Properties;
                Length = new ITunesTrackLength((uint)properties.Duration.TotalMilliseconds);
                // The bit rate is written in 2 bytes without a cap, so only its low 16 bits are
                // kept.
                SetNumber(BitRateOffset, 2, properties.AudioBitrate);
                // The sample rate field is 2 bytes, so rates above 65535 are capped: 44100 is
                // kept, while 96000 is stored as 65535.
                SetNumber(SampleRateOffset, 2, Math.Min(properties.AudioSampleRate, ushort.MaxValue));
                // Any file with a video stream counts as a movie; everything else, including
                // audio-only files, is music.
                MediaType = (properties.MediaTypes & TagLib.MediaTypes.Video) != 0 ? MediaType.Movie : MediaType.Music;
            }

            FilePath = filePath;
            // The size is stored in 4 bytes, so for a file over 4 GiB only the low 32 bits are
            // kept.
            SetNumber(FileSizeOffset, 4, new FileInfo(filePath).Length);
            SetNumber(DateModifiedOffset, 4, Helpers.GetTimeStampFromDate(File.GetLastWriteTime(filePath)));
            SetNumber(DateAddedOffset, 4, Helpers.GetTimeStampFromDate(DateTime.Now));
        }

        private int GetInt(int offset)
        {
            // Offsets are counted from the element start, while _restOfHeader begins 16 bytes in,
            // so TrackNumberOffset 44 reads indexes 28 to 31.
            return Converter.ToInt32(_restOfHeader, offset - HeaderStart);
        }

        private void SetNumber(int offset, int bytes, long value)
        {
            // Writes the low bytes of value, most significant first. Year 2024 (0x07E8) at offset
            // 54 puts 0x07 at index 38 and 0xE8 at index 39.
            Converter.CopyBytes(value, bytes, _restOfHeader, offset - HeaderStart);
        }

        #region Properties
        public int Id
        {
            get { return GetInt(IdOffset); }
        }

        internal ulong PersistentId
        {
            get { return Converter.ToUInt64(_restOfHeader, PersistentIdOffset - HeaderStart); }
        }

        public string Title
        {
            get { return GetString(HohmElementType.Title); }
            set { SetString(HohmElementType.Title, value); }
        }

        public string Artist
        {
            get { return GetString(HohmElementType.Artist); }
            set { SetString(HohmElementType.Artist, value); }
        }

        public string Album
        {
            get { return GetString(HohmElementType.Album); }
            set { SetString(HohmElementType.Album, value); }
        }

        public string AlbumArtist
        {
            get { return GetString(HohmElementType.AlbumArtist); }
            set { SetString(HohmElementType.AlbumArtist, value); }
        }

        public string Genre
        {
            get { return GetString(HohmElementType.Genre); }
            set { SetString(HohmElementType.Genre, value); }
        }

        public string Composer
        {
            get { return GetString(HohmElementType.Composer); }
            set { SetString(HohmElementType.Composer, value); }
        }

        public string Comment
        {
            get { return GetString(HohmElementType.Comment); }
            set { SetString(HohmElementType.Comment, value); }
        }

        public string FilePath
        {
            get { return GetString(HohmElementType.FilePath); }
            set { SetString(HohmElementType.FilePath, value); }
        }

        public int TrackNumber
        {
            get { return GetInt(TrackNumberOffset); }
            set { SetNumber(TrackNumberOffset, 4, value); }
        }

        public int AlbumTrackCount
        {
            get { return GetInt(TrackCountOffset); }
            set { SetNumber(TrackCountOffset, 4, value); }
        }

        public int DiscNumber
        {
            get { return _restOfHeader[DiscNumberOffset - HeaderStart]; }
            set { _restOfHeader[DiscNumberOffset - HeaderStart] = (byte)value; }
        }

        public int TotalDiscCount
        {
            get { return _restOfHeader[DiscCountOffset - HeaderStart]; }
            set { _restOfHeader[DiscCountOffset - HeaderStart] = (byte)value; }
        }

        public int Year
        {
            get { return Converter.ToUInt16(_restOfHeader, YearOffset - HeaderStart); }
            set { SetNumber(YearOffset, 2, value); }
        }

        public bool IsCompilation
        {
            // Any nonzero value reads as true; the setter always writes 1 or 0.
            get { return Converter.ToUInt16(_restOfHeader, CompilationOffset - HeaderStart) != 0; }
            set { SetNumber(CompilationOffset, 2, value ? 1 : 0); }
        }

        public ITunesRating Rating
        {
            get { return new ITunesRating(_restOfHeader[RatingOffset - HeaderStart]); }
            set { _restOfHeader[RatingOffset - HeaderStart] = value.Value; }
        }

        public MediaType MediaType
        {
            get { return (MediaType)GetInt(MediaTypeOffset); }
            set { SetNumber(MediaTypeOffset, 4, (int)value); }
        }

        public ITunesTrackLength Length
        {
            get { return new ITunesTrackLength(GetInt(LengthOffset)); }
            set { SetNumber(LengthOffset, 4, value.MilliSeconds); }
        }

        public ITunesDateTime DateAdded
        {
            get { return new ITunesDateTime((uint)GetInt(DateAddedOffset)); }
        }
        #endregion
    }
}
