/*
 * Holds the hohm data elements of a track or playlist, in file order, and reads, writes and
 * measures them. It also gives the subclasses' properties text access by element type. Only text
 * elements can be looked up that way. Raw elements are kept and written back, but cannot be read
 * or set here.
 */
using System.Collections.Generic;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// An element (track or playlist) whose header is followed by its hohm data elements.
    /// </summary>
    public abstract class ItemElement : BaseElement
    {
        internal List<BaseHohmElement> _children = new List<BaseHohmElement>();

        internal string GetString(HohmElementType type)
        {
            var hohm = GetChild(type);
            // A missing element reads as an empty string, so callers cannot tell an absent value
            // from empty text.
            return hohm != null ? hohm.Data : string.Empty;
        }

        /// <summary>
        /// Null removes the element; any other value replaces or adds it.
        /// </summary>
        internal void SetString(HohmElementType type, string value)
        {
            var hohm = GetChild(type);
            if (value == null)
            {
                // Removing with nothing found does nothing: List.Remove returns false when no item
                // matches.
                _children.Remove(hohm);
            }
            else if (hohm != null)
            {
                hohm.Data = value;
            }
            else
            {
                // A new element is appended after all existing children, so it is written last.
                _children.Add(new StringHohm(type) { Data = value });
            }
        }

        internal bool HasChild(HohmElementType type)
        {
            return _children.Exists(c => c.Type == type);
        }

        private StringHohm GetChild(HohmElementType type)
        {
            // Only the first text element of a type is used; any later one with the same type
            // stays as it is.
            return (StringHohm)_children.Find(c => c is StringHohm && c.Type == type);
        }

        internal void ReadChildren(EndianBinaryReader reader, int count)
        {
            for (int i = 0; i < count; i++)
            {
                _children.Add(HohmFactory.ReadHohm(reader));
            }
        }

        internal void WriteChildren(EndianBinaryWriter writer)
        {
            foreach (var child in _children)
            {
                child.Write(writer);
            }
        }

        internal int GetChildrenLength()
        {
            int len = 0;
            foreach (var child in _children)
            {
                len += child.GetElementLength();
            }
            return len;
        }
    }
}
