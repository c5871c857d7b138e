/*
 * Reads an element with its identifier, header length and one further integer, and keeps the
 * remaining header bytes.
 */
using iTunesLibraryEditor.Util;

namespace iTunesLibraryEditor
{
    class HghmElement : BaseElement
    {
        private int _unk1;

        internal override void Read(EndianBinaryReader reader)
        {
            base.Read(reader);

            _headerLength = reader.ReadInt32();
            _unk1 = reader.ReadInt32();
            ReadToEndOfHeader(reader);
        }

        internal override void Write(EndianBinaryWriter writer)
        {
        }
    }
}
