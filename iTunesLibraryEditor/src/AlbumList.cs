/*
 * Reads and writes the "halm" list of album records and offers add, remove, count and index access
 * over them. Its header has no element-length field: after the identifier come the header length
 * and the item count, then each AlbumItem follows and parses itself. GetNextAvailableDataLinkId
 * scans the library's Albums collection to pick a link id above every one already in use.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    public class AlbumList : BaseElement
    {
        private List<AlbumItem> _childSections;
        internal iTunesLibrary _library;

        public AlbumList(iTunesLibrary library)
        {
            _library = library;
            _childSections = new List<AlbumItem>();
        }

        #region IO

        internal override void Read(EndianBinaryReader reader)
        {
            base.Read(reader);
            ValidateIdentifier("halm");

            // Unlike ReadStandardHeader, there is no element-length field here, so the header
            // length and count are read by hand; Write emits them in the same order.
            this._headerLength = reader.ReadInt32();
            int itemCount = reader.ReadInt32();
           
            ReadToEndOfHeader(reader);

            for (int i = 0; i < itemCount; i++)
            {
                AlbumItem item = new AlbumItem();
                item.Read(reader);
                _childSections.Add(item);
            }
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            writer.Write(this._identifier);
            writer.Write(this._headerLength);
            writer.Write(_childSections.Count);
            WriteEndOfHeader(writer);

            for (int i = 0; i< _childSections.Count; i++)
            {
                _childSections[i].Write(writer);
            }
        }

        internal override int GetElementLength()
        {
            int len = _headerLength;

            for (int i = 0; i < _childSections.Count; i++)
            {
                len += _childSections[i].GetElementLength();
            }

            return len;
        }

        #endregion IO

        /// <summary>
        /// The new item gets an 88-byte header from Create, and setting title and artist adds them
        /// as StringHohm children.
        /// </summary>
        public AlbumItem Add(string artist, string title)
        {
            AlbumItem item = new AlbumItem();
            item.Create(this._library);
            item.Title = title;
            item.Artist = artist;
            _childSections.Add(item);

            return item;
        }

        public void Remove(AlbumItem album)
        {
            _childSections.Remove(album);
        }

        public int Count
        {
            get
            {
                return _childSections.Count;
            }
        }

        public AlbumItem this[int index]
        {
            get
            {
                return _childSections[index];
            }
        }

        /// <summary>
        /// Returns a lazy sequence rather than an IEnumerator, so the result can be used directly
        /// in foreach.
        /// </summary>
        public IEnumerable<AlbumItem> GetEnumerator()
        {
            foreach (AlbumItem item in this._childSections)
            {
                yield return item;
            }
        }

        /// <summary>
        /// Returns one more than the largest link id across all albums, e.g. a largest id of 5
        /// gives 6, and gives 1 when no album has a positive id.
        /// </summary>
        internal int GetNextAvailableDataLinkId()
        {
            int largestLinkId = 0;
            foreach(AlbumItem el in this._library.Albums.GetEnumerator())
            {
                int linkId = el.GetLargestDataLinkId();
                if (largestLinkId < linkId)
                {
                    largestLinkId = linkId;
                }
            }

            return ++largestLinkId;
        }
    }
}
