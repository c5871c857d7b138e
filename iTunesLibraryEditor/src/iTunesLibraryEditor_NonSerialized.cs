using System;

namespace iTunesLibraryEditor
{
    #region Enums

    /// <summary>
    /// Each Track and Podcast Playlist item entry in the database contains a numeric value indicating what format that media is, such as .mp3 or .aac.
    /// </summary>
    public enum MediaFormat
    {
        /// <summary>
        /// Values are the raw numbers stored in the database, so members must not be renumbered;
        /// the numeric order does not follow the declaration order.
        /// </summary>
        Unknown_0 = 0,
        Unknown_1 = 1,

        Wav = 2,

        /// <summary>
        /// PDF Text Document
        /// </summary>
        Pdf = 3,

        Mp3 = 12,
        
        Wav2 = 70,

        /// <summary>
        /// Ex: "Customer.m4p", "Root-Level.m4p", Unknown; sometimes MPG, sometimes AAC.
        /// </summary>
        Aac = 51
    }

    /// <summary>
    /// Each Track item gets its numeric value from its Genre perferences:
    ///  Music Track = 1, Video = 2/6, Genius Track = 64 + Original Type.
    /// </summary>
    public enum MediaType
    {
        /// <summary>
        /// Values are bit flags stored as numbers; VideoPodcast 6 is Movie 2 plus AudioPodcast 4.
        /// </summary>
        Application = 0,
        Music = 1,
        Movie = 2,
        AudioPodcast = 4,
        VideoPodcast = 6,
        Audiobook = 8,
        DigitalBooklet = 16,
        MusicVideo = 32,
        TVShow = 64,

        /// <summary>
        /// The names the iPod side uses: Audio is Music, Podcast is AudioPodcast, VideoNoVideo is
        /// media kind 0; iTunesU has no other name.
        /// </summary>
        Audio = Music,
        Podcast = AudioPodcast,
        VideoNoVideo = Application,
        iTunesU = 0x200000,
    }

    /// <summary>
    /// The encoding to use for string-type element head subheaders.
    /// </summary>
    public enum StringEncoding
    {
        /// <summary>
        /// Value 2 has no member; the stored number is the file's own code.
        /// </summary>
        Ascii = 0,
        UnicodeBE = 1,  // UTF-16BE
        Windows1252 = 3
    }

    /// <summary>
    /// The following refers to the types of items in the playlist database that 
    /// represent file reference from the file index (TrackItem) or a non-existant
    /// file reference that was less than 15 seconds.
    /// 
    /// Track = AABBBB where AA is the file index slot # type and BBBB is the file reference index.
    /// Placeholder = 10AAAAAAAA where AAAAAAAA is either 0x22 or 0x55 to represent self-contained values.
    /// </summary>
    public enum TrackEntryType
    {
        /// <summary>
        /// Stored values; renumbering would change how existing entries are read.
        /// </summary>
        Track = 0x1,
        Placeholder = 0x2
    }

    internal enum HohmElementType
    {
        /// <summary>Bytes</summary>
        Id=0x0,                     
        /// <summary>
        /// Members are the element type codes as stored in the file; the mix of hex and decimal is
        /// only notation, so 36 and 200 sit out of numeric order.
        /// </summary>
        Unk1 = 0x1,               

        /// <summary>String</summary>
        Title=0x2,

        Album = 0x3,
        Artist = 0x4,
        Genre = 0x5,
        FileType = 0x6,

        Comment = 0x8,

        Genre2 = 0x9,
        
        FilePathAsUrl = 0xB,
        Composer = 0xC,
        FilePath = 0xD,
        DescriptionText = 0xE,
        PodcastFileUrl = 0xF,
        PodcastRSSUrl = 0x10,
        ChapterData = 0x11,
        PodcastComment = 0x12,
        PodcastOriginalFileName=0x13,
        ShowDescription = 0x16,
        
        Unk_Type36Podcast = 36,
        Unk_Type200Podcast = 200,

        Keywords=0x17,
        Unk_Type24 = 24,
        Unk_Type25 = 25,
        Unk_Type26 = 26,
        AlbumArtist = 27,
        SortAlbum=0x1F,
        PodcastHomeUrl = 37,
        
        MenuIndexTable = 52,

        PlaylistName=0x64,
        SmartPlaylistRule=0x65,
        SmartPlaylistData=0x66,
        PodcastPlaylistData=0x67,
        Unk_Type105=0x69,
        /// <summary>
        /// Codes 300 to 305 occur only inside Albums element heads.
        /// </summary>
        Album_Title=0x12C,      // Artist::Albums element head type 300
        Album_Artist=0x12D,     // Artist::Albums element head type 301
        Album_Artist2=0x12E,    // Artist::Albums element head type 302
        Unk_Type303=0x12F,      // Artist::Albums element head type 303
        Unk_Type304=0x130,      // Artist::Albums element head type 304
        AlbumUrl=0x131          // Artist::Albums element head type 305
    };

    #endregion

    #region Other

    /// <summary>
    /// The database's element headers are each typed as being a collection of items, or single item.
    /// </summary>
    internal enum HdsmElementType
    {
        /// <summary>
        /// Value 3 and 5 to 8 have no member; the numbers are the stored section codes.
        /// </summary>
        Tracks = 1,
        Playlists = 2,
        MusicFolderLocation = 4,
        Albums = 9
    }

    #endregion
}
