/*
 * Supplies big-endian order to EndianBitConverter: CopyBytesImpl writes the low bytes of a value
 * most significant first, and FromBytes reads them back in the same order.
 */
namespace iTunesLibraryEditor.Util
{
    internal sealed class BigEndianBitConverter : EndianBitConverter
    {
        public sealed override bool IsLittleEndian()
        {
            return false;
        }

        public sealed override Endianness Endianness
        {
            get { return Endianness.BigEndian; }
        }

        protected override void CopyBytesImpl(long value, int bytes, byte[] buffer, int index)
        {
            // Fills from the last byte back, so 0x1234 in 2 bytes gives 0x12 then 0x34.
            for (int i = bytes - 1; i >= 0; i--)
            {
                buffer[i + index] = unchecked((byte)(value & 0xff));
                value >>= 8;
            }
        }

        protected override long FromBytes(byte[] buffer, int startIndex, int bytesToConvert)
        {
            long ret = 0;
            for (int i = 0; i < bytesToConvert; i++)
            {
                // Each byte is shifted in, so {0x01, 0x02} gives 0x0102. There is no sign
                // extension, so four 0xFF bytes give 0xFFFFFFFF, which ToInt32 then narrows to -1.
                ret = unchecked((ret << 8) | buffer[startIndex + i]);
            }
            return ret;
        }
    }
}
