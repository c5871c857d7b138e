/*
 * Base for list elements that read a counted run of items of one kind, creating each through the
 * subclass's CreateItem and reading it in turn. On write, the count comes from the current list,
 * so items added since reading are included. Its length is the header plus each item's own length.
 * Callers get the items by index or by enumeration, while subclasses change the internal _items
 * list.
 */
using System.Collections;
using System.Collections.Generic;
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// A list element (htlm, hplm): identifier, header length, item count, the rest of the header,
    /// then the items.
    /// </summary>
    public abstract class ElementList<T> : BaseElement, IEnumerable<T> where T : BaseElement
    {
        internal List<T> _items = new List<T>();
        private readonly string _validIdentifier;

        internal ElementList(iTunesLibrary library, string identifier)
        {
            Library = library;
            _validIdentifier = identifier;
        }

        internal iTunesLibrary Library { get; private set; }

        internal abstract T CreateItem();

        internal override void Read(EndianBinaryReader reader)
        {
            // base.Read takes the identifier. List headers carry no element length, so the header
            // length is read directly after it and the item count follows.
            base.Read(reader);
            ValidateIdentifier(_validIdentifier);
            _headerLength = reader.ReadInt32();
            int count = reader.ReadInt32();
            ReadToEndOfHeader(reader);

            for (int i = 0; i < count; i++)
            {
                T item = CreateItem();
                item.Read(reader);
                _items.Add(item);
            }
        }

        internal override void Write(EndianBinaryWriter writer)
        {
            writer.Write(_identifier);
            writer.Write(_headerLength);
            // The count comes from the live list, not from the count that was read, so added items
            // are written and counted.
            writer.Write(_items.Count);
            WriteEndOfHeader(writer);
            foreach (T item in _items)
            {
                item.Write(writer);
            }
        }

        internal override int GetElementLength()
        {
            // Example: a header of H bytes holding two items of 100 and 120 bytes gives H + 220.
            int len = _headerLength;
            foreach (T item in _items)
            {
                len += item.GetElementLength();
            }
            return len;
        }

        public int Count
        {
            get { return _items.Count; }
        }

        public T this[int index]
        {
            get { return _items[index]; }
        }

        public IEnumerator<T> GetEnumerator()
        {
            return _items.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
