/*
 * Wraps the album list for an HdsmHeader: Read builds an AlbumList from the header's library, and
 * Write hands off to that list. Its length is the parent header's length plus the list's length.
 * Read must run before Write, GetElementLength or AlbumList, since all of them use the list that
 * Read creates.
 */
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// Works as a storage container for the AlbumList element
    /// </summary>
    class AlbumListContainer : BaseElement
    {
        HdsmHeader _header;
        AlbumList _childSection;

        public AlbumListContainer(HdsmHeader parent)
        {
            _header = parent;
        }

        internal override void Read(EndianBinaryReader reader)
        {
            _childSection = new AlbumList(_header.Library);
            _childSection.Read(reader);
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            _childSection.Write(writer);
        }

        internal override int GetElementLength()
        {
            return _header.HeaderLength + _childSection.GetElementLength();
        }

        internal AlbumList AlbumList
        {
            get
            {
                return _childSection;
            }
        }
    }
}
