using System.Linq;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    internal static class HohmFactory
    {
        /// <summary>
        /// The hohm types whose body is text; every other type is kept as raw bytes.
        /// </summary>
        private static readonly HohmElementType[] StringTypes =
        {
            HohmElementType.Title, HohmElementType.Album, HohmElementType.Artist, HohmElementType.Genre,
            HohmElementType.FileType, HohmElementType.Comment, HohmElementType.Genre2, HohmElementType.FilePathAsUrl,
            HohmElementType.Composer, HohmElementType.FilePath, HohmElementType.DescriptionText,
            HohmElementType.PodcastFileUrl, HohmElementType.PodcastRSSUrl, HohmElementType.PodcastComment,
            HohmElementType.ShowDescription, HohmElementType.Keywords, HohmElementType.AlbumArtist,
            HohmElementType.SortAlbum, HohmElementType.PodcastHomeUrl, HohmElementType.PlaylistName,
            HohmElementType.Album_Title, HohmElementType.Album_Artist, HohmElementType.Album_Artist2, HohmElementType.AlbumUrl
        };

        /// <summary>
        /// Looks ahead at the type (offset 12) to choose the element class, then reads it whole.
        /// </summary>
        public static BaseHohmElement ReadHohm(EndianBinaryReader reader)
        {
            long start = reader.BaseStream.Position;
            reader.BaseStream.Position = start + 12;
            var type = (HohmElementType)reader.ReadInt32();
            reader.BaseStream.Position = start;

            BaseHohmElement hohm = StringTypes.Contains(type) ? new StringHohm(type) : new BaseHohmElement();
            hohm.Read(reader);
            return hohm;
        }
    }
}
