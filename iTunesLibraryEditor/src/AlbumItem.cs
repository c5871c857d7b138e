/*
 * Holds one album record read from a "haim"-tagged element. The record is a fixed header with a
 * child count and two ids, followed by that many child elements read through HohmFactory. Title
 * and artist are stored as StringHohm children and looked up by element type, so edits add,
 * overwrite or remove children rather than touching the header. Write recomputes the element
 * length from the header length plus each child's length before writing the header, so the length
 * on disk follows any children added or removed since Read.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    public class AlbumItem : BaseElement
    {
        int _id;
        ulong _id2;

        List<BaseHohmElement> _children = new List<BaseHohmElement>();

        /// <summary>
        /// After the 12-byte standard header come the child count, a 4-byte id and an 8-byte id;
        /// any bytes left up to the header length are kept raw so Write can reproduce them.
        /// </summary>
        internal override void Read(EndianBinaryReader reader)
        {
            ReadStandardHeader(reader);
            ValidateIdentifier("haim");

            int countOfChildren = reader.ReadInt32();
            _id = reader.ReadInt32();
            _id2 = reader.ReadUInt64();
            ReadToEndOfHeader(reader);

            for (int i = 0; i < countOfChildren; i++)
            {
                BaseHohmElement hohm = HohmFactory.ReadHohm(reader);
                _children.Add(hohm);
            }
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            // This must run before WriteStandardHeader, which writes _elementLength into the
            // header.
            _elementLength = GetElementLength();

            WriteStandardHeader(writer);
            writer.Write(_children.Count);
            writer.Write(_id);
            writer.Write(_id2);
            WriteEndOfHeader(writer);

            foreach (BaseHohmElement child in _children)
            {
                child.Write(writer);
            }
        }

        internal override int GetElementLength()
        {
            int len = _headerLength;

            foreach (BaseHohmElement child in _children)
            {
                len += child.GetElementLength();
            }

            return len;
        }

        public string Title
        {
            get
            {
                return GetDataElement(HohmElementType.Album_Title);
            }
            set
            {
                SetDataElement(HohmElementType.Album_Title, value);
            }
        }

        public string Artist
        {
            get
            {
                return GetDataElement(HohmElementType.Album_Artist);
            }
            // Both artist fields get the same value so they stay in step; a null value removes
            // both.
            set
            {
                SetDataElement(HohmElementType.Album_Artist, value);
                SetDataElement(HohmElementType.Album_Artist2, value);
            }
        }

        public int Id
        {
            get
            {
                return this._id;
            }
        }

        /// <summary>
        /// The fixed sizes add up: 12 bytes of standard header, 4 for the count, 4 for the id and 8
        /// for the second id make 28, and the 60 raw bytes bring it to the 88-byte header length.
        /// Id stays 0 for items created here.
        /// </summary>
        internal void Create(iTunesLibrary library)
        {
            this._identifier = "haim";
            this._headerLength = 88;
            this._restOfHeader = new byte[60];
        }

        private string GetDataElement(HohmElementType type)
        {
            StringHohm hohm = GetChildByType(type);
            if (hohm != null)
            {
                return hohm.Data;
            }

            return string.Empty;
        }

        internal void SetDataElement(HohmElementType type, string data)
        {
            SetDataElement(type, data, 0);
        }

        /// <summary>
        /// A null value deletes the first child of this type, and a non-null one overwrites it or
        /// appends a new StringHohm. linkId is applied only to newly created children, and only
        /// when it is positive.
        /// </summary>
        internal void SetDataElement(HohmElementType type, string data, int linkId)
        {
            StringHohm hohm = this.GetChildByType(type);
            if (hohm != null)
            {
                if (data == null) // delete it
                {
                    _children.Remove(hohm);
                }
                else // overwrite it
                {
                    hohm.Data = data;
                }
            }
            else if (data != null) // create it
            {
                StringHohm newHohm = new StringHohm(type);
                newHohm.Data = data;
                if (linkId > 0)
                {
                    newHohm.DataLinkId = linkId;
                }

                _children.Add(newHohm);
            }
        }

        /// <summary>
        /// Returns the first StringHohm of the given type, or null if there is none; later children
        /// of the same type are ignored by every getter and setter here.
        /// </summary>
        internal StringHohm GetChildByType(HohmElementType type)
        {
            for (int i = 0; i < _children.Count; i++)
            {
                if (_children[i] is StringHohm && _children[i].Type == type )
                {
                    return (StringHohm)_children[i];
                }
            }

            return null;
        }

        /// <summary>
        /// Returns 0 when there are no children or none has a positive link id.
        /// </summary>
        internal int GetLargestDataLinkId()
        {
            int id = 0;
            foreach (BaseHohmElement elem in _children)
            {
                if (id < elem.DataLinkId)
                {
                    id = elem.DataLinkId;
                }
            }

            return id;
        }
    }
}
